' Lists every fixture of the current project in a grid, keeps the grid's column layout per report
' template, and exports the grid to a file. Show fills the grid and first reduces it to the
' manufacturer, name and ID columns. It then restores any saved layout, so a saved layout
' overrides those defaults. Closing writes the layout back to the template's file. The column
' context menu stores the clicked column in a field that the rename handler reads later.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Columns
Imports System.ComponentModel

Public Class frmExportFixtureInformations

    Private m_template As V3D.TReport_FixtureList



    Public Overloads Sub Show(Owner As Form, Template As V3D.TReport_FixtureList)
        m_template = Template


        ' PrepareTable must run before LoadSettings, or its three default visible columns would
        ' overwrite the restored column visibility.
        PrepareTable()
        LoadSettings(Template.GetTemplateFilename)

        Me.GridView1.ViewCaption = Template.Name

        MyBase.Show(Owner)
    End Sub


    Private Sub frmExportFixtureInformations_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        SaveSettings(m_template.GetTemplateFilename)
    End Sub

    Private Sub CloseDialogToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CloseDialogToolStripMenuItem.Click
        Me.Close()
    End Sub


    Private Sub PrepareTable()
        Dim list As New List(Of V3D.TFixtureManagerTableItem)

        For Each fixture As V3D.Objects.TFixture In Core.Session.Project.AllFixtures
            list.Add(fixture.Report)
        Next

        DataGrid.DataSource = Nothing
        DataGrid.DataSource = list

        For Each col As GridColumn In GridView1.Columns
            col.Visible = False
        Next

        ' These names must match properties of TFixtureManagerTableItem, since the grid's columns
        ' are the ones bound from that list.
        GridView1.Columns.Item("Manufacturer").Visible = True
        GridView1.Columns.Item("FixtureName").Visible = True
        GridView1.Columns.Item("FixtureID").Visible = True

    End Sub

    Private Sub SaveSettings(fileInfo As IO.FileInfo)
        If fileInfo.Exists Then
            fileInfo.Delete()
        End If

        GridView1.SaveLayoutToXml(fileInfo.FullName, DevExpress.Utils.OptionsLayoutBase.FullLayout)
    End Sub

    Private Sub LoadSettings(fileInfo As IO.FileInfo)
        If fileInfo.Exists = True Then
            ' ForceInitialize makes the grid build its view and columns from the bound list before
            ' the saved layout is applied to them.
            DataGrid.ForceInitialize()
            DataGrid.MainView.RestoreLayoutFromXml(fileInfo.FullName, DevExpress.Utils.OptionsLayoutBase.FullLayout)
        End If
    End Sub

    Private Sub ExportToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExportToolStripMenuItem.Click

        Dim d As New SaveFileDialog
        d.Filter = "Comma Separated Values *.csv|*.csv|Textfile *.txt|*.txt|Adobe *.pdf|*.pdf|Microsoft Word *.docx|*.docx"

        If d.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        GridView1.OptionsPrint.PrintHeader = True

        ' FilterIndex is 1-based, so 1 to 4 follow the order of the Filter string: CSV, text, PDF,
        ' then DOCX.
        Select Case d.FilterIndex
            Case 1
                Dim FileType_CSV As New DevExpress.XtraPrinting.CsvExportOptions
                GridView1.ExportToCsv(d.FileName, FileType_CSV)
            Case 2
                GridView1.ExportToText(d.FileName)
            Case 3
                GridView1.ExportToPdf(d.FileName)
            Case 4
                GridView1.ExportToDocx(d.FileName)
            Case Else
                Exit Sub
        End Select
    End Sub


    Private Sub GridView1_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles GridView1.PopupMenuShowing
        Dim columnMenu As GridViewColumnMenu = TryCast(e.Menu, GridViewColumnMenu)
        If columnMenu IsNot Nothing AndAlso columnMenu.Column IsNot Nothing Then
            ' The added menu item's handler receives no column, so the clicked column is kept here
            ' until EventOption runs.
            CurrentColumnColumn = columnMenu.Column
            Dim item = New DXMenuItem("Rename Column", New EventHandler(AddressOf EventOption))
            columnMenu.Items.Add(item)
        End If
    End Sub
    Dim CurrentColumnColumn As GridColumn

    Private Sub EventOption(sender As Object, e As EventArgs)
        Dim caption As String = CurrentColumnColumn.Caption
        caption = ShowInputBox("Insert new Caption", "", caption, False)
        ' An empty answer leaves the existing caption in place rather than blanking the header.
        If caption <> "" Then
            CurrentColumnColumn.Caption = caption
        End If
    End Sub

End Class
