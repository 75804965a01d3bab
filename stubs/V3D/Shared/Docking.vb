' Working replacement for the engine's docking helpers (Rentelin.UI.Docking), on DockPanelSuite.
Imports System.Runtime.CompilerServices
Imports WeifenLuo.WinFormsUI.Docking

Namespace Rentelin.UI.Docking

    Public Module DockingExtensions

        ' Shows the content's window when it is the active content of its pane and not hidden,
        ' and hides it otherwise.
        <Extension>
        Public Sub SetVisible(handler As DockContentHandler)
            Dim visible = handler.Pane IsNot Nothing AndAlso handler.Pane.ActiveContent Is handler.Content AndAlso
                          handler.DockState <> DockState.Hidden AndAlso handler.DockState <> DockState.Unknown
            If handler.Form.Visible <> visible Then handler.Form.Visible = visible
        End Sub

    End Module

End Namespace
