' An interactive editor for the prism facets of one wheel slot, where each facet is a Vector4 in
' MySlot.PrismFacetPosScale: X and Y are a position from -1 to 1 across the picture box, Z is the
' diameter as a fraction of the box height, and W is a flip code from 0 to 3. The paint handler
' draws every facet. The mouse handlers hit-test facets into the PrismFacetIDs selection and drag
' it. The remaining handlers resize, arrange, flip, delete, add or regenerate facets through that
' selection and then invalidate for a repaint. The form must be opened through the ShowDialog
' overload, because every handler reads MySlot.
Imports SlimDX
Imports System.Drawing.Drawing2D

Public Class frmPrismEditor

    ''' <summary>
    ''' The slot being edited, assigned only by the ShowDialog overload; the handlers change its
    ''' facet list and properties in place.
    ''' </summary>
    Private MySlot As V3D.Objects.TWheelSlot

    ''' <summary>
    ''' Selected facets, held as positions in PrismFacetPosScale rather than as facet objects. The
    ''' delete, remove-all and add paths clear it after changing the list.
    ''' </summary>
    Private PrismFacetIDs As New List(Of Integer)
    ''' <summary>
    ''' Last mouse position in pixels, so each MouseMove applies only the movement since the
    ''' previous event.
    ''' </summary>
    Private start_X As Integer
    Private start_Y As Integer
    ''' <summary>
    ''' True only from a left press on an already selected facet until the next mouse up.
    ''' </summary>
    Private isDragging As Boolean

    <V3D.LocalizedField>
    Private Const msgRemoveAll As String = "Do you want to remove all facetts?"
    <V3D.LocalizedField>
    Private Const msgRemoveAllTitle As String = "Remove all"
    <V3D.LocalizedField>
    Private Const msgHowMany As String = "How many?"

    ''' <summary>
    ''' Raised while code writes control values, so their change handlers do not write those values
    ''' back into the other selected facets.
    ''' </summary>
    Private blockUpdate As Boolean = False

    <V3D.LocalizedField>
    Private Const msgOverwriteFacettes As String = "You have already added facettes. Do you want to overwrite them?"
    <V3D.LocalizedField>
    Private Const msgOverwriteFacettesTitle As String = "Create default Facettes"

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)
    End Sub

    ''' <summary>
    ''' Loads the first facet's size in pixels (Z times width), the beam factor as a percent, and
    ''' the kaleidoscope flag. With no facets the controls keep their designer values.
    ''' </summary>
    Public Overloads Function ShowDialog(_MySlot As V3D.Objects.TWheelSlot) As DialogResult
        MySlot = _MySlot
        If MySlot.PrismFacetPosScale.Count > 0 Then
            blockUpdate = True
            InputLabel1.Value = MySlot.PrismFacetPosScale(0).Z * PrismEditor.Width
            edBeamAdd.Value = MySlot.BeamFactor * 100
            cbKscope.Checked = MySlot.Kaleidoscope
            blockUpdate = False
        End If
        Return MyBase.ShowDialog()
    End Function

    Private Sub PrismEditor_Paint(sender As Object, e As PaintEventArgs) Handles PrismEditor.Paint
        Dim g = e.Graphics
        Dim rec = PrismEditor.ClientRectangle
        g.FillRectangle(SystemBrushes.ControlDarkDark, rec)

        g.FillEllipse(SystemBrushes.ControlDark, rec)
        Dim myPen As Pen = New Pen(Brushes.DarkGreen)
        myPen.DashStyle = Drawing2D.DashStyle.Dash
        myPen.DashPattern = New Single() {2, 5}
        myPen.DashOffset = 2
        ' The divisions give Doubles, which are rounded to Integer for the Point coordinates.
        g.DrawLine(myPen, New Point(rec.Width / 2, 0), New Point(rec.Width / 2, rec.Height))
        g.DrawLine(myPen, New Point(0, rec.Height / 2), New Point(rec.Width, rec.Height / 2))
        myPen.Dispose()


        For i As Integer = 0 To MySlot.PrismFacetPosScale.Count - 1
            Dim thePosScale = MySlot.PrismFacetPosScale(i)
            ' Maps -1..1 onto 0..width; for example, X = 0.5 in a 200 px box gives 1.5 * 0.5 * 200
            ' = 150.
            Dim x As Integer = (thePosScale.X + 1) * 0.5 * rec.Width
            Dim y As Integer = (thePosScale.Y + 1) * 0.5 * rec.Height

            ' The diameter is scaled by height, so Z = 0.49 in a 200 px tall box draws a 98 px
            ' circle.
            Dim s As Integer = thePosScale.Z * rec.Height

            Dim facetRect As New Rectangle(x - s / 2, y - s / 2, s, s)

            ' The flip code picks the tint. W = 1 gives (255, 0, 50), W = 2 gives (50, 255, 50),
            ' and W = 3 matches neither single flag and gives (50, 0, 50). Any other value uses
            ' the highlight colour; all fills use alpha 100.
            Dim isT As Boolean = thePosScale.W = 1
            Dim isV As Boolean = thePosScale.W = 2
            Dim isTV As Boolean = thePosScale.W = 3
            Dim col As Color = Color.FromArgb(100, Drawing.SystemColors.Highlight)
            If isT Or isV Or isTV Then col = Color.FromArgb(100, If(isT, 255, 50), If(isV, 255, 0), 50)
            Using facetBrush As New SolidBrush(col)
                g.FillEllipse(facetBrush, facetRect)
            End Using


            ' Selected facets get an orange outline.
            If PrismFacetIDs.Contains(i) Then
                g.DrawEllipse(Pens.Orange, facetRect)
            Else
                g.DrawEllipse(SystemPens.Highlight, facetRect)
            End If

        Next

    End Sub


    ''' <summary>
    ''' Uses the same coordinate mapping as painting, with radius Z / 2 times height. The loop keeps
    ''' overwriting ret, so among overlapping facets the highest index wins, which is the one
    ''' painted on top; it returns -1 if no facet is hit.
    ''' </summary>
    Private Function getFacetAtMouse(mousex As Integer, mousey As Integer) As Integer
        Dim ret = -1
        Dim rec = PrismEditor.ClientRectangle

        For i As Integer = 0 To MySlot.PrismFacetPosScale.Count - 1
            Dim thePosScale = MySlot.PrismFacetPosScale(i)
            Dim x As Integer = (thePosScale.X + 1) * 0.5 * rec.Width
            Dim y As Integer = (thePosScale.Y + 1) * 0.5 * rec.Height

            Dim distance As Single = Math.Sqrt((x - mousex) ^ 2 + (y - mousey) ^ 2)

            If distance <= (thePosScale.Z / 2) * rec.Height Then
                ret = i
            End If


        Next

        Return ret

    End Function


    ''' <summary>
    ''' Selection is not made here; a press only starts a drag when it lands on a facet that is
    ''' already selected.
    ''' </summary>
    Private Sub PrismEditor_MouseDown(sender As Object, e As MouseEventArgs) Handles PrismEditor.MouseDown

        start_X = e.X
        start_Y = e.Y

        If e.Button = MouseButtons.Left Then

            Dim selectedIndex = getFacetAtMouse(e.X, e.Y)

            If selectedIndex >= 0 Then
                If PrismFacetIDs.Contains(selectedIndex) Then
                    isDragging = True
                End If
            End If
        End If

    End Sub

    Private Sub PrismEditor_MouseMove(sender As Object, e As MouseEventArgs) Handles PrismEditor.MouseMove

        If e.Button = MouseButtons.Left Then

            If isDragging Then
                ' Converts the pixel delta to facet units, where half the box is one unit; 10 px
                ' in a 200 px wide box shifts by 0.1.
                Dim xshift As Single = (e.X - start_X) / (PrismEditor.Width * 0.5)
                Dim yshift As Single = (e.Y - start_Y) / (PrismEditor.Height * 0.5)

                For Each idx In PrismFacetIDs
                    MySlot.PrismFacetPosScale.Item(idx) += New Vector4(xshift, yshift, 0, 0)
                Next

                start_X = e.X
                start_Y = e.Y

                PrismEditor.Invalidate()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Without Ctrl, a click that was not a drag replaces the selection. Ctrl-click adds to it, and
    ''' clicking a facet that is already selected never removes it.
    ''' </summary>
    Private Sub PrismEditor_MouseUp(sender As Object, e As MouseEventArgs) Handles PrismEditor.MouseUp

        If e.Button = MouseButtons.Left Then
            Dim selectedIndex = getFacetAtMouse(e.X, e.Y)

            If Not My.Computer.Keyboard.CtrlKeyDown AndAlso Not isDragging Then
                PrismFacetIDs.Clear()
            End If

            If selectedIndex >= 0 Then
                If Not PrismFacetIDs.Contains(selectedIndex) Then
                    PrismFacetIDs.Add(selectedIndex)

                    ' The size box and flip checkboxes are set from the newly added facet under
                    ' blockUpdate, so the other selected facets keep their own values.
                    blockUpdate = True
                    InputLabel1.Value = MySlot.PrismFacetPosScale.Item(selectedIndex).Z * PrismEditor.Width
                    Dim ft = MySlot.PrismFacetPosScale.Item(selectedIndex).W

                    ' Decodes W: codes 1 and 3 set FlipX, codes 2 and 3 set FlipV.
                    cbFlipX.Checked = ft = 1 Or ft = 3
                    cbFlipV.Checked = ft = 2 Or ft = 3
                    blockUpdate = False

                End If
            End If
        End If

        PrismEditor.Invalidate()
        isDragging = False

    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If PrismFacetIDs.Count > 0 Then
            ' Removes from the highest index down so earlier removals do not shift the ones still
            ' pending. With {1, 3} selected, ascending order would remove 1 first and then hit
            ' what used to be index 4.
            For Each prismIDToRemove In PrismFacetIDs.OrderByDescending(Function(id) id)
                If prismIDToRemove < MySlot.PrismFacetPosScale.Count Then
                    MySlot.PrismFacetPosScale.RemoveAt(prismIDToRemove)
                End If
            Next
            PrismFacetIDs.Clear()
            PrismEditor.Invalidate()
        End If
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        If V3D.MyMessageBox.Show(msgRemoveAll, msgRemoveAllTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            MySlot.PrismFacetPosScale.Clear()
            PrismFacetIDs.Clear()
            PrismEditor.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Keeps prompting until the input parses as an integer; zero or a negative count adds nothing.
    ''' New facets start at the centre with Z 0.49 and no flip, and become the whole selection so
    ''' they can be dragged out together.
    ''' </summary>
    Private Sub btnAddLED_Click(sender As Object, e As EventArgs) Handles btnAddLED.Click

        Dim count As Integer
        Dim ok As String

        Do

            ok = V3D.MyMessageBox.ShowInputBox(msgHowMany, "", "1", False)

            count = 1

        Loop Until Integer.TryParse(ok, count) = True

        Me.PrismFacetIDs.Clear()
        For i As Integer = 0 To count - 1
            MySlot.PrismFacetPosScale.Add(New Vector4(0, 0, 0.49, 0))
            PrismFacetIDs.Add(MySlot.PrismFacetPosScale.Count - 1)
        Next

        PrismEditor.Invalidate()

    End Sub

    ''' <summary>
    ''' Turns the pixel value back into Z by dividing by the box width. With cbSame checked every
    ''' facet is resized; otherwise only the selected ones are.
    ''' </summary>
    Private Sub InputLabel1_AfterChangeValue(Value As Object) Handles InputLabel1.AfterChangeValue

        If Not blockUpdate Then
            If cbSame.Checked Then
                For i As Integer = 0 To MySlot.PrismFacetPosScale.Count - 1
                    MySlot.PrismFacetPosScale.Item(i) = New Vector4(MySlot.PrismFacetPosScale.Item(i).X,
                                                                    MySlot.PrismFacetPosScale.Item(i).Y,
                                                                    InputLabel1.Value / PrismEditor.Width,
                                                                    MySlot.PrismFacetPosScale.Item(i).W)
                Next
            Else
                For Each prismIDToRemove In PrismFacetIDs
                    MySlot.PrismFacetPosScale.Item(prismIDToRemove) = New Vector4(MySlot.PrismFacetPosScale.Item(prismIDToRemove).X,
                                                                                  MySlot.PrismFacetPosScale.Item(prismIDToRemove).Y,
                                                                                  InputLabel1.Value / PrismEditor.Width,
                                                                                  MySlot.PrismFacetPosScale.Item(prismIDToRemove).W)
                Next
            End If
            PrismEditor.Invalidate()
        End If
    End Sub


    ''' <summary>
    ''' One handler for all generate buttons; the facet count comes from the clicked button's Tag,
    ''' and overlap is entered in percent.
    ''' </summary>
    Private Sub Generate_Click(sender As Object, e As EventArgs) Handles Button7.Click, Button6.Click, Button5.Click, Button4.Click, Button2.Click, Button1.Click, Button3.Click

        If MySlot.PrismFacetPosScale.Count > 0 Then
            If V3D.MyMessageBox.Show(msgOverwriteFacettes, msgOverwriteFacettesTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Return
        End If
        Dim Count As Integer = CInt(CType(sender, Button).Tag)
        Dim overlap As Single = edOverlap.Value / 100

        MySlot.CreateDefaultFacettes(Count, False, overlap)
        PrismFacetIDs.Clear()

        ' Shows the size of the first generated facet without feeding it back through
        ' InputLabel1_AfterChangeValue.
        If MySlot.PrismFacetPosScale.Count > 0 Then
            blockUpdate = True
            InputLabel1.Value = MySlot.PrismFacetPosScale(0).Z * PrismEditor.Width
            blockUpdate = False
        End If

        PrismEditor.Invalidate()
    End Sub

    Private Sub edBeamAdd_AfterChangeValue(Value As Object) Handles edBeamAdd.AfterChangeValue
        If Not blockUpdate Then
            ' The control shows percent; the slot stores a fraction.
            MySlot.BeamFactor = edBeamAdd.Value / 100
        End If
    End Sub

    Private Sub frmPrismEditor_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Spreads the selected facets in selection order along an arc of the given radius, in the same
    ''' units as X and Y. The step is span / count, so 4 facets from 0 to 360 land at 0, 90, 180 and
    ''' 270, and the last one does not repeat the first. Sin drives X and Cos drives Y, so angle 0
    ''' points to +Y, which is painted below the centre.
    ''' </summary>
    Private Sub edStopCircle_AfterChangeValue(Value As Object) Handles edStopCircle.AfterChangeValue, edStartCircle.AfterChangeValue, edRadiusCircle.AfterChangeValue

        Dim radius As Single = edRadiusCircle.Value
        Dim _start As Single = edStartCircle.Value
        Dim _stop As Single = edStopCircle.Value

        Dim step_size As Single = (_stop - _start) / PrismFacetIDs.Count

        Dim new_angle As Single = _start

        For i As Integer = 0 To PrismFacetIDs.Count - 1

            Dim new_X As Single = Math.Sin(V3D.Helper.MyHelper.DegToRad(new_angle)) * radius
            Dim new_Y As Single = Math.Cos(V3D.Helper.MyHelper.DegToRad(new_angle)) * radius

            Dim idx As Integer = PrismFacetIDs(i)
            Dim new_Z As Single = MySlot.PrismFacetPosScale.Item(idx).Z
            Dim new_W As Single = MySlot.PrismFacetPosScale.Item(idx).W

            MySlot.PrismFacetPosScale.Item(idx) = New Vector4(new_X, new_Y, new_Z, new_W)

            new_angle += step_size
        Next
        PrismEditor.Invalidate()
    End Sub

    ''' <summary>
    ''' Lays the selected facets out row by row in selection order, wrapping after cols entries. The
    ''' grid is centred on 0: with 3 columns at pitch 0.4, xCent is 0.4 and X runs -0.4, 0, 0.4.
    ''' </summary>
    Private Sub edMat_ColPitch_AfterChangeValue(Value As Object) Handles edMat_Cols.AfterChangeValue, edMat_ColPitch.AfterChangeValue, edMat_RowPitch.AfterChangeValue, edMat_Rows.AfterChangeValue
        If PrismFacetIDs.Count = 0 Then Return
        Dim cols As Integer = CInt(edMat_Cols.Value)
        Dim rows As Integer = CInt(edMat_Rows.Value)
        Dim colpitch As Single = edMat_ColPitch.Value
        Dim rowpitch As Single = edMat_RowPitch.Value
        Dim xCent = colpitch * (cols - 1) * 0.5F
        Dim yCent = rowpitch * (rows - 1) * 0.5F

        Dim new_X As Single = 0.5 - xCent - 0.5
        Dim new_Y As Single = 0.5 - yCent - 0.5

        Dim colCnt As Integer = 0

        For i As Integer = 0 To PrismFacetIDs.Count - 1

            If colCnt >= cols Then
                new_X = 0.5 - xCent - 0.5
                new_Y += rowpitch
                colCnt = 0
            End If

            Dim idx As Integer = PrismFacetIDs(i)
            Dim new_Z As Single = MySlot.PrismFacetPosScale.Item(idx).Z
            Dim new_W As Single = MySlot.PrismFacetPosScale.Item(idx).W

            MySlot.PrismFacetPosScale.Item(idx) = New Vector4(new_X, new_Y, new_Z, new_W)
            new_X += colpitch
            colCnt += 1
        Next

        PrismEditor.Invalidate()
    End Sub

    ''' <summary>
    ''' Not guarded by blockUpdate, so the assignment in ShowDialog writes the slot's own value
    ''' back.
    ''' </summary>
    Private Sub cbKscope_CheckedChanged(sender As Object, e As EventArgs) Handles cbKscope.CheckedChanged
        MySlot.Kaleidoscope = cbKscope.Checked
    End Sub

    ''' <summary>
    ''' Encodes the two checkboxes into W (none 0, FlipX 1, FlipV 2, both 3) and writes it to every
    ''' selected facet, keeping their position and size.
    ''' </summary>
    Private Sub cbFlipCheckedChanged(sender As Object, e As EventArgs) Handles cbFlipV.CheckedChanged, cbFlipX.CheckedChanged

        If blockUpdate Then Return

        Dim flip As Single = 0

        If cbFlipX.Checked Then flip = 1
        If cbFlipV.Checked Then flip = 2

        If cbFlipX.Checked And cbFlipV.Checked Then flip = 3

        For Each idx In PrismFacetIDs
            Dim p = MySlot.PrismFacetPosScale.Item(idx)
            MySlot.PrismFacetPosScale.Item(idx) = New Vector4(p.X, p.Y, p.Z, flip)
        Next

        PrismEditor.Invalidate()

    End Sub
End Class
