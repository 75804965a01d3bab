' Lists the project's video sources and lets the user add Media Player or NDI sources, edit the
' selected source's settings, and delete it. FillSources rebuilds the list from
' Core.Session.Project.VideoSources. List positions are used directly as indexes into that
' collection, so both orders must stay the same. MyObject holds the selected source and is shared
' by every handler: UpdateValues copies its values into the controls, and the change handlers
' write control values back. Each add or remove on the collection happens while the 3D thread is
' paused.
Imports V3D

Public Class frmVideoSources
    ''' <summary>
    ''' The source shown in the editor, or Nothing when the list is empty or nothing is selected;
    ''' handlers that use it directly depend on a source being selected.
    ''' </summary>
    Dim MyObject As TBaseVideoSource = Nothing

    <LocalizedField>
    Private Const STR_FORMVIDEOSOURCE_NAME_VIDEOSOURCE As String = "Name of Video Source"
    <LocalizedField>
    Private Const STR_FORMVIDEOSOURCE_SOURCE_IN_USE As String = "The selected source is still used in following Sequences. Please remove the linked Video-Tracks before delete the Video-Source."
    <LocalizedField>
    Private Const STR_FORMVIDEOSOURCE_REMOVE_SOURCE As String = "Do you really want to remove the selected Video Source? This cannot be undone!"
    <LocalizedField>
    Private Const STR_FORMVIDEOSOURCE_DELETE As String = "Delete"

    Public Sub New()
        InitializeComponent()
        Translator.TranslateForm(Me)
    End Sub

    Private Sub frmVideoSources_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Flat buttons with a one-pixel fixed item size hide the tab headers, so only UpdateValues
        ' picks the page: 0 for Media Player, 1 for NDI, 2 for no selection.
        TabControl1.Appearance = TabAppearance.FlatButtons
        TabControl1.ItemSize = New Size(0, 1)
        TabControl1.SizeMode = TabSizeMode.Fixed

        FillSources()
    End Sub

    ''' <summary>
    ''' Rebuilds every list item, sets its subtext by source type and keeps the source in Tag. It
    ''' then selects the last entry, so a newly added source is selected.
    ''' </summary>
    Sub FillSources()
        GroupedListBox1.Items.Clear()
        For Each mySource As TBaseVideoSource In Core.Session.Project.VideoSources
            Dim GroupItem As New DControls.TGroupedListBoxItem
            GroupItem.Text = mySource.Name
            If TypeOf (mySource) Is TMediaPlayerSource Then
                GroupItem.SubText = "Media Player"
            End If
            If TypeOf (mySource) Is TNDISource Then
                GroupItem.SubText = "NDI Source"
            End If
            GroupItem.Tag = mySource
            GroupItem.Image = My.Resources.Play_16px
            GroupedListBox1.Items.Add(GroupItem)
        Next
        If GroupedListBox1.Items.Count > 0 Then
            ' Zero-based: with three sources this selects index 2 and loads VideoSources.Item(2)
            ' into MyObject.
            GroupedListBox1.SelectedIndex = GroupedListBox1.Items.Count - 1
            MyObject = Core.Session.Project.VideoSources.Item(GroupedListBox1.SelectedIndex)
        Else
            GroupedListBox1.SelectedIndex = -1
            MyObject = Nothing
        End If
        UpdateValues()
        GroupedListBox1.Invalidate()
    End Sub

    Private Sub UpdateValues()
        ' With no source selected, the settings panel is disabled and the empty page is shown, and
        ' no control is touched.
        If MyObject Is Nothing Then
            PanelbaseSettings.Enabled = False
            TabControl1.SelectedIndex = 2
            Return
        End If

        PanelbaseSettings.Enabled = True
        ' Setting these controls raises their change handlers, which write the same values back
        ' into MyObject; edName's handler also renames the selected list item.
        cbTestImage.Checked = MyObject.TestImage

        If TypeOf (MyObject) Is TMediaPlayerSource Then
            TabControl1.SelectedIndex = 0
            Label3.Text = "Media Player Source"
        End If

        If TypeOf (MyObject) Is TNDISource Then
            TabControl1.SelectedIndex = 1
            Label3.Text = "NDI Source"

            Dim MyNDIsource = DirectCast(MyObject, TNDISource)
            If MyNDIsource.Connected Then
                lbNDISourceName.Text = MyNDIsource.SourceName
            Else
                lbNDISourceName.Text = "Not Connected"
            End If
            ' Bandwidth maps to the combo box as lowest to 0 and highest to 1; any other value
            ' leaves the combo box as it was.
            Select Case MyNDIsource.Bandwidth
                Case NDI.NDIlib_recv_bandwidth_e.NDIlib_recv_bandwidth_highest
                    cbNDIQuality.SelectedIndex = 1
                Case NDI.NDIlib_recv_bandwidth_e.NDIlib_recv_bandwidth_lowest
                    cbNDIQuality.SelectedIndex = 0
            End Select
        End If

        edName.Text = MyObject.Name
        cbMultiplyAlpha.Checked = MyObject.PremultipyAlpha
    End Sub

    Private Sub AddMediaPlayerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddMediaPlayerToolStripMenuItem.Click
        ' The default name counts existing sources, so with two sources it proposes "Video Source
        ' 3". An empty or cancelled answer adds nothing.
        Dim MyNewName As String = ShowInputBox(STR_FORMVIDEOSOURCE_NAME_VIDEOSOURCE, "Name: ", "Video Source " & Core.Session.Project.VideoSources.Count + 1, False)
        If String.IsNullOrEmpty(MyNewName) Then Return
        Dim NewSource As New TMediaPlayerSource
        NewSource.Name = MyNewName
        ' The collection is changed only while the 3D thread is paused; it is resumed before the
        ' list is rebuilt.
        ThreadSync.PauseThread_3D_Only()
        Core.Session.Project.VideoSources.Add(NewSource)
        ThreadSync.ResumeThread_3D_Only()
        FillSources()
    End Sub

    Private Sub AddNDISourceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddNDISourceToolStripMenuItem.Click
        Dim MyNewName As String = ShowInputBox(STR_FORMVIDEOSOURCE_NAME_VIDEOSOURCE, "Name: ", "Video Source " & Core.Session.Project.VideoSources.Count + 1, False)

        If String.IsNullOrEmpty(MyNewName) Then Return
        Dim NewSource As New TNDISource
        NewSource.Name = MyNewName
        ThreadSync.PauseThread_3D_Only()
        Core.Session.Project.VideoSources.Add(NewSource)
        ThreadSync.ResumeThread_3D_Only()
        FillSources()
    End Sub

    Private Sub edName_TextChanged(sender As Object, e As EventArgs) Handles edName.TextChanged
        If MyObject IsNot Nothing Then
            MyObject.Name = edName.Text
            ' Renames the list entry at the selected index, which relies on that index still
            ' pointing at MyObject.
            GroupedListBox1.Items(GroupedListBox1.SelectedIndex).Text = edName.Text
            GroupedListBox1.Invalidate()
        End If
    End Sub

    Private Sub cbMultiplyAlpha_CheckedChanged(sender As Object, e As EventArgs) Handles cbMultiplyAlpha.CheckedChanged
        If MyObject IsNot Nothing Then
            MyObject.PremultipyAlpha = cbMultiplyAlpha.Checked
        End If
    End Sub

    Private Sub GroupedListBox1_OnSelectedIndexChanged(sender As Object, e As EventArgs) Handles GroupedListBox1.OnSelectedIndexChanged
        If GroupedListBox1.SelectedIndex >= 0 Then
            MyObject = Core.Session.Project.VideoSources.Item(GroupedListBox1.SelectedIndex)
        Else
            MyObject = Nothing
        End If
        UpdateValues()
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Using dlg As New dlgAddNDISource
        If dlg.ShowDialog(Me, Core.Session.V3DEngine.NDIVideo) = Windows.Forms.DialogResult.OK Then
            ' The chosen NDI name is stored on the selected source, which then connects, and the
            ' label shows that name.
            Dim myNDIsource = CType(MyObject, TNDISource)
            myNDIsource.SourceName = dlg.SelectedSource
            myNDIsource.Connect()
            lbNDISourceName.Text = dlg.SelectedSource
        End If
        End Using
    End Sub

    Private Sub cbNDIQuality_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbNDIQuality.SelectedIndexChanged
        ' Uses the same mapping as UpdateValues: index 0 is lowest bandwidth and index 1 is
        ' highest.
        Dim myNDIsource = CType(MyObject, TNDISource)
        Select Case cbNDIQuality.SelectedIndex
            Case 0
                myNDIsource.Bandwidth = NDI.NDIlib_recv_bandwidth_e.NDIlib_recv_bandwidth_lowest
            Case 1
                myNDIsource.Bandwidth = NDI.NDIlib_recv_bandwidth_e.NDIlib_recv_bandwidth_highest
        End Select
    End Sub

    Private Sub cbTestImage_CheckedChanged(sender As Object, e As EventArgs) Handles cbTestImage.CheckedChanged
        If MyObject IsNot Nothing Then
            MyObject.TestImage = cbTestImage.Checked
        End If
    End Sub

    Private Sub btnDeleteSource_Click(sender As Object, e As EventArgs) Handles btnDeleteSource.Click
        ' Deletion is refused while any video track in any sequence holds this exact source
        ' object, since the check compares references with Is.
        If MyObject Is Nothing Then Return

        Dim foundSequence As Boolean = False
        Dim SequenceNames As New List(Of String)
        For Each mySeq In Core.Session.Project.GetAllSequences

            For Each myTrack In mySeq.GetAllTracks
                If TypeOf (myTrack) Is TTrack_Video Then
                    If CType(myTrack, TTrack_Video).VideoSource Is MyObject Then
                        foundSequence = True
                        ' A name is added once for each matching track, so a sequence with two
                        ' linked tracks is listed twice.
                        SequenceNames.Add(mySeq.Name)
                    End If
                End If
            Next

        Next

        If foundSequence = True Then
            Dim msg As String = STR_FORMVIDEOSOURCE_SOURCE_IN_USE & vbCrLf
            For Each SeqName In SequenceNames
                msg &= "Sequence: " & SeqName & vbCrLf
            Next
            ShowMessage(msg, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        If ShowMessage(STR_FORMVIDEOSOURCE_REMOVE_SOURCE, STR_FORMVIDEOSOURCE_DELETE, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ThreadSync.PauseThread_3D_Only()
            ' The source is taken out of the collection and disposed while the 3D thread is still
            ' paused. FillSources then selects the last remaining source, or none.
            Core.Session.Project.VideoSources.Remove(MyObject)
            MyObject.Dispose()
            ThreadSync.ResumeThread_3D_Only()
            FillSources()
        End If
    End Sub


End Class
