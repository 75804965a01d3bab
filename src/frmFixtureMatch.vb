''' <summary>
''' Lets the user match each fixture key of a TFixtureMatching to a library fixture by dragging the
''' fixture onto a grid row. Show must be called first: it loads the saved template, fills in
''' dictionary entries the template already knows, builds one row per key and then opens the form.
''' Each row's Tag is the same FixtureMatchDefinition object that the dictionary holds, so drops and
''' checkbox edits change the dictionary directly. Drops are also recorded in the template, which is
''' saved only when Button1 is clicked.
''' </summary>
Public Class frmFixtureMatch
    Private _fixtureMatching As TFixtureMatching
    Private _fixtureMatchTemplate As New TFixtureMatchTemplate

    Public Event MatchingDone()
    Public Event MatchingAbort()
    Private _matchingItems As New List(Of TFixtureMatchItem)
    ''' <summary>
    ''' Both buttons set this before Close, so FormClosing does not raise a second MatchingAbort.
    ''' Closing the form any other way leaves it False, and MatchingAbort is raised.
    ''' </summary>
    Private _Imported As Boolean = False

    ''' <summary>
    ''' DragOver sets this from the drag data and DragLeave clears it. DragDrop reads it and does
    ''' not look at its own event data.
    ''' </summary>
    Private _DragObject As V3D.TLibraryDragObject = Nothing

    Sub New()
        ' Dieser Aufruf ist erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        V3D.Translator.TranslateForm(Me)
    End Sub

    Public Overloads Sub Show(ByVal owner As Form, ByVal _Matching As TFixtureMatching)
        _fixtureMatching = _Matching
        _fixtureMatchTemplate.Load()
        fillMatchingFixtures()
        MyBase.Show(owner)
    End Sub


    Private Sub fillMatchingFixtures()
        Dim fixtureKey As String

        ' This first pass copies saved matches into the dictionary entries. RevisionDate and
        ' AllowImport are not copied. Keys with no template item keep their current values.
        For Each fixtureKey In _fixtureMatching.Dictionary.Keys
            Dim fixtureMatchItem As TFixtureMatchItem = _fixtureMatchTemplate.FindItem(fixtureKey)
            If fixtureMatchItem IsNot Nothing Then
                _fixtureMatching.Dictionary(fixtureKey).Filename = fixtureMatchItem.NewFixtureInfo.Filename
                _fixtureMatching.Dictionary(fixtureKey).ModeIndex = fixtureMatchItem.NewFixtureInfo.ModeIndex
                _fixtureMatching.Dictionary(fixtureKey).Name = fixtureMatchItem.NewFixtureInfo.Name
                _fixtureMatching.Dictionary(fixtureKey).Open = fixtureMatchItem.NewFixtureInfo.Open
            End If
        Next

        For Each fixtureKey In _fixtureMatching.Dictionary.Keys

            Dim rowIndex As Integer = DGV1.Rows.Add
            Dim dgvRow As DataGridViewRow = DGV1.Rows(rowIndex)
            dgvRow.Cells(0).Value = fixtureKey
            dgvRow.Cells(1).Value = _fixtureMatching.Counts(fixtureKey)
            Dim fixtureInfo As FixtureMatchDefinition = _fixtureMatching.Dictionary(fixtureKey)
            ' A label is shown only when a file is assigned. ModeIndex is zero-based, so an entry
            ' with ModeIndex 0 shows as "Name Mode 1".
            If _fixtureMatching.Dictionary.ContainsKey(fixtureKey) AndAlso fixtureInfo IsNot Nothing AndAlso fixtureInfo.Filename.Length > 0 Then
                dgvRow.Cells(2).Value = fixtureInfo.Name & " Mode " & (fixtureInfo.ModeIndex + 1)
            End If
            ' Setting the checkbox here happens before the Tag is set, so CellValueChanged finds
            ' no definition and leaves AllowImport unchanged.
            dgvRow.Cells(3).Value = True
            dgvRow.Tag = fixtureInfo
        Next
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The template is saved before the form is hidden. DoEvents lets the hide take effect
        ' before the MatchingDone handlers run.
        _fixtureMatchTemplate.Save()
        Me.Visible = False

        Application.DoEvents()

        RaiseEvent MatchingDone()
        _Imported = True
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        RaiseEvent MatchingAbort()
        _Imported = True
        Me.Close()
    End Sub

    Private Sub frmFixtureMatch_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If _Imported = False Then
            RaiseEvent MatchingAbort()
        End If
    End Sub

    Private Sub DGV1_DragOver(sender As Object, e As DragEventArgs) Handles DGV1.DragOver
        ' Only library drag objects are accepted. For any other data the method returns without
        ' setting Effect.
        Dim fobject As Object = e.Data.GetData(GetType(V3D.TLibraryDragObject))
        If fobject Is Nothing Then
            Return
        Else
            _DragObject = DirectCast(fobject, V3D.TLibraryDragObject)
        End If

        Dim p As Point = New Point(e.X, e.Y)
        Dim cp As Point = DGV1.PointToClient(p)
        Dim hti As DataGridView.HitTestInfo = DGV1.HitTest(cp.X, cp.Y)

        ' Only a cell is a drop target. The cell under the pointer is selected to show where the
        ' drop will land.
        If hti.Type = DataGridViewHitTestType.Cell Then
            DGV1.Rows(hti.RowIndex).Cells(hti.ColumnIndex).Selected = True
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub DGV1_DragDrop(sender As Object, e As DragEventArgs) Handles DGV1.DragDrop
        Dim p As Point = New Point(e.X, e.Y)
        Dim cp As Point = DGV1.PointToClient(p)
        Dim hti As DataGridView.HitTestInfo = DGV1.HitTest(cp.X, cp.Y)
        Dim fixtureMatchDefinition As FixtureMatchDefinition = DirectCast(DGV1.Rows(hti.RowIndex).Tag, FixtureMatchDefinition)
        ' The drop is applied only for a fixture file. The shared definition is updated in place,
        ' so the dictionary entry changes as well.
        If fixtureMatchDefinition IsNot Nothing AndAlso V3D.Defines.FileSupport.FileIsFixture(_DragObject.FileToDrop) Then

            fixtureMatchDefinition.Name = _DragObject.Name
            fixtureMatchDefinition.ModeIndex = _DragObject.ModeIndex
            fixtureMatchDefinition.Open = False
            fixtureMatchDefinition.Filename = _DragObject.FileToDrop.FullName
            fixtureMatchDefinition.RevisionDate = _DragObject.RevisionDate
            fixtureMatchDefinition.AllowImport = True

            If fixtureMatchDefinition.Open = False Then
                DGV1.Rows(hti.RowIndex).Cells(2).Value = fixtureMatchDefinition.Name & " Mode " & (fixtureMatchDefinition.ModeIndex + 1)
                DGV1.Rows(hti.RowIndex).Tag = fixtureMatchDefinition
                ' Column 0 holds the dictionary key, and the template uses it as the old fixture
                ' name.
                Dim matchKey As String = DGV1.Rows(hti.RowIndex).Cells(0).Value

                AddOrUpdateItem(matchKey, fixtureMatchDefinition)
            End If
        End If
    End Sub

    Private Sub DGV1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DGV1.CellValueChanged
        ' Only the checkbox column is handled. Header row -1 is excluded.
        If e.ColumnIndex = 3 And e.RowIndex > -1 Then
            Dim fixtureMatchDefinition As FixtureMatchDefinition = DirectCast(DGV1.Rows(e.RowIndex).Tag, FixtureMatchDefinition)
            If fixtureMatchDefinition IsNot Nothing Then fixtureMatchDefinition.AllowImport = DGV1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
        End If

    End Sub

    Private Sub DGV1_DragEnter(sender As Object, e As DragEventArgs) Handles DGV1.DragEnter

    End Sub

    Private Sub DGV1_DragLeave(sender As Object, e As EventArgs) Handles DGV1.DragLeave
        _DragObject = Nothing
    End Sub

    Private Sub AddOrUpdateItem(ByVal fixtureMatchDefinitionKey As String, ByVal fixtureMatchDefinition As FixtureMatchDefinition)
        ' Keeps one template item per key. An existing item has its NewFixtureInfo replaced with
        ' the grid's shared definition object.
        Dim fixtureMatchItem As TFixtureMatchItem = _fixtureMatchTemplate.FindItem(fixtureMatchDefinitionKey)
        If fixtureMatchItem Is Nothing Then
            fixtureMatchItem = New TFixtureMatchItem
            fixtureMatchItem.OldFixtureName = fixtureMatchDefinitionKey
            fixtureMatchItem.NewFixtureInfo = fixtureMatchDefinition
            _fixtureMatchTemplate.Items.Add(fixtureMatchItem)
        Else
            fixtureMatchItem.NewFixtureInfo = fixtureMatchDefinition
        End If

    End Sub

End Class
