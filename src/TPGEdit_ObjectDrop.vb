''' <summary>
''' A plain Windows Forms control whose only own member is an EditValueChanged event.
''' </summary>
Public Class TPGEdit_ObjectDrop
    Inherits System.Windows.Forms.Control

    Public Event EditValueChanged As EventHandler

End Class
