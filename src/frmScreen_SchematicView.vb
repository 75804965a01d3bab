' A dockable window that shows one page of the project's schematic view at a time on the pDraw
' panel and lets the user edit it. The tab strip TabPane2 mirrors the page list, and the selected
' tab sets _currentPage. Every mouse event on pDraw goes to currenttool, and the EditMenu setter
' rebuilds that tool for the current page. Page add, delete, rename and duplicate record their
' changes with UndoManager and then rebuild the tabs through DisplayProjectData. Project-wide
' events, such as selection, settings and undo/redo, only trigger a repaint or a selection sync.
' The align and arrange buttons move selected objects using the bounding box of their x/y
' positions.
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraTreeList.Nodes
Imports Rentelin.Shared.UndoRedo
Imports V3D
Imports WeifenLuo.WinFormsUI.Docking

''' <summary>
''' Inheriting DockContent lets the form be hosted in the WeifenLuo docking panel.
''' </summary>
Public Class frmScreen_SchematicView

    Inherits DockContent

    ''' <summary>
    ''' The two editing modes. Assigning one to EditMenu replaces currenttool with the matching
    ''' tool.
    ''' </summary>
    Public Enum SchematicViewEditMenu
        Arrow
        AddText
    End Enum

    ''' <summary>
    ''' Prompt texts passed to Translator.InputBox and Translator.MsgBox by the page and
    ''' selection-index buttons.
    ''' </summary>
    <LocalizedField> Const strNewPageName As String = "Insert new Page name"
    <LocalizedField> Const strDeleteCurrentPage As String = "Delete current Page"
    <LocalizedField> Const strNewName As String = "Insert new Name", strInsertIndexSelection As String = "Insert start by selection index"

#Region "Working Vars"

    ''' <summary>
    ''' The page being shown and edited. Nothing means no page is shown. The paths that set it to
    ''' Nothing also disable pDraw, and pDraw is re-enabled only once a page is current.
    ''' </summary>
    Dim _currentPage As TSchematic_Page
    ''' <summary>
    ''' Passed as the third argument to the page's Paint, and never changed in this class.
    ''' </summary>
    Dim bMarked As Boolean = True

    Dim RightMouseDownLocation As Point
    Dim RightMousePageOrigin As PointF

    Dim bMouseDown As Boolean
    Dim bDragging As Boolean = False

    Dim _initializing As Boolean = False

    ''' <summary>
    ''' Reset to 0 each time a different page becomes current, both in DisplayProjectData and in the
    ''' tab handler.
    ''' </summary>
    Dim opSelectionTop As Integer = 0

