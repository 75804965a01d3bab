''' <summary>
''' Contract for receiving any sequence of objects through SetObjects.
''' </summary>
Public Interface ISettingsControl
    Sub SetObjects(ObjList As IEnumerable(Of Object))
End Interface
