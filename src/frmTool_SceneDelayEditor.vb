' Edits the fade delay path point and fade-allowed flag of each item in a scene through a modal
' dialog that works on a clone. ShowDialog clones the scene. CreateDisplay then groups the clone's
' items into one ctFadeDelayPathItem row per source or per source type, and SetValue fills each
' row for the In or Out side chosen by _In. ReadData pushes changed rows into every item of their
' group and must run before the grouping or side changes, because the rows are rebuilt afterwards.
' btnOK copies the clone's four fields back to the original scene by item index.
Imports System.Windows.Forms
Imports DControls
Imports V3D

Public Class frmTool_SceneDelayEditor

    Public Sub New()
        InitializeComponent()
        Translator.TranslateForm(Me)
    End Sub

    ''' <summary>
    ''' Edits go only to the clone _Scene2, so closing the dialog without OK leaves SceneToEdit
    ''' unchanged; both fields must be set before CreateDisplay reads them.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal owner As Form, ByVal SceneToEdit As TScene)

        Me.Text = "Fade Path "
        Me._Scene = SceneToEdit
        Me._Scene2 = _Scene.Clone(False)
        CreateDisplay()
        ShowDialog(owner)

    End Sub
    ''' <summary>
    ''' _Scene is the caller's scene, and _Scene2 is the working copy whose items the rows edit and
    ''' which btnOK reads back.
    ''' </summary>
    Dim _Scene As TScene
    Dim _Scene2 As TScene
    ''' <summary>
    ''' One row's group: every scene item sharing the same key, the row's label, and the key itself,
    ''' which is a source GUID or a source type GUID depending on the grouping.
    ''' </summary>
    Public Class FadeDelayItem
        Public lstItems As New List(Of TSceneItem)
        Public Text As String
        Public IdentifyTypeGUID As String
    End Class
    ''' <summary>
    ''' Rebuilds all rows from scratch; the old controls are disposed first because Clear only
    ''' removes them from the panel.
    ''' </summary>
    Private Sub CreateDisplay()

        For Each mOld As Control In pnFader.Controls.Cast(Of Control)().ToArray()
            mOld.Dispose()
        Next
        pnFader.Controls.Clear()
        pnFader.SuspendLayout()
        ' RadioButton1 groups by individual source (IdentifyGUID), giving each source its own row
        ' labelled with fixture ID and short name; otherwise grouping is by source type, so three
        ' items whose sources share one IdentifyTypeGUID share one row.
        If RadioButton1.Checked Then

            'Alle Funktionen, welche in der Szene benutzt wird
            For Each mI As TSceneItem In _Scene2.Items

                ' Items without a source cannot be keyed and get no row, so ReadData never changes
                ' them.
                If mI.Source Is Nothing Then
                    Continue For
                End If

                Dim itemFound As Boolean = False

                ' Linear search through the existing rows for a matching key; the first match
                ' takes the item.
                For Each mCtr In pnFader.Controls
                    If TypeOf mCtr Is ctFadeDelayPathItem Then
                        Dim mFader As FadeDelayItem = CType(mCtr, ctFadeDelayPathItem).Tag
                        If mFader.IdentifyTypeGUID = mI.Source.IdentifyGUID.ToString Then
                            itemFound = True
                            mFader.lstItems.Add(mI)
                            Exit For
                        End If
                    End If
                Next
                '
                If Not itemFound Then
                    Dim mNew As New FadeDelayItem
                    mNew.lstItems.Add(mI)
                    mNew.Text = mI.Source.MyFixture.FixtureID & " " & mI.Source.MyFixture.NameShort & " " & mI.Source.ToString
                    mNew.IdentifyTypeGUID = mI.Source.IdentifyGUID.ToString

                    Dim mCntrl As New ctFadeDelayPathItem
                    mCntrl.Tag = mNew
                    pnFader.Controls.Add(mCntrl)
                End If

            Next
        Else

            For Each mI As TSceneItem In _Scene2.Items

                If mI.Source Is Nothing Then
                    Continue For
                End If
                Dim itemFound As Boolean = False
                For Each mCtr In pnFader.Controls
                    If TypeOf mCtr Is ctFadeDelayPathItem Then
                        Dim mFader As FadeDelayItem = CType(mCtr, ctFadeDelayPathItem).Tag
                        If mFader.IdentifyTypeGUID = mI.Source.IdentifyTypeGUID Then
                            itemFound = True
                            mFader.lstItems.Add(mI)
                            Exit For
                        End If
                    End If
                Next
                If Not itemFound Then
                    Dim mNew As New FadeDelayItem
                    mNew.lstItems.Add(mI)
                    mNew.Text = mI.Source.ToString
                    mNew.IdentifyTypeGUID = mI.Source.IdentifyTypeGUID

                    Dim mCntrl As New ctFadeDelayPathItem
                    mCntrl.Tag = mNew
                    pnFader.Controls.Add(mCntrl)
                End If

            Next
        End If

        ' Stacks the rows top to bottom at full panel width; for example, rows of height 30 land
        ' at Top 0, 30 and 60.
        Dim Ypos As Integer = 0
        For Each mctl As Control In pnFader.Controls

            If TypeOf mctl Is ctFadeDelayPathItem Then
                SetValue(mctl)
            End If

            mctl.Top = Ypos
            mctl.Left = 0


            mctl.Width = pnFader.Width

            mctl.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
            Ypos += mctl.Height
        Next
        pnFader.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Shows the values of the group's first item only, so differing values in other items stay
    ''' hidden until the row is changed. _In False selects the In fields and True the Out fields; an
    ''' empty group would show 0 and unchecked.
    ''' </summary>
    Private Sub SetValue(ctrl As ctFadeDelayPathItem)
        Dim mitm As FadeDelayItem = CType(ctrl.Tag, FadeDelayItem)
        ctrl.Label1.Text = mitm.Text

        Dim DelayValue As Single = 0
        Dim AllowFade As Boolean = 0
        If _In = False Then
            If mitm.lstItems.Count > 0 Then
                DelayValue = mitm.lstItems.First.DelayPathPoint_In
                AllowFade = mitm.lstItems.First.AllowFade_In
            End If
            ctrl.vFader.Value = DelayValue
            ctrl.CheckBox1.Checked = AllowFade
        Else
            If mitm.lstItems.Count > 0 Then
                DelayValue = mitm.lstItems.First.DelayPathPoint_Out
                AllowFade = mitm.lstItems.First.AllowFade_Out
            End If
            ctrl.vFader.Value = DelayValue
            ctrl.CheckBox1.Checked = AllowFade
        End If
    End Sub

    ''' <summary>
    ''' Handles both radio buttons, but only the one becoming checked passes, so the rows are saved
    ''' and rebuilt once per switch. The Nothing check skips events raised before ShowDialog assigns
    ''' the scenes.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged
        If _Scene2 Is Nothing Then Exit Sub
        If sender.checked = True Then
            ReadData()
            CreateDisplay()
        End If
    End Sub
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click


        ' ReadData runs first so that edits in the visible rows reach _Scene2; the index-based
        ' copy relies on the clone keeping the original's item order and count.
        ReadData()
        For a As Integer = 0 To _Scene.Items.Count - 1
            _Scene.Items(a).DelayPathPoint_In = _Scene2.Items(a).DelayPathPoint_In
            _Scene.Items(a).DelayPathPoint_Out = _Scene2.Items(a).DelayPathPoint_Out
            _Scene.Items(a).AllowFade_In = _Scene2.Items(a).AllowFade_In
            _Scene.Items(a).AllowFade_Out = _Scene2.Items(a).AllowFade_Out
        Next

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    ''' <summary>
    ''' Writes a row back only when its FaderChanged or CheckedChanged flag is set, so an untouched
    ''' row does not overwrite differing group members with the first item's displayed value.
    ''' </summary>
    Private Sub ReadData()

        For Each mCtr In pnFader.Controls
            If TypeOf mCtr Is ctFadeDelayPathItem Then
                Dim mC As ctFadeDelayPathItem
                mC = CType(mCtr, ctFadeDelayPathItem)
                Dim mFader As FadeDelayItem = mC.Tag
                For Each mSI As TSceneItem In mFader.lstItems
                    If mC.FaderChanged Then
                        If _In = False Then
                            mSI.DelayPathPoint_In = mC.vFader.Value
                        Else
                            mSI.DelayPathPoint_Out = mC.vFader.Value
                        End If
                    End If
                    If mC.CheckedChanged Then
                        If _In = False Then
                            mSI.AllowFade_In = mC.CheckBox1.Checked
                        Else
                            mSI.AllowFade_Out = mC.CheckBox1.Checked
                        End If
                    End If


                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' False means the rows show and edit the In fields; True means the Out fields.
    ''' </summary>
    Dim _In As Boolean = False
    ''' <summary>
    ''' ReadData runs while _In still names the side being left, so edits land on that side before
    ''' the flag flips. Index 0 is In and index 1 is Out, and the rows are rebuilt for the new side
    ''' in every case.
    ''' </summary>
    Private Sub SelectorInOut_OnSelectionChanging(sender As Object, LastIndex As Integer, NewIndex As Integer) Handles SelectorInOut.OnSelectionChanging
        If LastIndex = 0 And NewIndex = 1 Then
            'Save
            ReadData()
            _In = True
        ElseIf LastIndex = 1 And NewIndex = 0 Then
            ReadData()
            _In = False
        End If
        CreateDisplay()
    End Sub


End Class
