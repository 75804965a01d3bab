''' <summary>
''' Only runs the designer setup; it adds no drawing or input handling.
''' </summary>
Public Class ctrColorGradientEditor

  Public Sub New()

    ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
    InitializeComponent()

    ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
  End Sub


End Class
