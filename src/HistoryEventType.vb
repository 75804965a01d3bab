''' <summary>
''' Two history event kinds with fixed values: pCreation is 0 and pEdited is 1.
''' </summary>
Public Enum HistoryEventType
    pCreation = 0
    pEdited = 1
End Enum
