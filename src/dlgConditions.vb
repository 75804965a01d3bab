''' <summary>
''' Edits the conditions of one feature, shown without blocking: the list of conditions and, for the
''' selected one, its value ranges (from, to). Every change goes straight into the feature's
''' Conditions; the caller copies them to the other selected features when the window closes.
''' </summary>
Public Class dlgConditions

    Private Feature As TBaseFeature
    ''' <summary>
    ''' Set while the range's values are put into the fields, so their change handlers write nothing.
    ''' </summary>
    Private Loading As Boolean

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)
    End Sub

    Public Overloads Sub Show(Owner As IWin32Window, Feature As TBaseFeature)
        Me.Feature = Feature
        Me.Text &= " - " & Feature.Text
        FillConditions()
        Show(Owner)
    End Sub

    ''' <summary>
    ''' The list rows are in Conditions order, and the range rows in Ranges order.
    ''' </summary>
    Private ReadOnly Property SelectedCondition As TCondition
        Get
            If lbConditions.SelectedIndex < 0 Then Return Nothing
            Return Feature.Conditions(lbConditions.SelectedIndex)
        End Get
    End Property

    Private ReadOnly Property SelectedRange As TConditionRange
        Get
            If SelectedCondition Is Nothing OrElse lbRanges.SelectedIndex < 0 Then Return Nothing
            Return SelectedCondition.Ranges(lbRanges.SelectedIndex)
        End Get
    End Property

    Private Shared Function RangeText(Range As TConditionRange) As String
        Return CStr(Range.Minimum) & " - " & CStr(Range.Maximum)
    End Function

    ''' <summary>
    ''' Selects the last condition, so a new one is selected right after it is added.
    ''' </summary>
    Private Sub FillConditions()
        lbConditions.Items.Clear()
        For i As Integer = 1 To Feature.Conditions.Count
            lbConditions.Items.Add("Condition " & CStr(i))
        Next
        If lbConditions.Items.Count > 0 Then lbConditions.SelectedIndex = lbConditions.Items.Count - 1
        FillRanges()
    End Sub

    Private Sub FillRanges()
        lbRanges.Items.Clear()
        If SelectedCondition IsNot Nothing Then
            For Each range As TConditionRange In SelectedCondition.Ranges
                lbRanges.Items.Add(RangeText(range))
            Next
            If lbRanges.Items.Count > 0 Then lbRanges.SelectedIndex = 0
        End If
        ShowRange()
    End Sub

    Private Sub ShowRange()
        Dim range As TConditionRange = SelectedRange
        Loading = True
        If range IsNot Nothing Then
            nudMinimum.Value = CDec(Math.Max(0, Math.Min(65535, range.Minimum)))
            nudMaximum.Value = CDec(Math.Max(0, Math.Min(65535, range.Maximum)))
        End If
        Loading = False
        nudMinimum.Enabled = range IsNot Nothing
        nudMaximum.Enabled = range IsNot Nothing
        btnRemoveRange.Enabled = range IsNot Nothing
        btnAddRange.Enabled = SelectedCondition IsNot Nothing
        btnRemoveCondition.Enabled = SelectedCondition IsNot Nothing
    End Sub

    Private Sub lbConditions_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbConditions.SelectedIndexChanged
        FillRanges()
    End Sub

    Private Sub lbRanges_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbRanges.SelectedIndexChanged
        ShowRange()
    End Sub

    Private Sub btnAddCondition_Click(sender As Object, e As EventArgs) Handles btnAddCondition.Click
        Feature.Conditions.Add(New TCondition)
        FillConditions()
    End Sub

    Private Sub btnRemoveCondition_Click(sender As Object, e As EventArgs) Handles btnRemoveCondition.Click
        If SelectedCondition Is Nothing Then Exit Sub
        Feature.Conditions.RemoveAt(lbConditions.SelectedIndex)
        FillConditions()
    End Sub

    Private Sub btnAddRange_Click(sender As Object, e As EventArgs) Handles btnAddRange.Click
        If SelectedCondition Is Nothing Then Exit Sub
        Dim range As New TConditionRange
        SelectedCondition.Ranges.Add(range)
        lbRanges.Items.Add(RangeText(range))
        lbRanges.SelectedIndex = lbRanges.Items.Count - 1
    End Sub

    Private Sub btnRemoveRange_Click(sender As Object, e As EventArgs) Handles btnRemoveRange.Click
        If SelectedRange Is Nothing Then Exit Sub
        SelectedCondition.Ranges.RemoveAt(lbRanges.SelectedIndex)
        FillRanges()
    End Sub

    Private Sub nudRange_ValueChanged(sender As Object, e As EventArgs) Handles nudMinimum.ValueChanged, nudMaximum.ValueChanged
        Dim range As TConditionRange = SelectedRange
        If Loading OrElse range Is Nothing Then Exit Sub
        range.Minimum = CSng(nudMinimum.Value)
        range.Maximum = CSng(nudMaximum.Value)
        Loading = True
        lbRanges.Items(lbRanges.SelectedIndex) = RangeText(range)
        Loading = False
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
