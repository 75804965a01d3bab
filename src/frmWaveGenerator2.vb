' Lets the user shape a wave effect in a dialog. ShowDialog must be called with the effect, which
' it hands to the WaveEditor control before the dialog opens. Dragging a key point with the left
' button copies its position into the two number boxes as degrees 0..360 and a level 0..255, and
' typing into the boxes writes back into that point. Preset menu items replace all key points and
' set the spline flag, and the flip buttons and spline checkbox change the effect in place. Most
' edits are followed by Compute and Invalidate on the editor.
Imports V3D
Public Class frmWaveGenerator2

    Dim m_project As TProject
    Dim m_EffectToEdit As TFXWave

    Public Sub New()
        InitializeComponent()
        Translator.TranslateForm(Me)
    End Sub

    ''' <summary>
    ''' Shadows the base ShowDialog so the effect is stored and passed to the editor before the form
    ''' is shown. The effect object is changed in place, so edits stay in the caller's object
    ''' whatever the dialog result.
    ''' </summary>
    Public Shadows Function ShowDialog(ByVal owner As Form, _Project As TProject, EffectToEdit As TFXWave) As DialogResult
        m_project = _Project
        m_EffectToEdit = EffectToEdit

        ' Setting Checked here does not write back to the effect, because the spline handler
        ' listens to Click rather than CheckedChanged.
        ckIsSpline.Checked = m_EffectToEdit.IsSpline
        DoInit()
        Return MyBase.ShowDialog(owner)
    End Function

    Private Sub DoInit()
        WaveEditor.SetUserEffect(m_EffectToEdit)
        WaveEditor.Invalidate()
    End Sub

    Private Sub WaveEditor_MouseMove(sender As Object, e As MouseEventArgs) Handles WaveEditor.MouseMove
        If e.Button <> Windows.Forms.MouseButtons.Left Then
            Exit Sub
        End If
        Dim p = WaveEditor.GetCurrentKeyPoint()
        If p Is Nothing Then
            Exit Sub
        End If

        NumericUpDown1.Enabled = True
        NumericUpDown2.Enabled = True

        ' The point's coordinates are fractions 0..1, scaled and clamped to the box ranges; for
        ' example, x 0.25 shows as 90 degrees.
        Dim xW As Integer = WaveEditor.MinMax(360 * p.x, 0, 360)
        Dim yW As Integer = WaveEditor.MinMax(255 * p.y, 0, 255)
        ' A non-null Tag makes both ValueChanged handlers ignore the change, so filling the boxes
        ' from the point does not write back into it. The Tags are cleared right after.
        NumericUpDown1.Tag = "."
        NumericUpDown2.Tag = "."
        NumericUpDown1.Value = xW
        NumericUpDown2.Value = yW
        NumericUpDown1.Tag = Nothing
        NumericUpDown2.Tag = Nothing
    End Sub

    Private Sub WaveEditor_MouseUp(sender As Object, e As MouseEventArgs) Handles WaveEditor.MouseUp
        ' Runs the same update on release so the boxes show the point's final position. MouseUp
        ' reports the released button, so the left-button check still passes.
        WaveEditor_MouseMove(sender, e)
    End Sub


    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged
        If sender.tag IsNot Nothing Then
            Exit Sub
        End If

        Dim p = WaveEditor.GetCurrentKeyPoint()
        If p Is Nothing Then
            Exit Sub
        End If

        ' The first and last key points are pinned at 0 and 360 degrees: the box is reset and the
        ' point's x is left unchanged. Resetting the value raises this handler again, which takes
        ' the same branch.
        If WaveEditor.IsFirst(p) Then
            NumericUpDown1.Value = 0
        ElseIf WaveEditor.IsLast(p) Then
            NumericUpDown1.Value = 360
        Else
            ' Degrees map back to a fraction clamped to 0..1; for example, 90 gives 0.25.
            Dim xW As Single = WaveEditor.MinMax(sender.value / 360.0F, 0, 1)
            p.X = xW

            WaveEditor.Compute()
            WaveEditor.Invalidate()
        End If

    End Sub

    Private Sub NumericUpDown2_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown2.ValueChanged

        If sender.tag IsNot Nothing Then
            Exit Sub
        End If

        Dim p = WaveEditor.GetCurrentKeyPoint()
        If p Is Nothing Then
            Exit Sub
        End If


        ' 0.003921568627 is 1/255 and maps the output value 0..255 onto 0..1, as the box shows a
        ' point. For example, 0 gives 0, 255 gives 1 and 128 gives about 0.502.
        Dim v As Single = 0.003921568627F * sender.Value
        ' The level is clamped to -1..1 before it is stored in the point.
        Dim yW As Single = WaveEditor.MinMax(v, -1, 1)
        p.Y = yW

        WaveEditor.Compute()
        WaveEditor.Invalidate()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub SinusToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SinusToolStripMenuItem.Click
        If m_EffectToEdit Is Nothing Then Exit Sub
        ' Replaces the key points in place with those of a newly created sine preset and turns
        ' spline smoothing on. The checkbox is updated last to match the flag.
        m_EffectToEdit.KeyPointList.Clear()
        m_EffectToEdit.KeyPointList.AddRange(TFXWave.CreateSinus().KeyPointList)
        m_EffectToEdit.IsSpline = True
        WaveEditor.Compute()
        WaveEditor.Invalidate()
        ckIsSpline.Checked = m_EffectToEdit.IsSpline
    End Sub

    Private Sub CosinusToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CosinusToolStripMenuItem.Click
        If m_EffectToEdit Is Nothing Then Exit Sub
        m_EffectToEdit.KeyPointList.Clear()
        m_EffectToEdit.KeyPointList.AddRange(TFXWave.CreateCosin().KeyPointList)
        m_EffectToEdit.IsSpline = True
        WaveEditor.Compute()
        WaveEditor.Invalidate()
        ckIsSpline.Checked = m_EffectToEdit.IsSpline
    End Sub

    Private Sub RectangleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RectangleToolStripMenuItem.Click
        If m_EffectToEdit Is Nothing Then Exit Sub
        m_EffectToEdit.KeyPointList.Clear()
        m_EffectToEdit.KeyPointList.AddRange(TFXWave.CreateRect().KeyPointList)
        ' Rectangle and saw presets use straight segments, so the spline flag is turned off.
        m_EffectToEdit.IsSpline = False
        WaveEditor.Compute()
        WaveEditor.Invalidate()
        ckIsSpline.Checked = m_EffectToEdit.IsSpline
    End Sub

    Private Sub SawUpToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SawUpToolStripMenuItem.Click
        If m_EffectToEdit Is Nothing Then Exit Sub
        m_EffectToEdit.KeyPointList.Clear()
        m_EffectToEdit.KeyPointList.AddRange(TFXWave.CreateSawUp().KeyPointList)
        m_EffectToEdit.IsSpline = False
        WaveEditor.Compute()
        WaveEditor.Invalidate()
        ckIsSpline.Checked = m_EffectToEdit.IsSpline
    End Sub

    Private Sub SawDownToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SawDownToolStripMenuItem.Click
        If m_EffectToEdit Is Nothing Then Exit Sub
        m_EffectToEdit.KeyPointList.Clear()
        m_EffectToEdit.KeyPointList.AddRange(TFXWave.CreateSawDown().KeyPointList)
        m_EffectToEdit.IsSpline = False
        WaveEditor.Compute()
        WaveEditor.Invalidate()
        ckIsSpline.Checked = m_EffectToEdit.IsSpline
    End Sub

    Private Sub SawToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SawToolStripMenuItem.Click
        If m_EffectToEdit Is Nothing Then Exit Sub
        m_EffectToEdit.KeyPointList.Clear()
        m_EffectToEdit.KeyPointList.AddRange(TFXWave.CreateSaw().KeyPointList)
        m_EffectToEdit.IsSpline = False
        WaveEditor.Compute()
        WaveEditor.Invalidate()
        ckIsSpline.Checked = m_EffectToEdit.IsSpline
    End Sub


    Private Sub btnFlipHorizontal_Click(sender As Object, e As EventArgs) Handles btnFlipHorizontal.Click
        If m_EffectToEdit Is Nothing Then Exit Sub
        m_EffectToEdit.InvertHorizontal()
        WaveEditor.Compute()
        WaveEditor.Invalidate()
    End Sub

    Private Sub btnFlipVertical_Click(sender As Object, e As EventArgs) Handles btnFlipVertical.Click
        If m_EffectToEdit Is Nothing Then Exit Sub
        m_EffectToEdit.InvertVertical()
        WaveEditor.Compute()
        WaveEditor.Invalidate()
    End Sub

    Private Sub ckIsSpline_Click(sender As Object, e As EventArgs) Handles ckIsSpline.Click
        If m_EffectToEdit Is Nothing Then Exit Sub
        ' Checked already holds the new state when Click fires, because the checkbox toggles
        ' itself before raising the event.
        m_EffectToEdit.IsSpline = ckIsSpline.Checked
        WaveEditor.Compute()
        WaveEditor.Invalidate()
    End Sub

End Class
