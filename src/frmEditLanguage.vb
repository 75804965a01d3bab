' Lets the user view and edit the translation texts for one language in a grid. The combo box
' lists every name of the Languages enum, and choosing one parses it into selectedLanguage and
' refills the grid. Each row stands for one entry of V3D.Translator.dcTranslation, and the row's
' Tag holds that item. Edits in the grid are written back through LearnTranslation, while a flag
' mutes this during refills. The buttons import or export a CSV for the selected language, or
' remove the selected keys from the shared dictionary.
Imports Globals

Public Class frmEditLanguage


  ''' <summary>
  ''' Starts as unknown and is replaced when InitLayout selects the first combo entry.
  ''' </summary>
  Private selectedLanguage As Languages = Languages.unknown
  Public Sub New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    InitLayout()
  End Sub

  Private Sub InitLayout()
    Me.cmbLanguage.Items.Clear()

    For Each item In [Enum].GetNames(GetType(Globals.Languages))
      Me.cmbLanguage.Items.Add(item)
    Next

    ' Changing the index from -1 to 0 raises SelectedIndexChanged, which loads the grid for the
    ' first enum name.
    Me.cmbLanguage.SelectedIndex = 0
  End Sub

  Private Sub cmbLanguage_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbLanguage.SelectedIndexChanged
    ' Index -1 means nothing is selected, and Enum.Parse would fail on a missing item.
    If Me.cmbLanguage.SelectedIndex = -1 Then Exit Sub

    Me.selectedLanguage = [Enum].Parse(GetType(Globals.Languages), Me.cmbLanguage.SelectedItem)
    Me.ShowAllTranslations()
  End Sub

  Private Sub ShowAllTranslations()
    ' Adding rows and setting cells raise CellValueChanged, and this flag keeps those writes from
    ' being learned as user edits.
    Me.suppressCellValueChanged = True
    Me.dgv1.Rows.Clear()

    For Each kv As KeyValuePair(Of String, V3D.TTranslationTextItem) In V3D.Translator.dcTranslation

      Dim ix As Integer = Me.dgv1.Rows.Add()
      Dim row As DataGridViewRow = Me.dgv1.Rows(ix)
      ' The item travels with the row, so the edit and delete handlers can reach it without a
      ' lookup.
      row.Tag = kv.Value
      ShowTranslationRow(row)
    Next

    Me.suppressCellValueChanged = False
  End Sub

  Private Sub ShowTranslationRow(ByVal row As System.Windows.Forms.DataGridViewRow)
    Dim item As V3D.TTranslationTextItem = row.Tag
    row.Cells(0).Value = item.Key
    ' The second column shows the text for the language currently chosen in the combo box.
    row.Cells(1).Value = item.GetTranslation(Me.selectedLanguage)
  End Sub

  ''' <summary>
  ''' True only while ShowAllTranslations rebuilds the grid.
  ''' </summary>
  Private suppressCellValueChanged As Boolean = False
  Private Sub dgv1_CellValueChanged(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellValueChanged
    If Me.suppressCellValueChanged Then Exit Sub
    ' A header cell change has row index -1 and no row to read.
    If e.RowIndex = -1 Then Exit Sub

    Dim row As DataGridViewRow = Me.dgv1.Rows(e.RowIndex)
    Dim item As V3D.TTranslationTextItem = row.Tag
    Dim value As String = row.Cells(e.ColumnIndex).Value
    ' The edited cell value is stored as the item's text for the selected language.
    item.LearnTranslation(Me.selectedLanguage, value)
  End Sub

  Private Sub btnImportCSV_Click(sender As System.Object, e As System.EventArgs) Handles btnImportCSV.Click
    ' The suggested file name is the enum name of the language, for example "unknown.csv" before a
    ' language is chosen.
    Dim sFileName As String = [Enum].GetName(GetType(Globals.Languages), Me.selectedLanguage) & ".csv"
    Dim dlg As New OpenFileDialog
    dlg.Filter = "*.csv|*.csv"
    dlg.FileName = sFileName

    If dlg.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
      Exit Sub
    End If

    Dim fi As New System.IO.FileInfo(dlg.FileName)
    ' The import runs only if the chosen file exists.
    If Not fi.Exists Then Exit Sub

    Cursor.Current = Windows.Forms.Cursors.WaitCursor
    V3D.Translator.ImportFromCSV(fi, Me.selectedLanguage)
    ' The grid is refilled so imported texts appear in the second column.
    Me.ShowAllTranslations()
    Cursor.Current = Windows.Forms.Cursors.Default
  End Sub

  Private Sub btnExportCSV_Click(sender As System.Object, e As System.EventArgs) Handles btnExportCSV.Click
    Dim sFileName As String = [Enum].GetName(GetType(Globals.Languages), Me.selectedLanguage) & ".csv"
    Dim dlg As New SaveFileDialog
    dlg.Filter = "*.csv|*.csv"
    dlg.FileName = sFileName

    If dlg.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
      Exit Sub
    End If

    Dim fi As New System.IO.FileInfo(dlg.FileName)

    Cursor.Current = Windows.Forms.Cursors.WaitCursor
    V3D.Translator.ExportToCSV(fi, Me.selectedLanguage)
    Cursor.Current = Windows.Forms.Cursors.Default
  End Sub

  Private Sub btnDeleteSelectedRows_Click(sender As System.Object, e As System.EventArgs) Handles btnDeleteSelectedRows.Click
    If MsgBox("Delete selected Rows (Key's) from all Langiuages?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = Windows.Forms.DialogResult.Yes Then

      Dim deleteItems As New List(Of DataGridViewRow)
      For Each drow As DataGridViewRow In Me.dgv1.SelectedRows
        Dim item As V3D.TTranslationTextItem = drow.Tag
        ' The key is removed from the shared dictionary, so it disappears for every language, as
        ' the prompt warns.
        V3D.Translator.dcTranslation.Remove(item.Key)
        Me.dgv1.Rows.Remove(drow)
      Next
    End If
  End Sub

  Private Sub btnSuchen_Click(sender As System.Object, e As System.EventArgs) Handles btnSuchen.Click
    MsgBox("geht noch nicht")
  End Sub


End Class