#End Region

    ''' <summary>
    ''' Receives every mouse down, move and up on pDraw. It is replaced by the EditMenu setter, by a
    ''' tab change, and for a single gesture by the page-move tool on a right-button press.
    ''' </summary>
    Private currenttool As TSchematicViewEditorBaseTool = Nothing
    Dim _Project As TProject
    Dim _selectionmanager As TSelectionManager

    Dim _schematicViewEditMenu As SchematicViewEditMenu = SchematicViewEditMenu.Arrow
    ''' <summary>
    ''' The mode saved on mouse down and restored on mouse up. This drops the temporary right-button
    ''' page-move tool after one press and release.
    ''' </summary>
    Dim schematicViewEditMenu_EventOld As SchematicViewEditMenu

    ''' <summary>
    ''' pDraw starts disabled because no page is current until a project is loaded and its first
    ''' page is picked.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        Translator.TranslateForm(Me)
        pDraw.AllowDrop = True
        pDraw.Enabled = False

        AddHandler TEvent.AfterLoadProject, AddressOf TEvent_AfterLoadProject
        AddHandler TEvent.ObjectSettingsPropertyChanged, AddressOf TEvent_ObjectSettingsPropertyChanged
        AddHandler TEvent.AfterSelectionChange, AddressOf TEvent_AfterSelectionChange
        AddHandler TEvent.AfterPostSelectionChanged, AddressOf TEvent_AfterPostSelectionChanged
        AddHandler TEvent.PanoramaChanged, AddressOf TEvent_PanoramaChanged

        ' An undo or redo can change any page data, so the panel is redrawn.
        AddHandler Rentelin.Shared.UndoRedo.UndoManager.AfterDoUndoRedo, AddressOf UndoManager_AfterDoUndoRedo

    End Sub

    Private Sub UndoManager_AfterDoUndoRedo(int_UndoRedoStack As Integer)
        pDraw.Invalidate()
    End Sub

    ''' <summary>
    ''' Takes the new project's selection manager and rebuilds the tabs, picking the first page.
    ''' </summary>
    Private Sub TEvent_AfterLoadProject(tProject As TBaseProject)
        _Project = tProject
        ' _currentPage is cleared here. DisplayProjectData picks the first page only when
        ' _currentPage is Nothing.
        pDraw.Enabled = False
        _currentPage = Nothing
        _selectionmanager = tProject.SelectionManager
        _initializing = True
        DisplayProjectData()
        ' Runs after DisplayProjectData so the new selection tool is built for the page just
        ' picked, not the old one.
        EditMenu = SchematicViewEditMenu.Arrow
    End Sub

    Private Sub TEvent_ObjectSettingsPropertyChanged(sender As Object, e As EventArgs)
        If _currentPage IsNot Nothing Then
            pDraw.Invalidate()
        End If
    End Sub

    Private Sub TEvent_AfterPostSelectionChanged(sender As Object)
        pDraw.Invalidate()
    End Sub

    ''' <summary>
    ''' Events raised by this form only need a repaint. Events from other sources, except schematic
    ''' tools, copy each fixture object's Selected flag from its subfixture's parent fixture, so a
    ''' selection made in another view shows here. Objects without a SubFixture keep their state.
    ''' Tool events are left out so the selection a tool set on the page is not overwritten from the
    ''' fixtures.
    ''' </summary>
    Private Sub TEvent_AfterSelectionChange(sender As Object)
        If sender Is Me Then
            pDraw.Invalidate()
        ElseIf Not (TypeOf sender Is TSchematicViewEditorBaseTool) AndAlso _currentPage IsNot Nothing Then
            For Each tSchematicBaseObject As TSchematic_BaseObject In _currentPage.Items
                If TypeOf tSchematicBaseObject Is TSchematic_FixtureObject Then
                    Dim fixtureObject As TSchematic_FixtureObject = tSchematicBaseObject
                    If fixtureObject.SubFixture IsNot Nothing Then
                        fixtureObject.Selected = fixtureObject.SubFixture.ParentFixture.Selected
                    End If

                End If
            Next
            pDraw.Invalidate()
        End If
    End Sub

    Private Sub TEvent_PanoramaChanged(sender As Object)
        If _currentPage IsNot Nothing Then
            pDraw.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds one tab per page from the session project, each tab holding its page in Tag. If
    ''' _currentPage is set and found, its tab is reselected. If _currentPage is Nothing and pages
    ''' exist, the first page becomes current. Example: after a delete leaves three pages, page one
    ''' is picked. With no pages, no tab is selected.
    ''' </summary>
    Private Sub DisplayProjectData()
        ' A non-Nothing Tag makes TabPane2_SelectedPageChanged ignore the selection events that
        ' clearing and adding tabs may raise, so _currentPage is not changed mid-rebuild.
        TabPane2.Tag = "X"
        TabPane2.Pages.Clear()
        Dim selectedPage As DevExpress.XtraBars.Navigation.TabNavigationPage = Nothing
        For Each schematicPage As TSchematic_Page In Core.Session.Project.SchematicView.Pages
            Dim touchNavigationPage As New DevExpress.XtraBars.Navigation.TabNavigationPage()
            touchNavigationPage.Caption = schematicPage.Name
            touchNavigationPage.Tag = schematicPage
            TabPane2.Pages.Add(touchNavigationPage)
            If schematicPage Is _currentPage Then
                selectedPage = touchNavigationPage
            End If
        Next
        TabPane2.Tag = Nothing
        If Core.Session.Project.SchematicView.Pages.Count > 0 And _currentPage Is Nothing Then
            selectedPage = TabPane2.Pages.Item(0)
            _currentPage = selectedPage.Tag
            TEvent.Raise_DisplayExternalObjectInSettings(Me, (_currentPage), True)
            pDraw.Invalidate()
            pDraw.Enabled = True
            opSelectionTop = 0
        End If
        ' Runs after the guard is cleared, so a real selection change reaches the tab handler,
        ' which makes the tab's page current and builds a new selection tool for it.
        TabPane2.SelectedPage = selectedPage

    End Sub

    ''' <summary>
    ''' Reacts only to user or final selection changes, not to those during DisplayProjectData. The
    ''' page is read back from the tab's Tag. A new selection tool is bound to it, and pDraw is
    ''' re-enabled and the page shown in settings only when a page exists.
    ''' </summary>
    Private Sub TabPane2_SelectedPageChanged(sender As Object, e As DevExpress.XtraBars.Navigation.SelectedPageChangedEventArgs) Handles TabPane2.SelectedPageChanged
        If TabPane2.Tag Is Nothing Then
            Dim navigationPage As DevExpress.XtraBars.Navigation.TabNavigationPage = e.Page
            If navigationPage IsNot Nothing Then
                _currentPage = navigationPage.Tag
            Else
                _currentPage = Nothing
            End If
            currenttool = New TSchematicViewTool_Selection(_currentPage)
            pDraw.Enabled = False
            If _currentPage IsNot Nothing Then
                TEvent.Raise_DisplayExternalObjectInSettings(Me, (_currentPage), True)
                pDraw.Invalidate()
                pDraw.Enabled = True
                opSelectionTop = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' An empty name adds nothing. The page is added to the list before the undo step is recorded,
    ''' so undo removes it. Because it is made current first, DisplayProjectData selects its tab.
    ''' </summary>
    Private Sub btnAddPage_Click(sender As Object, e As EventArgs) Handles btnAddPage.Click
        Dim newPageName = Translator.InputBox(strNewPageName, "", "New Schematic Page", False)
        If newPageName <> "" Then
            _currentPage = New TSchematic_Page
            _currentPage.Name = newPageName
            Core.Session.Project.SchematicView.Pages.Add(_currentPage)

            UndoManager.BeginAction("Add Schematic Page")
            UndoManager.AddObject(Core.Session.Project.SchematicView.Pages, _currentPage)
            UndoManager.EndAction()

            DisplayProjectData()
        End If

    End Sub

    ''' <summary>
    ''' Asks for confirmation, removes the page, then records the deletion so undo can restore it
    ''' into the list. Clearing _currentPage before DisplayProjectData makes the first remaining
    ''' page current.
    ''' </summary>
    Private Sub btnDelPage_Click(sender As Object, e As EventArgs) Handles btnDelPage.Click
        If _currentPage IsNot Nothing Then
            Dim result As DialogResult = Translator.MsgBox(strDeleteCurrentPage, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Nothing)
            If result = DialogResult.Yes Then
                Core.Session.Project.SchematicView.Pages.Remove(_currentPage)

                UndoManager.BeginAction("Delete Schematic Page")
                UndoManager.DeleteObject(Core.Session.Project.SchematicView.Pages, _currentPage)
                UndoManager.EndAction()

                pDraw.Enabled = False
                _currentPage = Nothing
                DisplayProjectData()
            End If

        End If
    End Sub

    Private Sub btnRenamePage_Click(sender As Object, e As EventArgs) Handles btnRenamePage.Click
        If _currentPage IsNot Nothing Then
            Dim newName = Translator.InputBox(strNewName, "", _currentPage.Name, False)
            If newName <> "" Then
                ' Called before the assignment so the undo step can capture the name still in
                ' place.
                UndoManager.BeforePropertyChange("Change Schematic View Page Name", _currentPage, "Name")
                _currentPage.Name = newName
                ' Rebuilding the tabs refreshes the caption, since each tab's Caption is copied
                ' from the page name only here.
                DisplayProjectData()

            End If
        End If

    End Sub

    ''' <summary>
    ''' The copy gets the entered name and is added with an undo step. _currentPage is left
    ''' unchanged, so the original page's tab stays selected after the rebuild.
    ''' </summary>
    Private Sub btnDuplicatePage_Click(sender As Object, e As EventArgs) Handles btnDuplicatePage.Click
        If _currentPage IsNot Nothing Then
            Dim newName = Translator.InputBox(strNewName, "", _currentPage.Name, False)
            If newName <> "" Then
                Dim newPage As TSchematic_Page = _currentPage.Clone(True)
                newPage.Name = newName
                Core.Session.Project.SchematicView.Pages.Add(newPage)

                UndoManager.BeginAction("Duplicate Schematic Page")
                UndoManager.AddObject(Core.Session.Project.SchematicView.Pages, newPage)
                UndoManager.EndAction()

                DisplayProjectData()

            End If
        End If
    End Sub

    Private Sub pDraw_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pDraw.Paint

        ' Resets the graphics to an identity transform (scale 1) before the page draws.
        Dim m As Drawing.Drawing2D.Matrix = New Drawing.Drawing2D.Matrix
        m.Scale(1.0F, 1.0F)
        e.Graphics.Transform = m

        If _currentPage IsNot Nothing Then
            ' The clip bounds are rounded to whole pixels so the page can limit drawing to the
            ' invalidated area. Example: a clip X of 10.6 becomes 11.
            Dim rect As Rectangle = New Rectangle(CInt(e.Graphics.ClipBounds.X), CInt(e.Graphics.ClipBounds.Y), CInt(e.Graphics.ClipBounds.Width), CInt(e.Graphics.ClipBounds.Height))
            _currentPage.Paint(e.Graphics, rect, bMarked)
        End If

    End Sub

    ''' <summary>
    ''' The mode is saved here and restored in pDraw_MouseUp. A right press swaps in a page-move
    ''' tool bound to the current page for this gesture only. A repaint is requested only when the
    ''' tool reports Handled.
    ''' </summary>
    Private Sub pDraw_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pDraw.MouseDown
        schematicViewEditMenu_EventOld = EditMenu

        If e.Button = Windows.Forms.MouseButtons.Right Then
            currenttool = New TSchematicViewTool_PageMove(_currentPage)
        End If

        If currenttool IsNot Nothing Then
            currenttool.MouseDown(sender, e)
            If currenttool.Handled Then
                pDraw.Invalidate()
            End If
        End If

    End Sub

    Private Sub pDraw_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pDraw.MouseMove
        If currenttool IsNot Nothing Then
            currenttool.MouseMove(sender, e)
            If currenttool.Handled Then
                pDraw.Invalidate()
            End If
        End If

    End Sub

    ''' <summary>
    ''' When the tool does not handle a right-button release, cm1 opens at the cursor's screen
    ''' position. Resetting EditMenu afterwards creates a fresh tool of the saved mode after every
    ''' click, which also discards the page-move tool.
    ''' </summary>
    Private Sub pDraw_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pDraw.MouseUp
        If currenttool IsNot Nothing Then
            currenttool.MouseUp(sender, e)
            If currenttool.Handled Then
                pDraw.Invalidate()
            Else
                If e.Button = Windows.Forms.MouseButtons.Right Then
                    cm1.Show(MousePosition)
                End If
            End If
        End If

        EditMenu = schematicViewEditMenu_EventOld
    End Sub

    ''' <summary>
    ''' A locked page ignores the wheel. Otherwise the page zooms by the wheel delta around the
    ''' pointer within the panel's display rectangle.
    ''' </summary>
    Private Sub pDraw_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pDraw.MouseWheel
        If _currentPage IsNot Nothing AndAlso Not _currentPage.Locked Then
            _currentPage.ZoomToMousePosition(e.Location, e.Delta, pDraw.DisplayRectangle)
            pDraw.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Rearranges the selected objects with the options dialog. The first selected object's
    ''' position is the anchor for line and matrix layouts. The dialog's tab chooses the layout: 0
    ''' uses 3D position, 1 a line, 2 a matrix.
    ''' </summary>
    Private Sub ObjectArrangerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ObjectArrangerToolStripMenuItem.Click
        Dim items As New List(Of TSchematic_BaseObject)
        items.AddRange(_currentPage.GetSelectedObjects())

        If items.Count > 0 Then
            Dim form As New frmGetSchematicViewOptions
            If form.ShowDialog(Me) = DialogResult.OK Then
                Dim center As New PointF(items.First.x, items.First.y)
                If form.TabControl1.SelectedIndex = 0 Then
                    ' Defaults to Stage. When several radio buttons are checked, the last one
                    ' tested wins.
                    Dim pof As Defines.LayoutViewOrientation = Defines.LayoutViewOrientation.Stage
                    If form.RadioButton1.Checked = True Then pof = Defines.LayoutViewOrientation.Stage
                    If form.RadioButton2.Checked = True Then pof = Defines.LayoutViewOrientation.Front
                    If form.RadioButton3.Checked = True Then pof = Defines.LayoutViewOrientation.Hanging
                    If form.RadioButton4.Checked = True Then pof = Defines.LayoutViewOrientation.Motionscan
                    If form.RadioButton5.Checked = True Then pof = Defines.LayoutViewOrientation.Floor
                    If form.RadioButton6.Checked = True Then pof = Defines.LayoutViewOrientation.Ground
                    Core.Session.Project.SchematicView.Arrange_In3DPosition(_currentPage, items, pof)
                ElseIf form.TabControl1.SelectedIndex = 1 Then
                    Dim reverse As Boolean = False
                    Dim distance As Single = form.InputLabel1.Value
                    ' RadioButton8 reverses the line order. InputLabel1 gives the spacing between
                    ' objects.
                    If form.RadioButton8.Checked = True Then reverse = True
                    Core.Session.Project.SchematicView.Arrange_InLine(_currentPage, items, reverse, distance, center, form.chkInvertInLine.Checked)
                ElseIf form.TabControl1.SelectedIndex = 2 Then
                    Dim distance2 As Single = form.ilDistance.Value
                    ' ilNumInLine sets how many objects go in each row, and the two checkboxes
                    ' mirror the layout on x and y.
                    Core.Session.Project.SchematicView.Arrange_InMatrix(_currentPage, items, form.RadioButton9.Checked, distance2, center, CInt(form.ilNumInLine.Value), form.chkInvertX.Checked, form.chkInvertY.Checked)
                End If
                pDraw.Invalidate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Accepts a drop only for a tree-list node whose data record is a TSelectionGroup, or for an
    ''' array of TNullObject. Anything else leaves Effect unset, so the drop is refused.
    ''' </summary>
    Private Sub pDraw_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles pDraw.DragEnter
        e.Data.GetFormats()
        If e.Data.GetDataPresent(GetType(TreeListNode).FullName) Then
            Dim node As TreeListNode = e.Data.GetData(GetType(TreeListNode))
            Dim dataRecord As Object = node.TreeList.GetDataRecordByNode(node)
            If TypeOf (dataRecord) Is TSelectionGroup Then
                e.Effect = e.AllowedEffect
            End If
        ElseIf e.Data.GetDataPresent(GetType(Objects.TNullObject())) Then
            e.Effect = e.AllowedEffect
        End If
    End Sub

    Private Sub pDraw_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pDraw.DragLeave
        ' do nothing
    End Sub

    Private Sub pDraw_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles pDraw.DragOver
        ' do nothing
    End Sub

    ''' <summary>
    ''' Ignored when no page is current. A dropped group contributes its subfixtures. From a dropped
    ''' array, only TFixture items contribute their SubFixtures, and other objects are skipped. The
    ''' drop point arrives in screen coordinates and is converted to pDraw client pixels.
    ''' </summary>
    Private Sub pDraw_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles pDraw.DragDrop
        If _currentPage IsNot Nothing Then
            If e.Data.GetDataPresent(GetType(TreeListNode).FullName) Then
                Dim node As TreeListNode = e.Data.GetData(GetType(TreeListNode))
                Dim dataRecord As Object = node.TreeList.GetDataRecordByNode(node)
                If TypeOf (dataRecord) Is TSelectionGroup Then
                    Dim g As TSelectionGroup = dataRecord
                    PasteSchematic_Fixtures(g.GetSubFixtures, pDraw.PointToClient(New Point(e.X, e.Y)))
                    pDraw.Invalidate()
                    Exit Sub
                End If
            ElseIf e.Data.GetDataPresent(GetType(Objects.TNullObject())) Then
                Dim nulll() As Objects.TNullObject = e.Data.GetData(GetType(Objects.TNullObject()))
                Dim fixtures As New List(Of Objects.TFixture)
                Dim subfixtures As New List(Of TSubFixture)
                For Each fixture In nulll
                    If TypeOf fixture Is Objects.TFixture Then
                        fixtures.Add(fixture)
                        Dim fix As Objects.TFixture = fixture
                        subfixtures.AddRange(fix.SubFixtures)
                    End If
                Next
                PasteSchematic_Fixtures(subfixtures, pDraw.PointToClient(New Point(e.X, e.Y)))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancelling the options dialog adds nothing. Otherwise the page selection is cleared, one
    ''' schematic object is created per subfixture, and the new objects are arranged and sized. The
    ''' anchor is the drop point converted to page units plus the view offset. Example: if
    ''' PixelToCenti(200) is 50 and ViewLeft is -100, the anchor X is -50.
    ''' </summary>
    Private Sub PasteSchematic_Fixtures(ByVal list As List(Of TSubFixture), ByVal point As Point)
        Dim form As New frmGetSchematicViewOptions
        If form.ShowDialog(Me) = DialogResult.OK Then
            _currentPage.DeselectAll()
            Dim items As New List(Of TSchematic_BaseObject)
            items.AddRange(Core.Session.Project.SchematicView.CreateAndAddSchematicFixtures(_currentPage, list))
            Dim center As New PointF(_currentPage.PixelToCenti(point.X) + _currentPage.ViewLeft, _currentPage.PixelToCenti(point.Y) + _currentPage.ViewTop)
            If form.TabControl1.SelectedIndex = 0 Then
                Dim pof As Defines.LayoutViewOrientation = Defines.LayoutViewOrientation.Stage
                If form.RadioButton1.Checked Then pof = Defines.LayoutViewOrientation.Stage
                If form.RadioButton2.Checked = True Then pof = Defines.LayoutViewOrientation.Front
                If form.RadioButton3.Checked = True Then pof = Defines.LayoutViewOrientation.Hanging
                If form.RadioButton4.Checked = True Then pof = Defines.LayoutViewOrientation.Motionscan
                If form.RadioButton5.Checked = True Then pof = Defines.LayoutViewOrientation.Floor
                If form.RadioButton6.Checked = True Then pof = Defines.LayoutViewOrientation.Ground

                Core.Session.Project.SchematicView.Arrange_In3DPosition(_currentPage, items, pof)
            ElseIf form.TabControl1.SelectedIndex = 1 Then
                Dim reverse As Boolean = False
                Dim distance As Single = form.InputLabel1.Value
                If form.RadioButton8.Checked = True Then reverse = True
                Core.Session.Project.SchematicView.Arrange_InLine(_currentPage, items, reverse, distance, center, form.chkInvertInLine.Checked)
            ElseIf form.TabControl1.SelectedIndex = 2 Then
                Dim distance2 As Single = form.ilDistance.Value
                Core.Session.Project.SchematicView.Arrange_InMatrix(_currentPage, items, form.RadioButton9.Checked, distance2, center, CInt(form.ilNumInLine.Value), form.chkInvertX.Checked, form.chkInvertY.Checked)
            End If

            ' Runs after arranging, on only the newly created objects.
            Core.Session.Project.SchematicView.ComputeSub0Dimensions(items)

            pDraw.Invalidate()
        End If

    End Sub

    ''' <summary>
    ''' Removes each selected object from the page, then records the removal with the removed array
    ''' so undo can put them back into Items.
    ''' </summary>
    Private Sub DeleteSelectedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteSelectedToolStripMenuItem.Click
        Dim selectedobjects As List(Of TSchematic_BaseObject) = _currentPage.GetSelectedObjects()
        If selectedobjects.Count > 0 Then
            For Each baseobject In selectedobjects
                _currentPage.Items.Remove(baseobject)
            Next

            UndoManager.BeginAction("")
            UndoManager.DeleteObjectList(_currentPage.Items, selectedobjects.ToArray)
            UndoManager.EndAction()

            pDraw.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Sets the index the selection manager continues from, with its current value as the default.
    ''' Non-numeric or negative input is ignored. A fraction is rounded: "3.7" becomes 4.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        EditMenu = SchematicViewEditMenu.Arrow
        Dim startIndex = Translator.InputBox(strInsertIndexSelection, "", CStr(_selectionmanager.LastSelectionIndex), False)
        If startIndex <> "" AndAlso IsNumeric(startIndex) AndAlso Not (Val(startIndex) < 0) Then
            _selectionmanager.LastSelectionIndex = CInt(Val(startIndex))
        End If
    End Sub

    Private Sub btnArrow_Click(sender As Object, e As EventArgs) Handles btnArrow.Click
        EditMenu = SchematicViewEditMenu.Arrow
    End Sub

    Private Sub btnAddText_Click(sender As Object, e As EventArgs) Handles btnAddText.Click
        EditMenu = SchematicViewEditMenu.AddText
    End Sub

    ''' <summary>
    ''' Scrolls so the middle of the selected objects' bounding box sits in the middle of the view.
    ''' Example: selected x from 100 to 300 and a view width of 400 give ViewLeft 0. With nothing
    ''' selected, the page origin (0,0) is centered instead.
    ''' </summary>
    Private Sub btnCenterSelection_Click(sender As Object, e As EventArgs) Handles btnCenterSelection.Click
        EditMenu = SchematicViewEditMenu.Arrow
        If _currentPage IsNot Nothing Then
            Dim selectedobjects As List(Of TSchematic_BaseObject) = _currentPage.GetSelectedObjects()
            If selectedobjects.Count > 0 Then
                Dim rect As RectangleF = GetMinMaxObjectRect(selectedobjects)
                Dim center As New PointF(rect.X + rect.Width / 2, rect.Y + rect.Height / 2)
                _currentPage.ViewLeft = center.X - _currentPage.GetViewSize().Width / 2
                _currentPage.ViewTop = center.Y - _currentPage.GetViewSize().Height / 2
                pDraw.Invalidate()
                Exit Sub
            End If
            _currentPage.ViewLeft = -_currentPage.GetViewSize().Width / 2
            _currentPage.ViewTop = -_currentPage.GetViewSize().Height / 2
            pDraw.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Sets every selected object's y to the midpoint of their y range. Example: y values 10, 30
    ''' and 50 all become 30. The old values are recorded for undo before they change.
    ''' </summary>
    Private Sub btnAlignVert_Click(sender As Object, e As EventArgs) Handles btnAlignVert.Click
        EditMenu = SchematicViewEditMenu.Arrow
        Dim selectedobjects As List(Of TSchematic_BaseObject)
        Dim rect As RectangleF
        Dim center As PointF
        If _currentPage IsNot Nothing Then
            selectedobjects = _currentPage.GetSelectedObjects()
            If selectedobjects.Count > 0 Then
                rect = GetMinMaxObjectRect(selectedobjects)
                center = New PointF(rect.X + rect.Width / 2, rect.Y + rect.Height / 2)
                UndoManager.BeginAction("Move Schematic Objects")
                UndoManager.BeforePropertyChangeList(selectedobjects.ToArray, "y")
                UndoManager.EndAction()
                For Each baseobject As TSchematic_BaseObject In selectedobjects
                    baseobject.y = center.Y
                Next
                pDraw.Invalidate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets every selected object's x to the midpoint of their x range. The old x values are
    ''' recorded for undo first.
    ''' </summary>
    Private Sub btnAlignHor_Click(sender As Object, e As EventArgs) Handles btnAlignHor.Click
        EditMenu = SchematicViewEditMenu.Arrow
        Dim selectedobjects As List(Of TSchematic_BaseObject)
        Dim rect As RectangleF
        Dim center As PointF
        If _currentPage IsNot Nothing Then
            selectedobjects = _currentPage.GetSelectedObjects()
            If selectedobjects.Count > 0 Then
                rect = GetMinMaxObjectRect(selectedobjects)
                center = New PointF(rect.X + rect.Width / 2, rect.Y + rect.Height / 2)
                UndoManager.BeginAction("Move Schematic Objects")
                UndoManager.BeforePropertyChangeList(selectedobjects.ToArray, "x")
                UndoManager.EndAction()
                For Each baseobject As TSchematic_BaseObject In selectedobjects
                    baseobject.x = center.X
                Next
                pDraw.Invalidate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Needs at least two objects, because the spacing divides by Count - 1. Objects are spread
    ''' evenly from the leftmost to the rightmost x, in the order GetSelectedObjects returns them,
    ''' not by position. Example: three objects spanning x 0 to 100 get 0, 50 and 100.
    ''' </summary>
    Private Sub btnArrangeHorizontal_Click(sender As Object, e As EventArgs) Handles btnArrangeHorizontal.Click
        EditMenu = SchematicViewEditMenu.Arrow
        Dim selectedobjects As List(Of TSchematic_BaseObject)
        Dim rect As RectangleF
        Dim index As Integer
        If _currentPage IsNot Nothing Then
            selectedobjects = _currentPage.GetSelectedObjects()
            If selectedobjects.Count > 1 Then
                rect = GetMinMaxObjectRect(selectedobjects)
                UndoManager.BeginAction("Move Schematic Objects")
                UndoManager.BeforePropertyChangeList(selectedobjects.ToArray, "x")
                UndoManager.EndAction()
                index = 0
                For Each baseobject As TSchematic_BaseObject In selectedobjects
                    baseobject.x = rect.Width / (selectedobjects.Count - 1) * index + rect.Left
                    index += 1
                Next
                pDraw.Invalidate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The same even spreading as btnArrangeHorizontal_Click, applied to y from the top to the
    ''' bottom of the selection. The old y values are recorded for undo first.
    ''' </summary>
    Private Sub btnArrangeVertical_Click(sender As Object, e As EventArgs) Handles btnArrangeVertical.Click
        EditMenu = SchematicViewEditMenu.Arrow
        Dim selectedobjects As List(Of TSchematic_BaseObject)
        Dim rect As RectangleF
        Dim index As Integer
        If _currentPage IsNot Nothing Then
            selectedobjects = _currentPage.GetSelectedObjects()
            If selectedobjects.Count > 1 Then
                rect = GetMinMaxObjectRect(selectedobjects)
                UndoManager.BeginAction("Move Schematic Objects")
                UndoManager.BeforePropertyChangeList(selectedobjects.ToArray, "y")
                UndoManager.EndAction()
                index = 0
                For Each baseobject As TSchematic_BaseObject In selectedobjects
                    baseobject.y = rect.Height / (selectedobjects.Count - 1) * index + rect.Top
                    index += 1
                Next
                pDraw.Invalidate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The setter always builds a new tool, even when the mode does not change, and updates both
    ''' toolbar buttons. Each tool is bound to _currentPage when it is built, so the mode must be
    ''' set again after the page changes.
    ''' </summary>
    Private Property EditMenu As SchematicViewEditMenu
        Set(value As SchematicViewEditMenu)
            _schematicViewEditMenu = value
            If _schematicViewEditMenu = SchematicViewEditMenu.Arrow Then
                btnArrow.Checked = True
                currenttool = New TSchematicViewTool_Selection(_currentPage)
            Else
                btnArrow.Checked = False
            End If
            If _schematicViewEditMenu = SchematicViewEditMenu.AddText Then
                btnAddText.Checked = True
                currenttool = New TSchematicViewTool_AddText(_currentPage)
            Else
                btnAddText.Checked = False
            End If

        End Set
        Get
            Return _schematicViewEditMenu
        End Get
    End Property

    ''' <summary>
    ''' Bounding box of the objects' x/y positions only, ignoring their sizes. One object gives a
    ''' zero-size rectangle at its position. An empty list leaves min above max and gives a negative
    ''' size, so callers check Count first.
    ''' </summary>
    Private Function GetMinMaxObjectRect(list As List(Of TSchematic_BaseObject)) As RectangleF
        Dim max As New PointF(Single.MinValue, Single.MinValue)
        Dim min As New PointF(Single.MaxValue, Single.MaxValue)
        For Each tSchematicObject As TSchematic_BaseObject In list
            If tSchematicObject.x > max.X Then max.X = tSchematicObject.x
            If tSchematicObject.y > max.Y Then max.Y = tSchematicObject.y
            If tSchematicObject.x < min.X Then min.X = tSchematicObject.x
            If tSchematicObject.y < min.Y Then min.Y = tSchematicObject.y
        Next
        Return New RectangleF(min.X, min.Y, max.X - min.X, max.Y - min.Y)
    End Function

    Private Sub btnArrangeObject_Click(sender As Object, e As EventArgs)
        Core.GUIActionControl.ShowFixtureSelectionTool()
    End Sub

    ''' <summary>
    ''' Shows the current page itself in the settings panel.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        TEvent.Raise_DisplayExternalObjectInSettings(Me, (_currentPage), True)
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Core.GUIActionControl.ShowFixtureSelectionTool()
    End Sub

    ''' <summary>
    ''' Shows the selected objects of the current page, as an array, in the settings panel.
    ''' </summary>
    Private Sub ObjectSettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ObjectSettingsToolStripMenuItem.Click
        TEvent.Raise_DisplayExternalObjectInSettings(Me, _currentPage.GetSelectedObjects.ToArray, True)
    End Sub

End Class
