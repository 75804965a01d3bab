' A pop-up for choosing a panorama arrangement and wing and block counts. It reports every change
' through events instead of returning a result. The constructor translates the form and fills the
' button group, and Show places the form at a point kept on-screen. Losing focus starts a timer
' whose tick closes the form, and listeners apply choices as they arrive through the three events.
Imports System.Windows.Forms

Public Class frmPGSetArrangerType
    Public Event OnChangeArrangerType(sender As Object, ArrangerType As V3D.PanoramaTypes)
    Public Event OnChangeWings(sender As Object, Wings As Integer)
    Public Event OnChangeBlocks(sender As Object, Blocks As Integer)

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        V3D.Translator.TranslateForm(Me)

        LoadControls()
    End Sub

    Private Sub LoadControls()
        ' Items carry only images. The Tags set below map each index to its PanoramaTypes value,
        ' so the Add order and the Tag order must match.
        Me.BG1.Items.Add(New DControls.ButtonGroupItem("", My.Resources.ArrNone))
        Me.BG1.Items.Add(New DControls.ButtonGroupItem("", My.Resources.ArrLR))
        Me.BG1.Items.Add(New DControls.ButtonGroupItem("", My.Resources.ArrRL))
        Me.BG1.Items.Add(New DControls.ButtonGroupItem("", My.Resources.ArrOutMid))
        Me.BG1.Items.Add(New DControls.ButtonGroupItem("", My.Resources.ArrMidOut))
        Me.BG1.Items.Add(New DControls.ButtonGroupItem("", My.Resources.ArrX))
        Me.BG1.Items(0).Tag = V3D.PanoramaTypes.Never
        Me.BG1.Items(1).Tag = V3D.PanoramaTypes.Left_Right
        Me.BG1.Items(2).Tag = V3D.PanoramaTypes.Right_Left
        Me.BG1.Items(3).Tag = V3D.PanoramaTypes.Out_Middle
        Me.BG1.Items(4).Tag = V3D.PanoramaTypes.Middle_Out
        Me.BG1.Items(5).Tag = V3D.PanoramaTypes.X
        ' No arrangement starts preselected, and wings and blocks both start at 1.
        Me.BG1.SelectedIndex = -1


        ilWings.Value = 1
        ilBlocks.Value = 1
    End Sub

    Public Overloads Sub Show(ByVal Owner As IWin32Window, ByVal Location As Drawing.Point)
        SetLocation(Location)
        MyBase.Show(Owner)
    End Sub

    Private Sub SetLocation(ByVal point_0 As Point)
        Me.Location = point_0

        ' The form is pulled back only when it overflows the bottom or right of its screen, with
        ' margins of 60 and 5 pixels. Overflow at the top or left is left unchanged.
        If Me.Bottom > Screen.FromControl(Me).Bounds.Bottom Then
            Me.Top = Screen.FromControl(Me).Bounds.Bottom - Me.Height - 60
        End If
        If Me.Right > Screen.FromControl(Me).Bounds.Right Then
            Me.Left = Screen.FromControl(Me).Bounds.Right - Me.Width - 5
        End If
    End Sub

    Private Sub frmPGSetArrangerType_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        ' Closing is delayed by Timer1's interval instead of happening directly on deactivation.
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' The timer is disabled first so this tick runs only once per deactivation.
        Timer1.Enabled = False
        Me.Close()
    End Sub

    Private Sub BG1_OnChangeSelectedIndex(sender As Object, e As EventArgs) Handles BG1.OnChangeSelectedIndex
        ' The Tag stored in LoadControls is turned back into PanoramaTypes through Integer.
        Dim pt As V3D.PanoramaTypes = CType(CInt(BG1.Items(BG1.SelectedIndex).Tag), V3D.PanoramaTypes)

        RaiseEvent OnChangeArrangerType(Me, pt)


    End Sub

    Private Sub ilWings_AfterChangeValue(sender As Object) Handles ilWings.AfterChangeValue
        ' The control's value goes through CInt, so any fraction is rounded to the nearest integer
        ' before the event is raised.
        RaiseEvent OnChangeWings(Me, CInt(ilWings.Value))

    End Sub
    Private Sub ilBlocks_AfterChangeValue(sender As Object) Handles ilBlocks.AfterChangeValue
        RaiseEvent OnChangeBlocks(Me, CInt(ilBlocks.Value))
    End Sub
End Class
