' Lets the user add, rename, configure and remove the project's position trackers (SPNet, PSN,
' Artea) and camera trackers (SPNet, PSN), which live in Core.Session.Project.Tracker and
' Core.Session.Project.Camera. RefreshList rebuilds both list boxes from those collections,
' selects the last entry and calls ShowSettings, which shows the settings page that matches the
' selected object's type. The fields workTracker and workCameraTracker hold the current selection
' and are shared by every edit handler, which writes control values straight into that object.
' Every addition or removal in the project collections happens between
' ThreadSync.PauseThread_3D_Only and ResumeThread_3D_Only.
Imports V3D
Imports Rentelin.Shared

Public Class dlgTracker

    ''' <summary>
    ''' TranslateForm runs after InitializeComponent because the controls it works on only exist
    ''' once the designer code has built them.
    ''' </summary>
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

        Translator.TranslateForm(Me)

        Me.Name = "Position Trackers"

    End Sub

    ''' <summary>
    ''' Tracker currently selected in GroupedListBox1, or Nothing when the list is empty; the
    ''' tracker edit handlers write into this object.
    ''' </summary>
    Private workTracker As TBasePositionObjectTracker = Nothing
    ''' <summary>
    ''' Camera tracker currently selected in GroupedListBox2, or Nothing when that list is empty.
    ''' </summary>
    Private workCameraTracker As TBasePositionCameraTracker = Nothing

    ''' <summary>
    ''' User-facing texts for the camera name input box and the delete confirmation, marked with
    ''' LocalizedField.
    ''' </summary>
    <LocalizedField>
    Private Const strTrackerNameTitle As String = "Name of SPNet Tracker"
    <LocalizedField>
    Private Const strSourceStillUsed As String = "The selected source is still used in following Sequences. Please remove the linked Video-Tracks before delete the Video-Source."
    <LocalizedField>
    Private Const strDeleteQuestion As String = "Do you really want to remove the selected Tracker? This cannot be undone!"
    <LocalizedField>
    Private Const strDeleteTitle As String = "Delete"

    Private Sub dlgAddSPNet_MenuItem_Click(sender As Object, e As EventArgs) Handles AddSPNetTrackerToolStripMenuItem.Click

        ' The dialog gets a complete default name plus 0; with two trackers already in the project
        ' the name is "SP Net Tracker 3".
        Dim trackerDlg As New dlgAddSPNetTracker("SP Net Tracker " + CStr(Core.Session.Project.Tracker.Count + 1), 0, "SPNet")
        trackerDlg.ShowDialog()
        If (trackerDlg.DialogResult = Windows.Forms.DialogResult.OK) Then
            ' A count of 1 adds one tracker with the entered name and ID unchanged; any other
            ' count takes the numbered loop below.
            If (trackerDlg.count = 1) Then
                Dim tracker As New TSPNetPositionTracker
                tracker.Name = trackerDlg.trackerName
                tracker.ID = trackerDlg.trackerID
                tracker.IsOutput = trackerDlg.isOutput
                ' The collection is only changed while the 3D thread is paused, and the pause ends
                ' before the list is rebuilt.
                ThreadSync.PauseThread_3D_Only()
                Core.Session.Project.Tracker.Add(tracker)
                ThreadSync.ResumeThread_3D_Only()
                RefreshList()
            Else
                ' One pause covers the whole loop, so all new trackers are added in a single
                ' paused stretch.
                ThreadSync.PauseThread_3D_Only()
                For i As Integer = 1 To trackerDlg.count
                    Dim tracker As New TSPNetPositionTracker
                    ' Each tracker gets a numbered name and a consecutive ID: name "Stage" with ID
                    ' 10 and count 3 gives "Stage 1"/10, "Stage 2"/11 and "Stage 3"/12.
                    tracker.Name = trackerDlg.trackerName & " " & CStr(i)
                    tracker.ID = trackerDlg.trackerID + i - 1
                    tracker.IsOutput = trackerDlg.isOutput
                    Core.Session.Project.Tracker.Add(tracker)
                Next
                ThreadSync.ResumeThread_3D_Only()
                RefreshList()
            End If
        End If
    End Sub

    ''' <summary>
    ''' With flat buttons, fixed sizing and a 1-pixel item height, the tab headers of TabControl2
    ''' and TabControl3 almost disappear. The controls then serve as page switchers that
    ''' ShowSettings drives through SelectedIndex.
    ''' </summary>
    Private Sub dlgTracker_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TabControl2.Appearance = TabAppearance.FlatButtons
        TabControl2.ItemSize = New Size(0, 1)
        TabControl2.SizeMode = TabSizeMode.Fixed


        TabControl3.Appearance = TabAppearance.FlatButtons
        TabControl3.ItemSize = New Size(0, 1)
        TabControl3.SizeMode = TabSizeMode.Fixed

        RefreshList()
    End Sub

    ''' <summary>
    ''' Rebuilds both lists from the project collections, one item per object in collection order.
    ''' Because of that order, a list index can be used directly as an index into
    ''' Core.Session.Project.Tracker or Camera, here and in the selection handlers.
    ''' </summary>
    Private Sub RefreshList()

        GroupedListBox1.Items.Clear()
        For Each tracker In Core.Session.Project.Tracker
            Dim GlbItem As New DControls.TGroupedListBoxItem
            GlbItem.Text = tracker.Name
            ' Only SPNet trackers get a subtitle; the other tracker types show just their name.
            If (TypeOf (tracker) Is TSPNetPositionTracker) Then
                GlbItem.SubText = "SPNet Tracker"
            End If
            GlbItem.Tag = tracker
            GlbItem.Image = My.Resources.Play_16px
            GroupedListBox1.Items.Add(GlbItem)
        Next

        ' Cameras

        GroupedListBox2.Items.Clear()
        For Each tracker In Core.Session.Project.Camera
            Dim GlbItem As New DControls.TGroupedListBoxItem
            GlbItem.Text = tracker.Name
            If (TypeOf (tracker) Is TSPNetPositionCamera) Then
                GlbItem.SubText = "SPNet Camera Tracker"
            End If
            GlbItem.Tag = tracker
            GlbItem.Image = My.Resources.Play_16px
            GroupedListBox2.Items.Add(GlbItem)
        Next

        ' The last entry is selected, so a tracker just added by the add handlers ends up
        ' selected. An empty list clears the selection and the working field.
        If (GroupedListBox1.Items.Count > 0) Then
            GroupedListBox1.SelectedIndex = GroupedListBox1.Items.Count - 1
            workTracker = Core.Session.Project.Tracker(GroupedListBox1.SelectedIndex)
        Else
            GroupedListBox1.SelectedIndex = -1
            workTracker = Nothing
        End If


        If (GroupedListBox2.Items.Count > 0) Then
            GroupedListBox2.SelectedIndex = GroupedListBox2.Items.Count - 1
            workCameraTracker = Core.Session.Project.Camera(GroupedListBox2.SelectedIndex)
        Else
            GroupedListBox2.SelectedIndex = -1
            workCameraTracker = Nothing
        End If

        ' Runs after both working fields are set, because ShowSettings reads them to fill the
        ' settings pages.
        ShowSettings()
        GroupedListBox1.Invalidate()
    End Sub

    ''' <summary>
    ''' TabControl1 decides which kind of object is shown: index 0 is the tracker page and any other
    ''' index the camera page. Page 0 of TabControl2/TabControl3 is the empty page used when nothing
    ''' is selected; pages 1, 2 and 3 belong to SPNet, PSN and Artea.
    ''' </summary>
    Private Sub ShowSettings()
        If (TabControl1.SelectedIndex = 0) Then ' Trackers
            If (workTracker Is Nothing) Then
                PanelbaseSettings.Enabled = False
                TabControl2.SelectedIndex = 0
                Return
            Else
                PanelbaseSettings.Enabled = True
                ' Setting Checked can raise chkOutput_CheckedChanged, which writes the same value
                ' back to workTracker.
                chkOutput.Checked = workTracker.IsOutput
            End If

            ' The type tests are separate Ifs, not an ElseIf chain; each one picks the page, the
            ' caption and the ID box for its type.
            If (TypeOf (workTracker) Is TSPNetPositionTracker) Then ' SPNet Tracker
                TabControl2.SelectedIndex = 1
                Label3.Text = "SPNet Tracker"
                Dim SPNetTracker As TSPNetPositionTracker = CType(workTracker, TSPNetPositionTracker)
                ' Filling the ID box raises its TextChanged handler, which parses the text and
                ' stores the same ID back on the tracker.
                spNetIDText.Text = CStr(SPNetTracker.ID)
                chkOutput.Visible = True
            End If

            If (TypeOf (workTracker) Is TPSNPositionTracker) Then ' PSN Tracker 
                TabControl2.SelectedIndex = 2
                Label3.Text = "PSN Tracker"
                Dim PSNTracker As TPSNPositionTracker = CType(workTracker, TPSNPositionTracker)
                TextBox1.Text = CStr(PSNTracker.ID)
                chkOutput.Visible = True
            End If


            If (TypeOf (workTracker) Is TArteaPositionTracker) Then ' ARtea Tracker 
                TabControl2.SelectedIndex = 3
                Label3.Text = "Artea Tracker"
                Dim ARTEATRacker As TArteaPositionTracker = CType(workTracker, TArteaPositionTracker)
                TextBox4.Text = CStr(ARTEATRacker.ID)
                ' The output checkbox is hidden for Artea trackers and shown again when an SPNet
                ' or PSN tracker is selected.
                chkOutput.Visible = False
            End If

            ' The name is set last. Its TextChanged handler writes it back and updates the list
            ' item at GroupedListBox1.SelectedIndex, which RefreshList or the selection handler
            ' has already set.
            edName.Text = workTracker.Name
        Else ' Cameras
            ' Same layout as the tracker branch, using Panel3, TabControl3 and the camera
            ' controls; camera pages are 1 for SPNet and 2 for PSN.
            If (workCameraTracker Is Nothing) Then
                Panel3.Enabled = False
                TabControl3.SelectedIndex = 0
                Return
            Else
                Panel3.Enabled = True
                isOutputCamera.Checked = workCameraTracker.IsOutput
            End If

            If (TypeOf (workCameraTracker) Is TSPNetPositionCamera) Then ' SPNet Camera Tracker
                TabControl3.SelectedIndex = 1
                Label4.Text = "SPNet Camera Tracker"
                Dim SPNetCameraTracker As TSPNetPositionCamera = CType(workCameraTracker, TSPNetPositionCamera)
                spNetCameraIDText.Text = CStr(SPNetCameraTracker.ID)
            End If

            If (TypeOf (workCameraTracker) Is TPSNPositionCamera) Then ' PSN Camera Tracker
                TabControl3.SelectedIndex = 2
                Label4.Text = "PSN Camera Tracker"
                Dim PSNCameraTracker As TPSNPositionCamera = CType(workCameraTracker, TPSNPositionCamera)
                TextBox2.Text = CStr(PSNCameraTracker.ID)
            End If

            cameraName.Text = workCameraTracker.Name
        End If
    End Sub

    ''' <summary>
    ''' Typing a name renames the tracker and the selected list item together. Invalidate then
    ''' redraws the list with the new text.
    ''' </summary>
    Private Sub edName_TextChanged(sender As Object, e As EventArgs) Handles edName.TextChanged
        If Not workTracker Is Nothing Then
            workTracker.Name = edName.Text
            GroupedListBox1.Items(GroupedListBox1.SelectedIndex).Text = edName.Text
            GroupedListBox1.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Maps the list index to the tracker at the same position in the project collection; -1 clears
    ''' the selection. The settings panel is then refreshed for the new selection.
    ''' </summary>
    Private Sub GroupedListBox1_OnSelectedIndexChanged(sender As Object, e As EventArgs) Handles GroupedListBox1.OnSelectedIndexChanged
        If (GroupedListBox1.SelectedIndex >= 0) Then
            workTracker = Core.Session.Project.Tracker(GroupedListBox1.SelectedIndex)
        Else
            workTracker = Nothing
        End If
        ShowSettings()
    End Sub


    ''' <summary>
    ''' Stores the checkbox state as the selected tracker's output flag; nothing is stored when no
    ''' tracker is selected.
    ''' </summary>
    Private Sub chkOutput_CheckedChanged(sender As Object, e As EventArgs) Handles chkOutput.CheckedChanged
        If (Not workTracker Is Nothing) Then
            workTracker.IsOutput = chkOutput.Checked
        End If
    End Sub

    Private Sub btnDeleteSource_Click(sender As Object, e As EventArgs) Handles btnDeleteSource.Click

        If (Not workTracker Is Nothing) Then

            Dim canDelete = True
            Dim WorkList As New List(Of String)

            For Each seq In Core.Session.Project.GetAllSequences

            Next

            If (canDelete = False) Then
                Return
            End If

            ' After the user answers Yes, the tracker is removed from the project while the 3D
            ' thread is paused and only then disposed. RefreshList then selects the new last
            ' entry.
            If (ShowMessage(strDeleteQuestion, strDeleteTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then
                ThreadSync.PauseThread_3D_Only()
                Core.Session.Project.Tracker.Remove(workTracker)
                workTracker.Dispose()
                ThreadSync.ResumeThread_3D_Only()
                RefreshList()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Stores the text as the SPNet tracker's ID only when it parses as a UShort (0–65535). Text
    ''' such as "abc" or "70000" leaves the stored ID unchanged while the box keeps showing it.
    ''' </summary>
    Private Sub spNetIDText_TextChanged(sender As Object, e As EventArgs) Handles spNetIDText.TextChanged
        Dim SPNetTracker As TSPNetPositionTracker = CType(workTracker, TSPNetPositionTracker)
        Dim newID As UShort
        If (UShort.TryParse(spNetIDText.Text, newID)) Then
            SPNetTracker.ID = newID
        End If

    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        ' The input box is prefilled with a numbered default name, "SP Net Camera Tracker 3" when
        ' two cameras exist, and its return value becomes the new camera's name.
        Dim camerName = ShowInputBox(strTrackerNameTitle, "Name: ", "SP Net Camera Tracker " + CStr(Core.Session.Project.Camera.Count + 1), False)
        Dim tracker As New TSPNetPositionCamera
        tracker.Name = camerName
        ThreadSync.PauseThread_3D_Only()
        ' The camera is added while the 3D thread is paused; RefreshList then selects it as the
        ' last entry.
        Core.Session.Project.Camera.Add(tracker)
        ThreadSync.ResumeThread_3D_Only()
        RefreshList()

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        If (Not workCameraTracker Is Nothing) Then

            Dim canDelete = True
            Dim WorkList As New List(Of String)

            For Each seq In Core.Session.Project.GetAllSequences

            Next

            If (canDelete = False) Then
                Return
            End If

            ' Camera deletion follows the same steps as tracker deletion: remove while paused,
            ' dispose, then rebuild the lists.
            If (ShowMessage(strDeleteQuestion, strDeleteTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then
                ThreadSync.PauseThread_3D_Only()
                Core.Session.Project.Camera.Remove(workCameraTracker)
                workCameraTracker.Dispose()
                ThreadSync.ResumeThread_3D_Only()
                RefreshList()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Maps the camera list index to the camera at the same position in
    ''' Core.Session.Project.Camera, then refreshes the camera settings page.
    ''' </summary>
    Private Sub GroupedListBox2_OnSelectedIndexChanged(sender As Object, e As EventArgs) Handles GroupedListBox2.OnSelectedIndexChanged
        If (GroupedListBox2.SelectedIndex >= 0) Then
            workCameraTracker = Core.Session.Project.Camera(GroupedListBox2.SelectedIndex)
        Else
            workCameraTracker = Nothing
        End If
        ShowSettings()
    End Sub

    ''' <summary>
    ''' Renames the selected camera and its list item together, then redraws GroupedListBox2.
    ''' </summary>
    Private Sub cameraName_TextChanged(sender As Object, e As EventArgs) Handles cameraName.TextChanged
        If Not workCameraTracker Is Nothing Then
            workCameraTracker.Name = cameraName.Text
            GroupedListBox2.Items(GroupedListBox2.SelectedIndex).Text = cameraName.Text
            GroupedListBox2.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Stores the checkbox state as the selected camera's output flag; nothing is stored when no
    ''' camera is selected.
    ''' </summary>
    Private Sub isOutputCamera_CheckedChanged(sender As Object, e As EventArgs) Handles isOutputCamera.CheckedChanged
        If (Not workCameraTracker Is Nothing) Then
            workCameraTracker.IsOutput = isOutputCamera.Checked()
        End If
    End Sub

    ''' <summary>
    ''' The camera ID is stored only when the text parses as a UShort; any other text leaves the
    ''' stored ID unchanged.
    ''' </summary>
    Private Sub spNetCameraIDText_TextChanged(sender As Object, e As EventArgs) Handles spNetCameraIDText.TextChanged
        Dim SPNetCameraTracker As TSPNetPositionCamera = CType(workCameraTracker, TSPNetPositionCamera)
        Dim newID As UShort
        If (UShort.TryParse(spNetCameraIDText.Text, newID)) Then
            SPNetCameraTracker.ID = newID
        End If
    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub

    Private Sub AddPSNTrackerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddPSNTrackerToolStripMenuItem.Click
        ' Unlike the SPNet handler, the dialog gets the name prefix "PSN Net Tracker " and the
        ' next number, Tracker.Count + 1, as separate arguments.
        Dim trackerDlg As New dlgAddSPNetTracker("PSN Net Tracker ", Core.Session.Project.Tracker.Count + 1, "PSN")
        trackerDlg.ShowDialog()
        If (trackerDlg.DialogResult = Windows.Forms.DialogResult.OK) Then
            If (trackerDlg.count = 1) Then
                Dim tracker As New TPSNPositionTracker
                tracker.Name = trackerDlg.trackerName
                tracker.ID = trackerDlg.trackerID
                tracker.IsOutput = trackerDlg.isOutput
                ThreadSync.PauseThread_3D_Only()
                Core.Session.Project.Tracker.Add(tracker)
                ThreadSync.ResumeThread_3D_Only()
                RefreshList()
            Else
                ThreadSync.PauseThread_3D_Only()
                ' Same numbering as the SPNet loop: the i-th tracker gets the entered name
                ' followed by i and the ID trackerID + i - 1.
                For i As Integer = 1 To trackerDlg.count
                    Dim tracker As New TPSNPositionTracker
                    tracker.Name = trackerDlg.trackerName & " " & CStr(i)
                    tracker.ID = trackerDlg.trackerID + i - 1
                    tracker.IsOutput = trackerDlg.isOutput
                    Core.Session.Project.Tracker.Add(tracker)
                Next
                ThreadSync.ResumeThread_3D_Only()
                RefreshList()
            End If
        End If
    End Sub

    Private Sub AddARTEATrackerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddARTEATrackerToolStripMenuItem.Click
        ' Artea trackers use their own add dialog, which gets the name prefix and the next number
        ' but no protocol string.
        Dim trackerDlg As New dlgAddArteaTracker("ARTEA Net Tracker ", Core.Session.Project.Tracker.Count + 1)
        trackerDlg.ShowDialog()
        If (trackerDlg.DialogResult = Windows.Forms.DialogResult.OK) Then
            If (trackerDlg.count = 1) Then
                ' No output flag is copied for Artea trackers, which matches the hidden output
                ' checkbox on their settings page.
                Dim tracker As New TArteaPositionTracker
                tracker.Name = trackerDlg.trackerName
                tracker.ID = trackerDlg.trackerID

                ThreadSync.PauseThread_3D_Only()
                Core.Session.Project.Tracker.Add(tracker)
                ThreadSync.ResumeThread_3D_Only()
                RefreshList()
            Else
                ThreadSync.PauseThread_3D_Only()
                For i As Integer = 1 To trackerDlg.count
                    Dim tracker As New TArteaPositionTracker
                    tracker.Name = trackerDlg.trackerName & " " & CStr(i)
                    ' Consecutive IDs follow the same rule as the other types; the Artea ID box
                    ' below only accepts 0–1023, but no such limit is applied here.
                    tracker.ID = trackerDlg.trackerID + i - 1

                    Core.Session.Project.Tracker.Add(tracker)
                Next
                ThreadSync.ResumeThread_3D_Only()
                RefreshList()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes a parsed UShort into the selected PSN tracker's ID; text that does not parse leaves
    ''' the ID unchanged.
    ''' </summary>
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        Dim PSNTracker As TPSNPositionTracker = CType(workTracker, TPSNPositionTracker)
        Dim newID As UShort
        If (UShort.TryParse(TextBox1.Text, newID)) Then
            PSNTracker.ID = newID
        End If

    End Sub

    Private Sub AddPSNCameraTrackerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddPSNCameraTrackerToolStripMenuItem.Click
        ' The input box is prefilled with "PSN Net Camera Tracker N", where N is the current
        ' camera count plus one.
        Dim camerName = ShowInputBox(strTrackerNameTitle, "Name: ", "PSN Net Camera Tracker " + CStr(Core.Session.Project.Camera.Count + 1), False)
        Dim tracker As New TPSNPositionCamera
        tracker.Name = camerName
        ThreadSync.PauseThread_3D_Only()
        Core.Session.Project.Camera.Add(tracker)
        ThreadSync.ResumeThread_3D_Only()
        RefreshList()
    End Sub

    ''' <summary>
    ''' Stores a parsed UShort as the selected PSN camera's ID; text that does not parse is ignored.
    ''' </summary>
    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
        Dim PSNCameraTracker As TPSNPositionCamera = CType(workCameraTracker, TPSNPositionCamera)
        Dim newID As UShort
        If (UShort.TryParse(TextBox2.Text, newID)) Then
            PSNCameraTracker.ID = newID
        End If

    End Sub

    ''' <summary>
    ''' Accepts only IDs from 0 to 1023. "512" is stored, while "1024" parses as a UShort but fails
    ''' the bound and leaves the ID unchanged.
    ''' </summary>
    Private Sub TextBox4_TextChanged(sender As Object, e As EventArgs) Handles TextBox4.TextChanged
        Dim ArteaTracker As TArteaPositionTracker = CType(workTracker, TArteaPositionTracker)
        Dim newID As UShort
        If (UShort.TryParse(TextBox4.Text, newID) AndAlso (newID >= 0 And newID <= 1023)) Then
            ArteaTracker.ID = newID
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)
        Dim srcForm As New dlgAddTrackerSource()

        Dim Protocol As TPositionProtocol = Nothing

        AllExternalConnections.protocol_Position.getProtocol(PositionProtocolType.PSN, Protocol)

        If (Not Protocol Is Nothing) Then
            If (srcForm.ShowDialog(Me, Protocol, False) = Windows.Forms.DialogResult.OK) Then
                TextBox1.Text = CStr(CType(srcForm.SelectedSource, TPSNPositionInfo).TrackerID)
            End If
        End If
    End Sub

    Private Sub btn_Click(sender As Object, e As EventArgs)
        Dim srcForm As New dlgAddTrackerSource()

        Dim Protocol As TPositionProtocol = Nothing

        AllExternalConnections.protocol_Position.getProtocol(PositionProtocolType.SPNet, Protocol)

        If (Not Protocol Is Nothing) Then
            If (srcForm.ShowDialog(Me, Protocol, False) = Windows.Forms.DialogResult.OK) Then
                spNetIDText.Text = CStr(CType(srcForm.SelectedSource, TSPNetPositionInfo).TrackerID)
            End If
        End If
    End Sub

    Private Sub Button2_Click_1(sender As Object, e As EventArgs)
        Dim srcForm As New dlgAddTrackerSource()

        Dim Protocol As TPositionProtocol = Nothing

        AllExternalConnections.protocol_Position.getProtocol(PositionProtocolType.SPNet, Protocol)

        If (Not Protocol Is Nothing) Then
            If (srcForm.ShowDialog(Me, Protocol, True) = Windows.Forms.DialogResult.OK) Then
                spNetCameraIDText.Text = CStr(CType(srcForm.SelectedSource, TSPNetCameraInfo).TrackerID)
            End If
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs)
        Dim srcForm As New dlgAddTrackerSource()

        Dim Protocol As TPositionProtocol = Nothing

        AllExternalConnections.protocol_Position.getProtocol(PositionProtocolType.PSN, Protocol)

        If (Not Protocol Is Nothing) Then
            If (srcForm.ShowDialog(Me, Protocol, True) = Windows.Forms.DialogResult.OK) Then
                TextBox2.Text = CStr(CType(srcForm.SelectedSource, TPSNCameraInfo).TrackerID)
            End If
        End If
    End Sub

End Class
