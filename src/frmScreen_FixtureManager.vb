' Shows the project's fixtures in a grid, including patched fixtures nested inside aggregate
' fixtures, and keeps the grid selection and the project selection in step. FillDataGrid and
' FillDataGrid_UpdateSelection rebuild the row list from the session project. Grid selection
' changes flow back to the project through UpdateProjectSelection_from_GridSelection. The shared
' flag bNoSelection is raised around every rebind and bulk selection so the grid's own
' SelectionChanged events cannot overwrite the project selection partway through. Edits to fixture
' IDs or DMX patching, and the bulk numbering tools, update the patch manager and then raise
' DoPatchWasChanged with this form as sender, which the form's own handler ignores.
Imports V3D
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid
Imports System.IO
Imports Globals
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Globalization
Imports DevExpress.XtraPrinting

Public Class frmScreen_FixtureManager

	''' <summary>
	''' Prompt texts for the numbering input boxes; they are marked LocalizedField so they can be
	''' replaced per language.
	''' </summary>
	<LocalizedField> Dim string_InsertFirstFixtureID As String = "Insert first FixtureID"
	<LocalizedField> Dim string_InsertDMXAddress As String = "Insert DMX Address {Univ.Address}  (example  1.150)"
	<LocalizedField> Dim string_InsertPositionOnStageText As String = "Insert Position On Stage Text  (numbering inc with #)"
	<LocalizedField> Dim string_LaserSourceFirstID As String = "Insert first Laser Source ID"
	''' <summary>
	''' Set to True while the grid is rebound or selected in bulk, so OnGridViewSelectionChanged
	''' does not push each intermediate grid selection into the project.
	''' </summary>
	Dim bNoSelection As Boolean = False

	Public Sub New()
		' Dieser Aufruf ist für den Designer erforderlich.
		InitializeComponent()
		' A newly loaded project needs a full rebuild plus the caption and column setup from
		' UpdateViews; a patch change only needs the rows rebuilt.
		AddHandler TEvent.AfterLoadProject, AddressOf UpdateDataObjects
		AddHandler TEvent.DoPatchWasChanged, AddressOf OnFixturePatchWasChanged
	End Sub

	Private Sub UpdateDataObjects(ByVal Sender As Object)
		FillDataGrid()
		UpdateViews()
	End Sub

	Private Sub OnFixturePatchWasChanged(ByVal Sender As Object)
		' Methods in this form raise the event with Me after refreshing their own grid, so the
		' form skips its own notifications and reacts only to changes made elsewhere.
		If Sender IsNot Me Then
			bNoSelection = True
			FillDataGrid()
			bNoSelection = False
		End If
	End Sub

	''' <summary>
	''' Selects rows in a repeating pattern: from the 1-based start row, select iNumberToSelect
	''' rows, then skip iNumberToNotSelect rows. Example with start 1, select 2, skip 1: rows 0 and
	''' 1 are selected, row 2 is skipped, rows 3 and 4 are selected, and so on. With skip 0 every
	''' row from the start onward is selected.
	''' </summary>
	Private Sub SelectionByXFromY(ByVal iStartBy As Integer, ByVal iNumberToSelect As Integer, ByVal iNumberToNotSelect As Integer)
		GridView1.ClearSelection()
		Dim iGrade As Integer = 0
		Dim iNoSelect As Integer = 0
		Dim bSwitch As Boolean = True
		' Suppresses per-row project updates; the project selection is set once at the end.
		bNoSelection = True
		Try
			For Index As Integer = (iStartBy - 1) To GridView1.RowCount - 1
				If bSwitch Then
					GridView1.SelectRow(Index)
				End If
				iGrade += 1
				' The skip counter already rises on the last selected row, so resetting when it
				' exceeds iNumberToNotSelect leaves exactly that many rows unselected.
				If iGrade >= iNumberToSelect Then
					bSwitch = False
					iNoSelect += 1
					If iNoSelect > iNumberToNotSelect Then
						iGrade = 0
						iNoSelect = 0
						bSwitch = True
					End If
				End If
			Next
		Catch
			ShowMsgBox("Unknow Selection Values", MsgBoxStyle.Critical, Nothing)
		End Try
		bNoSelection = False
		UpdateProjectSelection_from_GridSelection()
	End Sub


