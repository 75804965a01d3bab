''' <summary>
''' Keeps a grid of asset analyzer messages in step with the current session's analyzer, filtered by
''' the error, warning and information check boxes. A two-second timer polls the analyzer. Each
''' refresh removes rows whose message is gone or whose type is unchecked, then appends passing
''' messages not yet shown. Each row's Tag holds its message, and the message hash matches rows to
''' messages.
''' </summary>
Public Class screen_AssetAnalyzerResult
    Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        V3D.Translator.TranslateForm(Me)
        Timer1.Interval = 2000
        Timer1.Start()
    End Sub


    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick


        If Core.Session Is Nothing Then Exit Sub
        Dim x As AssetAnalyzing.TAssetAnalyzer = Nothing
        If TypeOf Core.Session Is Depence_2.TSession_AssetBuilder Then x = DirectCast(Core.Session, Depence_2.TSession_AssetBuilder).AssetAnalyzer
        If x Is Nothing Then Exit Sub
        ' Unchanged analyzers are skipped only on timer ticks; a Nothing sender forces a full
        ' refresh.
        If Not x.IsChanged And (sender IsNot Nothing) Then Exit Sub

        Dim removeList As New List(Of DataGridViewRow)
        Dim keepList As New List(Of Integer)

        For a = 0 To dgv1.RowCount - 1
            Dim removeThis As Boolean = False
            Dim row = dgv1.Rows(a)
            ' The DirectCast expects each row Tag to be an analyzer result, as set when rows are
            ' added below.
            If TypeOf DirectCast(row.Tag, AssetAnalyzing.TBaseAssetAnalyzerResult) Is AssetAnalyzing.TAnalyzer_Error And Not chkError.Checked Then removeThis = True
            If TypeOf DirectCast(row.Tag, AssetAnalyzing.TBaseAssetAnalyzerResult) Is AssetAnalyzing.TAnalyzer_Information And Not chkInfo.Checked Then removeThis = True
            If TypeOf DirectCast(row.Tag, AssetAnalyzing.TBaseAssetAnalyzerResult) Is AssetAnalyzing.TAnalyzer_Warning And Not chkWarning.Checked Then removeThis = True
            Dim hash As Integer = DirectCast(row.Tag, AssetAnalyzing.TBaseAssetAnalyzerResult).GetHash
            ' A row stays only if its hash still resolves to a message and its type is shown; kept
            ' hashes stop the add loop from duplicating it.
            If x.GetMessageByHandle(hash) Is Nothing Or removeThis = True Then
                removeList.Add(row)
            Else
                keepList.Add(hash)
            End If
        Next

        ' Rows are collected first and removed afterwards, because removing inside the indexed
        ' loop would shift the row indices.
        For Each k In removeList
            dgv1.Rows.Remove(k)
        Next

        For Each k In x.GetMessages

            Dim keepName As Boolean = False
            If TypeOf k Is AssetAnalyzing.TAnalyzer_Error And chkError.Checked Then keepName = True
            If TypeOf k Is AssetAnalyzing.TAnalyzer_Information And chkInfo.Checked Then keepName = True
            If TypeOf k Is AssetAnalyzing.TAnalyzer_Warning And chkWarning.Checked Then keepName = True

            ' For example, a new warning with chkWarning checked is appended, while one already in
            ' keepList is skipped.
            If Not keepList.Contains(k.GetHash) And keepName Then
                Dim idx = dgv1.Rows.Add()
                dgv1.Rows(idx).Tag = k
                dgv1.Rows(idx).Cells(0).Value = k.Image
                dgv1.Rows(idx).Cells(1).Value = k.MessageTypeName
                dgv1.Rows(idx).Cells(2).Value = k.ToString
            End If
        Next

    End Sub

    ''' <summary>
    ''' All three check boxes share this handler, and calling the tick with Nothing bypasses the
    ''' IsChanged check.
    ''' </summary>
    Private Sub chkError_CheckStateChanged(sender As Object, e As EventArgs) Handles chkError.CheckedChanged, chkWarning.CheckStateChanged, chkInfo.CheckedChanged
        Timer1_Tick(Nothing, Nothing)
    End Sub
End Class