#Region "Update Views"

	''' <summary>
	''' Builds one row per project fixture. For aggregate fixtures it also adds every descendant
	''' that is a fixture with a PatchedMode, so patched sub-fixtures get their own rows directly
	''' after their parent.
	''' </summary>
	Private Sub FillDataGrid()
		Dim listTable As New List(Of TFixtureManagerTableItem)
		For Each _Fixture In Core.Session.Project.AllFixtures
			Dim newFixtureItem As New TFixtureManagerTableItem(_Fixture)
			listTable.Add(newFixtureItem)
			If _Fixture.IsAggregat Then
				Dim listOfGearChilds As New List(Of Objects.TNullObject)
				_Fixture.GetAllChildsRecursive(listOfGearChilds, False)
				For Each nullObject As Objects.TNullObject In listOfGearChilds
					If TypeOf nullObject Is Objects.TFixture AndAlso CType(nullObject, Objects.TFixture).PatchedMode IsNot Nothing Then
						Dim newFixtureItemChild As New TFixtureManagerTableItem(CType(nullObject, Objects.TFixture))
						listTable.Add(newFixtureItemChild)
					End If
				Next
			End If
		Next
		bNoSelection = True
		' The old binding is cleared before the new list is bound. The flag keeps the resulting
		' selection events from deselecting fixtures in the project.
		DataGrid.DataSource = Nothing
		DataGrid.DataSource = listTable
		bNoSelection = False
	End Sub

	''' <summary>
	''' Same row building as FillDataGrid, but starting only from the fixtures currently selected in
	''' the project.
	''' </summary>
	Private Sub FillDataGrid_UpdateSelection()
		Dim listTable As New List(Of TFixtureManagerTableItem)
		For Each _Fixture In Core.Session.Project.SelectionManager.SelectedFixtures.Values
			Dim newFixtureItem As New TFixtureManagerTableItem(_Fixture)
			listTable.Add(newFixtureItem)
			If _Fixture.IsAggregat Then
				Dim listOfGearChilds As New List(Of Objects.TNullObject)
				_Fixture.GetAllChildsRecursive(listOfGearChilds, False)
				For Each nullObject As Objects.TNullObject In listOfGearChilds
					If TypeOf nullObject Is Objects.TFixture AndAlso CType(nullObject, Objects.TFixture).PatchedMode IsNot Nothing Then
						Dim newFixtureItemChild As New TFixtureManagerTableItem(CType(nullObject, Objects.TFixture))
						listTable.Add(newFixtureItemChild)
					End If
				Next
			End If
		Next
		bNoSelection = True
		DataGrid.DataSource = Nothing
		DataGrid.DataSource = listTable
		bNoSelection = False
	End Sub

	''' <summary>
	''' Refreshes the grid and hides detail columns by their field names, so these names must match
	''' the properties of TFixtureManagerTableItem.
	''' </summary>
	Private Sub UpdateViews()
		DataGrid.RefreshDataSource()
		GridView1.ViewCaption = "Fixtures in Project : " + Core.Session.Project.Name
		GridView1.Columns("UsedInProject").Visible = False
		GridView1.Columns("ShortName").Visible = False
		GridView1.Columns("Description").Visible = False
		GridView1.Columns("Grid_Circuit").Visible = False
		GridView1.Columns("Weight").Visible = False
		GridView1.Columns("SerialNumber").Visible = False
		GridView1.Columns("ChannelCount").Visible = False
		GridView1.Columns("xPos").Visible = False
		GridView1.Columns("yPos").Visible = False
		GridView1.Columns("zPos").Visible = False
		GridView1.Columns("xPosMeter").Visible = False
		GridView1.Columns("yPosMeter").Visible = False
		GridView1.Columns("zPosMeter").Visible = False
		GridView1.Columns("xRot").Visible = False
		GridView1.Columns("yRot").Visible = False
		GridView1.Columns("zRot").Visible = False
	End Sub

#End Region


	Private Sub OnGridViewSelectionChanged(ByVal sender As System.Object, ByVal e As DevExpress.Data.SelectionChangedEventArgs) Handles GridView1.SelectionChanged
		If bNoSelection = False Then
			UpdateProjectSelection_from_GridSelection()
		End If
	End Sub

	''' <summary>
	''' A row click always pushes the grid selection to the project, regardless of bNoSelection.
	''' </summary>
	Private Sub OnRowClicked(ByVal sender As Object, ByVal e As RowClickEventArgs) Handles GridView1.RowClick
		UpdateProjectSelection_from_GridSelection()
	End Sub

	''' <summary>
	''' The project selection is cleared first, so afterwards it contains exactly the fixtures of
	''' the selected grid rows. An empty grid selection leaves nothing selected.
	''' </summary>
	Private Sub UpdateProjectSelection_from_GridSelection()
		Core.GUIActionControl.DeselectAllFixtures()
		Dim listSelectedFixtures As New List(Of Objects.TFixture)
		For Each rowIndex As Integer In GridView1.GetSelectedRows
			Dim tableItem As TFixtureManagerTableItem = CType(GridView1.GetRow(rowIndex), TFixtureManagerTableItem)
			listSelectedFixtures.Add(tableItem.GetFixture())
		Next
		Core.GUIActionControl.SelectFixture(listSelectedFixtures, True)
	End Sub

	Private Sub OnLoadLayoutClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadLayoutToolStripMenuItem.Click
		Dim loadDialog As New OpenFileDialog
		loadDialog.Filter = "Fixture Table Template *.tpl|*.tpl"
		If loadDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
			Dim fileT As New FileInfo(loadDialog.FileName)
			If fileT.Exists Then
				' The grid is initialized before the layout is restored so the main view exists to
				' receive it.
				Me.DataGrid.ForceInitialize()
				Me.DataGrid.MainView.RestoreLayoutFromXml(fileT.FullName, DevExpress.Utils.OptionsLayoutBase.FullLayout)
				Me.DataGrid.RefreshDataSource()
			End If
			' Multi-select is turned on again after any load, because the numbering tools and the
			' custom selection act on several selected rows.
			GridView1.OptionsSelection.MultiSelect = True
		End If
	End Sub

	Private Sub OnSaveLayoutClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveLayoutToolStripMenuItem.Click
		Dim saveDialog As New SaveFileDialog
		saveDialog.Filter = "Fixture Table Template *.tpl|*.tpl"
		If saveDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
			Dim fileT As New FileInfo(saveDialog.FileName)
			' An existing template is deleted first, so the saved layout replaces it completely.
			If fileT.Exists Then
				fileT.Delete()
			End If
			Me.GridView1.SaveLayoutToXml(fileT.FullName, DevExpress.Utils.OptionsLayoutBase.FullLayout)
		End If
	End Sub

	Private Sub OnExportTableClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportTableToolStripMenuItem.Click
		Dim saveDialog As New SaveFileDialog
		saveDialog.Filter = "Comma Separated Values *.csv|*.csv|Textfile *.txt|*.txt|Adobe *.pdf|*.pdf|Microsoft Word *.docx|*.docx"
		If saveDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
			GridView1.OptionsPrint.PrintHeader = True
			Try
				' FilterIndex is 1-based and follows the order of the filter entries: 1 CSV, 2
				' text, 3 PDF, 4 Word.
				Dim iFormat As Integer = saveDialog.FilterIndex
				Select Case iFormat
					Case 1
						Dim exportDialog As New dlgExportFormat_CSV
						' Cancelling the CSV options dialog aborts the export without writing a
						' file.
						If exportDialog.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub

						Dim options As New DevExpress.XtraPrinting.CsvExportOptionsEx()
						' The second radio button forces the en-US culture for number formatting.
						' Otherwise the options keep their default culture.
						If exportDialog.RadioButton2.Checked = True Then
							options.DocumentCulture = New Globalization.CultureInfo("en-US")
						End If

						options.Separator = exportDialog.TextBox1.Text
						options.TextExportMode = TextExportMode.Text

						GridView1.ExportToCsv(saveDialog.FileName, options)
					Case 2
						GridView1.ExportToText(saveDialog.FileName)
					Case 3
						Me.GridView1.ExportToPdf(saveDialog.FileName)
					Case 4
						Me.GridView1.ExportToDocx(saveDialog.FileName)
				End Select
			Catch ex As Exception
				ShowMsgBox(ex.Message, MsgBoxStyle.Critical, Nothing)
			End Try
		End If
	End Sub

	''' <summary>
	''' When a typed fixture ID is already used by another fixture, the fixture gets the next free
	''' ID from the typed value instead. Any change to ID, DMX address or DMX line then recomputes
	''' the multi-patch and notifies other views.
	''' </summary>
	Private Sub OnCellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView1.CellValueChanged
		If e.Column.Name = "colFixtureID" Then
			Dim newFixtureID As Integer = CInt(e.Value)
			Dim fixtureItem As TFixtureManagerTableItem = CType(GridView1.GetRow(e.RowHandle), TFixtureManagerTableItem)
			If Not Core.Session.Project.FixturePatchManager.FixtureID_IsFree(newFixtureID, fixtureItem.GetFixture) Then
				newFixtureID = Core.Session.Project.FixturePatchManager.GetNextFreeFixtureID(newFixtureID, Nothing)
				fixtureItem.GetFixture.FixtureID = newFixtureID
			End If
		End If
		If e.Column.Name = "colDMXAddress" Or e.Column.Name = "colDMXLine" Or e.Column.Name = "colFixtureID" Then
			Core.Session.Project.FixturePatchManager.UpdateCurrentMultiPatch()
			GridView1.RefreshData()
			TEvent.Raise_DoPatchWasChanged(Me)
		End If
	End Sub

	Private Sub AutoIncrement_FixtureID()
		' The suggested first ID is the next free ID after the project's last fixture ID. Input
		' must be numeric and not negative, or nothing changes.
		Dim firstFixtureIDText As String = InputBox(string_InsertFirstFixtureID, "", CStr(Core.Session.Project.FixturePatchManager.GetNextFreeFixtureID(Core.Session.Project.FixturePatchManager.GetLastFixtureID(), Nothing)), False)
		If IsNumeric(firstFixtureIDText) AndAlso Val(firstFixtureIDText) >= 0 Then
			Dim selectedRows() As Integer = Me.GridView1.GetSelectedRows
			For Each RowIndex As Integer In selectedRows
				Dim fixtureTableItem As TFixtureManagerTableItem = CType(Me.GridView1.GetRow(RowIndex), TFixtureManagerTableItem)
				Dim currentFixture As Objects.TFixture = fixtureTableItem.GetFixture
				If currentFixture IsNot Nothing Then
					' The same start value is passed for every row. Distinct IDs therefore rely on
					' GetNextFreeFixtureID returning an ID that is not already in use, including
					' those just assigned in this loop. Rows are numbered in the order
					' GetSelectedRows returns them.
					currentFixture.FixtureID = Core.Session.Project.FixturePatchManager.GetNextFreeFixtureID(CInt(Val(firstFixtureIDText)), currentFixture)
				End If
			Next
			GridView1.RefreshData()
			TEvent.Raise_DoPatchWasChanged(Me)
		End If
	End Sub

	''' <summary>
	''' Numbers the selected rows' laser source consecutively through the table item. Example: start
	''' 5 over three rows gives "5", "6", "7". Unlike the other tools, it raises no patch change
	''' event.
	''' </summary>
	Public Sub AutoIncrement_LaserSourceID()
		Dim firstLaserSrcIDText As String = InputBox(string_LaserSourceFirstID, "", "1", False)
		If IsNumeric(firstLaserSrcIDText) AndAlso Val(firstLaserSrcIDText) >= 0 Then
			Dim startLaserSourceID As Integer = Val(firstLaserSrcIDText)
			Dim selectedRows() As Integer = Me.GridView1.GetSelectedRows
			For Each RowIndex As Integer In selectedRows
				Dim fixtureTableItem As TFixtureManagerTableItem = CType(Me.GridView1.GetRow(RowIndex), TFixtureManagerTableItem)
				Dim currentFixture As Objects.TFixture = fixtureTableItem.GetFixture
				If currentFixture IsNot Nothing Then
					fixtureTableItem.LaserSource = CStr(startLaserSourceID)
					startLaserSourceID += 1
				End If
			Next
			GridView1.RefreshData()
		End If
	End Sub

	Private Sub AutoIncrement_DMXAddress()
		' Input is "universe.address". Example: "2.150" splits into universe 2 and address 150.
		' Input that does not split into exactly two parts is ignored without a message.
		Dim newDMXAdress As String = InputBox(string_InsertDMXAddress, "", "1.001", False)
		If newDMXAdress = "" Then Exit Sub
		Dim arry() As String = Split(newDMXAdress, ".")
		If arry.Length = 2 Then
			Dim iErrFound As Integer = 0
			Dim iUniverseInp As Integer = Val(arry(0))
			Dim iAddressInp As Integer = Val(arry(1))
			' Val returns 0 for non-numeric parts, so such input fails these range checks.
			' Universes are accepted from 1 to MaxDMXUniverses - 1 and addresses from 1 to 512.
			If iUniverseInp < 1 Or iUniverseInp > GlobalSettings.setting_Globals.MaxDMXUniverses - 1 Then
				iErrFound = 1
			End If
			If iAddressInp < 1 Or iAddressInp > 512 Then
				iErrFound = 1
			End If
			If iErrFound Then
				ShowMsgBox("Wrong DMX Address", MsgBoxStyle.Exclamation, Nothing)
				Exit Sub
			End If
			Dim listFixtures As New List(Of Objects.TFixture)

			Dim selectedRows() As Integer = Me.GridView1.GetSelectedRows
			For Each RowIndex As Integer In selectedRows
				Dim fixtureTableItem As TFixtureManagerTableItem = CType(Me.GridView1.GetRow(RowIndex), TFixtureManagerTableItem)
				Dim currentFixture As Objects.TFixture = fixtureTableItem.GetFixture
				If currentFixture IsNot Nothing Then
					listFixtures.Add(currentFixture)
				End If
			Next

			If listFixtures.Count > 0 Then
				' The universe typed by the user is 1-based, while TDMXAddress gets it minus one.
				' Example: "1.150" becomes universe 0, address 150. All collected fixtures are
				' patched in one call starting at that address.
				Dim useDMXAddress As New TDMXAddress(iUniverseInp - 1, iAddressInp)
				Core.Session.Project.FixturePatchManager.ResetAskAgain()
				Core.Session.Project.FixturePatchManager.PatchFixtureToAddress(listFixtures, useDMXAddress, -1, False)
			End If
			' The multi-patch is recomputed and the change is broadcast even when no rows were
			' selected.
			Core.Session.Project.FixturePatchManager.UpdateCurrentMultiPatch()
			GridView1.RefreshData()
			TEvent.Raise_DoPatchWasChanged(Me)
		End If
	End Sub

	Private Sub AutoIncrement_SelectionByRow()
		Dim selForm As New frmSelXfromY
		If selForm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
			' The dialog's start, select and skip counts feed SelectionByXFromY directly.
			SelectionByXFromY(CInt(selForm.ilStartBy.Value), CInt(selForm.ilSelectCount.Value), CInt(selForm.ilNotSelectCount.Value))
		End If
	End Sub

	Private Sub AutoIncrement_ByStageArea()
		Cursor.Current = Cursors.WaitCursor
		Core.Session.Project.ChannelInfo.Update()
		Cursor.Current = Cursors.Default
		TEvent.Raise_DoPatchWasChanged(Me)
	End Sub

	Private Sub AutoIncrement_PositionText()
		Dim defaultPosText As String = InputBox(string_InsertPositionOnStageText, "", "", False)
		' An empty input, which is also what a cancelled InputBox returns, compares equal to
		' Nothing and so changes nothing.
		If defaultPosText <> Nothing Then
			Dim iAdd As Integer = InStr(defaultPosText, "#")
			' Up to six digits after the first "#" are read as the start number. Example:
			' "Truss #3" over three rows gives "Truss 3", "Truss 4", "Truss 5".
			Dim iDigits As Integer = 0
			Do While iDigits < 6 AndAlso iAdd + iDigits < defaultPosText.Length AndAlso defaultPosText(iAdd + iDigits) >= "0"c AndAlso defaultPosText(iAdd + iDigits) <= "9"c
				iDigits += 1
			Loop
			' stIncKey is the literal "#" plus the digits read, and it is replaced in each row's
			' text by the running number. Without a "#" (iAdd = 0), every selected fixture gets
			' the text unchanged.
			Dim stKey As Integer = Val(Mid(defaultPosText, iAdd + 1, iDigits))
			Dim stIncKey As String = "#" + Mid(defaultPosText, iAdd + 1, iDigits)
			Dim iKeyNext As Integer = stKey
			Dim selectedRows() As Integer = Me.GridView1.GetSelectedRows
			For Each RowIndex As Integer In selectedRows
				' Each selected row's fixture is written in the order GetSelectedRows returns, and
				' the number rises by one per row.
				Dim currentFixture As Objects.TFixture = CType(Me.GridView1.GetRow(RowIndex), TFixtureManagerTableItem).GetFixture
				Dim stInsertText As String = defaultPosText
				If iAdd > 0 Then
					stInsertText = Replace(defaultPosText, stIncKey, iKeyNext.ToString)
				End If
				currentFixture.UserPosition = stInsertText
				iKeyNext += 1
			Next
			GridView1.RefreshData()
		End If
	End Sub

	Private Sub AutoIncrementFixtureIDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoIncrementFixtureIDToolStripMenuItem.Click
		AutoIncrement_FixtureID()
	End Sub

	Private Sub AutoIncrementDMXAddressToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoIncrementDMXAddressToolStripMenuItem.Click
		AutoIncrement_DMXAddress()
	End Sub

	Private Sub ItteratePositionOnStageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItteratePositionOnStageToolStripMenuItem.Click
		AutoIncrement_PositionText()
	End Sub

	''' <summary>
	''' Restores the full list after the selected-only view.
	''' </summary>
	Private Sub ShowAllFixturesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowAllFixturesToolStripMenuItem.Click
		FillDataGrid()
	End Sub

	Private Sub ShowSelectedFixturesOnlyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowSelectedFixturesOnlyToolStripMenuItem.Click
		FillDataGrid_UpdateSelection()
	End Sub

	Private Sub CustomSelectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomSelectionToolStripMenuItem.Click
		AutoIncrement_SelectionByRow()
	End Sub

	Private Sub AutoIncrementLaserSourceIDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoIncrementLaserSourceIDToolStripMenuItem.Click
		AutoIncrement_LaserSourceID()
	End Sub


End Class
