''' <summary>
''' Draws a wheel of slots as circles on a black disc and lets the user edit it or turn it.
''' UpdateUIData turns the bound slot list and the control size into one unrotated rectangle per
''' slot, kept in _AllRect. Painting and hit testing both read those rectangles, so it has to run
''' again after any change to the slot count or the size. Painting turns the whole wheel by
''' CurrentAngle, and MouseOverSlot with Rotate set maps the pointer back by the same angle. In edit
''' mode the control selects slots, takes dropped image files and offers slot edits from its context
''' menu; otherwise dragging turns the wheel and a click animates the clicked slot to the top. After
''' each edit, MultiSelectionUpdate copies the first list's slots to the other selected lists.
''' </summary>
Public Class ctrWheel

    'V3D Wheel Control


#Region "Properties"

    Private _EditMode As Boolean = True
    ''' <summary>
    ''' The wheel being shown and edited. While a multi-selection is active this is always its first
    ''' list.
    ''' </summary>
    Private _SlotList As V3D.Objects.TWheelSlotList
    Private _MultiSelection As New List(Of V3D.Objects.TWheelSlotList)
    Private _IsMultiSelection As Boolean = False
    ''' <summary>
    ''' One rectangle per slot, at the same index as SlotList.Entries. The rectangles are in
    ''' unrotated control coordinates, and only UpdateUIData fills them.
    ''' </summary>
    Private _AllRect As New List(Of Rectangle)
    ''' <summary>
    ''' -1 means no slot is selected. Mouse-up sets it in edit mode, and the context menu items act
    ''' on it.
    ''' </summary>
    Public SelectedSlotIndex As Integer = -1
    ''' <summary>
    ''' -1 means the pointer is over no slot. It is only updated outside edit mode, and painting
    ''' uses it for the hover ring and the centre number.
    ''' </summary>
    Public MouseOverSlotIndex As Integer = -1

    Public Property EditMode() As Boolean
        Get
            Return _EditMode
        End Get
        Set(ByVal value As Boolean)
            _EditMode = value
        End Set
    End Property

    Public Property SlotList() As V3D.Objects.TWheelSlotList
        Get
            Return _SlotList
        End Get
        Set(ByVal value As V3D.Objects.TWheelSlotList)
            ' With an active multi-selection the passed value is ignored and the first selected
            ' list is bound. That first list is also the source that MultiSelectionUpdate copies
            ' from.
            If IsMultiSelection = True And MultiSelection.Count > 0 Then
                _SlotList = MultiSelection(0)
                UpdateUIData()
            Else
                _SlotList = value
                UpdateUIData()
            End If
            ' Clears a selection that no longer points into the new list, so that paint and the
            ' menu handlers never index past its end.
            If _SlotList Is Nothing OrElse SelectedSlotIndex >= _SlotList.Entries.Count Then SelectedSlotIndex = -1
        End Set
    End Property


    Public Property MultiSelection() As List(Of V3D.Objects.TWheelSlotList)
        Get
            Return _MultiSelection
        End Get
        Set(ByVal value As List(Of V3D.Objects.TWheelSlotList))
            _MultiSelection = value
        End Set
    End Property

    Public Property IsMultiSelection() As Boolean
        Get
            Return _IsMultiSelection
        End Get
        Set(ByVal value As Boolean)
            _IsMultiSelection = value
        End Set
    End Property

    ''' <summary>
    ''' Wheel rotation in degrees. Setting it through the property does not repaint, so callers
    ''' invalidate themselves.
    ''' </summary>
    Private _CurrentAngle As Single = 0

    Public Property CurrentAngle() As Single
        Get
            Return _CurrentAngle
        End Get
        Set(ByVal value As Single)
            _CurrentAngle = value

        End Set
    End Property

#End Region

#Region "Fade to Angle Slot"

    ''' <summary>
    ''' Raised on every animation step and on every drag step that changes the angle.
    ''' </summary>
    Public Event OnChangeAngle(ByVal sender As Object, ByVal e As EventArgs)
    Private WithEvents timer As New Windows.Forms.Timer
    ''' <summary>
    ''' The angle the timer animates _CurrentAngle toward.
    ''' </summary>
    Private TargetAngle As Single = 0


#End Region

#Region "Build Up Methots"

    Sub New()
        MyBase.New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
    End Sub

#End Region

#Region "Fade to Slot Selected"

    'fade slot

    Private Sub FadeToSlot(ByVal Index As Integer)
        timer.Interval = 10
        ' Slot i sits i/count of a full turn clockwise from the top, so this angle brings it to
        ' the top. For example, slot 2 of 8 gives 2/8*360 = 90.
        Dim a = CSng(Index / SlotList.Entries.Count * 360)
        TargetAngle = a
        timer.Enabled = True
    End Sub

    ''' <summary>
    ''' Moves value a fixed share of the way toward target each call. With value 0, target 90 and
    ''' FadeSpeed 0.5, the new value is 0.5*(0-90)+90 = 45, and the next call gives 67.5. It snaps
    ''' to target once it is within Tolerance.
    ''' </summary>
    Private Sub FadeValue(ByRef value As Single, ByVal target As Single, ByVal FadeSpeed As Single, Optional ByVal Tolerance As Single = 0.01F)
        value = FadeSpeed * (value - target) + target
        If Math.Abs(target - value) < Tolerance Then
            value = target
        End If
    End Sub


#End Region

#Region "Update Multislection to all the same"

    Private Sub MultiSelectionUpdate()
        ' Only runs with two or more lists, because the first list is the source and the rest are
        ' the targets.
        If IsMultiSelection And MultiSelection.Count > 1 Then
            Dim source = MultiSelection(0)
            For i = 1 To MultiSelection.Count - 1
                Dim target = MultiSelection(i)
                ' Lists whose slot count differs from the source are left as they are, but their
                ' wheel image is still refreshed below. Each copied slot is a Clone, so the lists
                ' do not share slot objects.
                If target.Entries.Count = source.Entries.Count Then
                    For e = 0 To target.Entries.Count - 1
                        target.Entries(e) = source.Entries(e).Clone
                    Next
                End If
                'do last
                target.MyWheel.UpdateWheelImage()
            Next
        End If
    End Sub

#End Region

#Region "Fade to slot"

    Private Sub timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timer.Tick
        ' Animates until the angle exactly equals TargetAngle, then stops the timer on the next
        ' tick.
        If Not _CurrentAngle = TargetAngle Then
            Dim newvalue = _CurrentAngle
            V3D.Helper.MyHelper.FadeValue(newvalue, TargetAngle, 300, 60, True)
            _CurrentAngle = newvalue 'adjust Value must invalidate
            RaiseEvent OnChangeAngle(Me, New EventArgs)
            Me.Invalidate()
        Else
            timer.Enabled = False
        End If
    End Sub

#End Region

#Region "Update UI"

    Private Sub UpdateUIData()
        ' Clears first so that a missing SlotList leaves no stale rectangles for painting or hit
        ' tests.
        _AllRect.Clear()

        'update ui data
        If Not SlotList Is Nothing Then
            Dim usedRect = GetRes()
            Dim count = SlotList.Entries.Count
            'special case only 1 item, make full image
            If SlotList.Entries.Count = 1 Then
                Dim w = CInt(usedRect.Width / 2)
                Dim singleRect = New Rectangle(CInt(usedRect.Width / 2 - w / 2), usedRect.Top, w, w)
                _AllRect.Add(singleRect)
                Exit Sub
            End If
            Dim cev = CSng(usedRect.Width / 2)
            ' Chooses the distance from the centre to each slot centre so that neighbouring slot
            ' circles touch and each slot touches the rim. That distance is cev/(1+sin(PI/count)).
            ' For example, width 200 with 4 slots gives cev 100 and r = 100/1.7071, about 58.6.
            Dim r = CSng(cev - ((cev * Math.Sin(Math.PI / count)) / (1 + Math.Sin(Math.PI / count))))
            ' Slot diameter is twice the gap between r and the rim. In the example above that is
            ' 2*(100-58.6), about 82.8.
            Dim weg = (cev - r) * 2
            For i = 0 To SlotList.Entries.Count - 1
                Dim anggle = CSng(i / count * 360) 'drehwinkel
                ' Sin for x and minus cos for y put slot 0 straight above the centre, with slots
                ' following clockwise. In the example, slot 0 is centred at (100, 41).
                Dim y = CInt(usedRect.Height / 2 + r * Math.Cos(DegToRad(anggle)) * -1)
                Dim x = CInt(usedRect.Width / 2 + r * Math.Sin(DegToRad(anggle)))
                Dim r2 = New Rectangle(CInt(x - weg / 2), CInt(y - weg / 2), CInt(weg), CInt(weg))
                _AllRect.Add(r2)
            Next
        End If
    End Sub

#End Region

#Region "Add Slot"

    Sub AddSlot()
        If Not SlotList Is Nothing Then
            Dim countcheck As Integer = 0
            Dim Imput As String
            ' Asks again until the text parses as an integer. Zero or a negative number adds no
            ' slots.
            Do
                Imput = Helpers.ShowInputBox(ADD_SLOTS, HOWMANY, "1", False)
                countcheck = 0
            Loop Until Integer.TryParse(Imput, countcheck)
            For i = 0 To countcheck - 1
                SlotList.Entries.Add(New V3D.Objects.TWheelSlot)
            Next
            UpdateUIData()
            MultiSelectionUpdate()
        End If
    End Sub

    <V3D.LocalizedField()>
    Private Const ADD_SLOTS As String = "How many slots you want to add?"
    <V3D.LocalizedField()>
    Private Const HOWMANY As String = "How many"

#End Region

#Region "Remove selected"

    Sub RemoveSelected()
        If Not SlotList Is Nothing Then
            ' Out-of-range or -1 selections remove nothing, but the layout is still rebuilt and
            ' copied to the other lists.
            If SelectedSlotIndex >= 0 And SelectedSlotIndex < SlotList.Entries.Count Then
                SlotList.Entries.RemoveAt(SelectedSlotIndex)
                SelectedSlotIndex = -1
            End If
            UpdateUIData()
            Invalidate()
            MultiSelectionUpdate()
        End If
    End Sub

    Private Function GetRes() As Rectangle
        ' The wheel always uses the largest square that fits, anchored at the display rectangle's
        ' top-left corner.
        Dim rc = Me.DisplayRectangle
        Dim sie = Math.Min(rc.Width, rc.Height)
        Return New Rectangle(rc.X, rc.Y, sie, sie)
    End Function

#End Region

#Region "Helper"

    Shared Function DegToRad(ByVal deg As Single) As Single
        Return CSng(deg / (180 / Math.PI))
    End Function

    Shared Function RadToDeg(ByVal rad As Single) As Single
        Return CSng(rad * (180 / Math.PI))
    End Function

    Function MouseOverSlot(ByVal MouseP As Point, Optional ByVal Rotate As Boolean = False) As Integer
        Dim qp = MouseP
        ' Painting turned the wheel by -CurrentAngle, so the pointer is turned by +CurrentAngle
        ' around the wheel centre. This puts it back into the unrotated space of _AllRect.
        If Rotate Then
            Dim oldr = GetRes()
            Dim MittelPunkt As New Point(CInt(oldr.X + (oldr.Width / 2)), CInt(oldr.Y + (oldr.Height / 2)))
            Dim r = DegToRad(CurrentAngle)
            Dim xx As Single = CSng(Math.Cos(r) * (qp.X - MittelPunkt.X) - Math.Sin(r) * (qp.Y - MittelPunkt.Y) + MittelPunkt.X)
            Dim yy As Single = CSng(Math.Sin(r) * (qp.X - MittelPunkt.X) + Math.Cos(r) * (qp.Y - MittelPunkt.Y) + MittelPunkt.Y)
            qp = New Point(CInt(xx), CInt(yy))
        End If

        ' Returns the first match in index order. The test uses each slot's bounding square, so
        ' corners just outside a slot circle still count as hits.
        For i = 0 To _AllRect.Count - 1
            If PointInRectangle(qp, _AllRect(i)) Then
                Return i
            End If
        Next
        Return -1
    End Function

    Private Function PointInRectangle(ByVal PointTo As Point, ByVal RectFrom As Rectangle) As Boolean
        ' Both edges are included on all four sides, unlike Rectangle.Contains, which excludes
        ' Right and Bottom.
        Return ((PointTo.X >= RectFrom.Left And PointTo.X <= RectFrom.Right) And (PointTo.Y >= RectFrom.Top And PointTo.Y <= RectFrom.Bottom))
    End Function

#End Region

#Region "Drop and Drag"

    ''' <summary>
    ''' The slot under the pointer during an image drag, or -1. DragOver sets it, painting shows it
    ''' in red, and DragDrop and DragLeave clear it.
    ''' </summary>
    Private _MoveImageSlot As Integer = -1
    Private Sub ctrWheel_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        If EditMode Then
            ' The drop only arrives when the last DragOver set Move, and that required a slot
            ' index of 0 or more, so this index points at a slot.
            Dim _SlotIndex = _MoveImageSlot
            Dim MyFile As IO.FileInfo = Nothing
            ' Prefers a single dropped image file from Explorer. Otherwise it falls back to a
            ' FileInfo object carried in the drag data.
            If Not CheckDropDataContainsImageFile(e, MyFile) AndAlso e.Data.GetDataPresent(GetType(IO.FileInfo)) Then
                MyFile = CType(e.Data.GetData(GetType(IO.FileInfo)), IO.FileInfo)
            End If
            If Not MyFile Is Nothing AndAlso MyFile.Exists Then
                SlotList.SetSlotImage(_SlotIndex, MyFile.FullName)
                ' An image replaces any prism setup, so the flag and the facet list are reset
                ' together.
                SlotList.Entries(_SlotIndex).IsPrism = False
                SlotList.Entries(_SlotIndex).PrismFacetPosScale.Clear()
                _MoveImageSlot = -1
                Invalidate()
                MultiSelectionUpdate()
            End If
        End If
    End Sub
    Private Sub ctrWheel_DragLeave(sender As Object, e As System.EventArgs) Handles Me.DragLeave
        _MoveImageSlot = -1
    End Sub
    Private Function CheckDropDataContainsImageFile(ByVal dragEventArgs As DragEventArgs, ByRef DroppedFile As IO.FileInfo) As Boolean
        If dragEventArgs.Data.GetFormats.Contains("FileDrop") Then
            Dim FileNames() As String = DirectCast(dragEventArgs.Data.GetData("FileDrop", True), String())
            ' Accepts exactly one file, and only if it exists with a .jpg, .bmp, .png or .tga
            ' extension in any letter case. Anything else returns False and leaves DroppedFile
            ' unset.
            If FileNames.Length = 1 Then
                Dim Dataok As Boolean = False
                For Each t In FileNames
                    Dim InFi As New IO.FileInfo(t)
                    If InFi.Exists Then
                        If InFi.Extension.ToLower = ".jpg" Then Dataok = True
                        If InFi.Extension.ToLower = ".bmp" Then Dataok = True
                        If InFi.Extension.ToLower = ".png" Then Dataok = True
                        If InFi.Extension.ToLower = ".tga" Then Dataok = True
                        If Dataok Then DroppedFile = InFi
                        Return Dataok
                    End If
                Next
            End If
        End If
        Return False
    End Function
    Public Sub ctrWheel_DragOver(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Me.DragOver
        If Not EditMode Then
            e.Effect = DragDropEffects.None
            Exit Sub
        End If
        Dim MyFile As IO.FileInfo = Nothing
        If Not CheckDropDataContainsImageFile(e, MyFile) AndAlso e.Data.GetDataPresent(GetType(IO.FileInfo)) Then
            MyFile = CType(e.Data.GetData(GetType(IO.FileInfo)), IO.FileInfo)
        End If
        If Not MyFile Is Nothing Then
            ' Starts from no effect and only allows Move over a slot, so a drop outside the slots
            ' never reaches DragDrop.
            e.Effect = DragDropEffects.None
            _MoveImageSlot = -1
            If MyFile.Exists Then
                Dim p As Point
                p = New Point(e.X, e.Y)
                ' Drag coordinates are screen coordinates. The point is converted before hit
                ' testing and is not rotated.
                p = Me.PointToClient(p)
                Dim _SlotIndex = MouseOverSlot(p)
                _MoveImageSlot = _SlotIndex
                Invalidate()
                If _SlotIndex >= 0 Then
                    e.Effect = DragDropEffects.Move
                End If
            End If
        End If
    End Sub

#End Region

#Region "Mouse over Slot"

    'mouse over
    Dim StartAngle As Single = 0
    ''' <summary>
    ''' StartAngle is the wheel angle being built by dragging. StartMDown is the pointer angle at
    ''' the last drag step.
    ''' </summary>
    Dim StartMDown As Single = 0
    ''' <summary>
    ''' The pointer angle at mouse-down. Mouse-up compares against it to tell a click from a drag.
    ''' </summary>
    Dim DirectAngle As Single = 0
    Private Sub ctrWheel_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        StartMDown = GetAngleFromPoint(New Point(e.X, e.Y))
        DirectAngle = StartMDown
        StartAngle = _CurrentAngle
    End Sub


    Private Function NearlyEqual(ByVal value1 As Single, ByVal value2 As Single, ByVal epsilon As Single) As Boolean
        Return Math.Abs(value1 - value2) <= epsilon
    End Function

    ''' <summary>
    ''' Wraps x into [0, m). For example, -30 gives Int(-0.083) = -1, so 330, while 370 gives 10 and
    ''' exactly 360 gives 0. The loops deal with any leftover at the boundaries.
    ''' </summary>
    Private Function MyMod(ByVal x As Double, Optional ByVal m As Double = 360.0) As Double
        Dim r As Double = x
        If r > m Then r = r - (Int(r / m) * m)
        If r < 0 Then r = r - (Int(r / m) * m)
        Do While r < 0
            r = r + m
        Loop
        Do While r >= m
            r = r - m
        Loop
        Return r
    End Function

    Private Sub ctrWheel_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If Not SlotList Is Nothing Then
            If e.Button = Windows.Forms.MouseButtons.Left And Not EditMode Then
                Dim aw = GetAngleFromPoint(New Point(e.X, e.Y))
                ' Pointer angles grow clockwise and the paint turns by -angle, so subtracting the
                ' pointer's movement makes the wheel follow the pointer. A 360 jump when the
                ' pointer crosses the 0 line cancels out after MyMod.
                StartAngle -= (aw - StartMDown)
                StartMDown = aw
                Dim tangle = CSng(MyMod(StartAngle))
                If tangle <> _CurrentAngle Then
                    Dim forceAngleCheck = False
                    For i = 0 To SlotList.Entries.Count - 1
                        Dim anggle = CSng(i / (SlotList.Entries.Count) * 360) 'drehwinkel
                        ' Snaps to a slot angle within 10 degrees, so that slot shows fully
                        ' upright. For example, with 8 slots a raw 50 becomes 45. Adding 90 to
                        ' both sides leaves the difference unchanged. StartAngle keeps the
                        ' unsnapped value, so dragging carries on smoothly past the snap.
                        If NearlyEqual(anggle + 90, tangle + 90, 10) Then
                            'check if nearly equal show full image
                            forceAngleCheck = True
                            CurrentAngle = anggle
                            Exit For
                        End If
                    Next
                    If Not forceAngleCheck Then CurrentAngle = tangle
                    RaiseEvent OnChangeAngle(Me, New EventArgs)
                End If
            End If
            If Not EditMode Then
                ' Outside edit mode the wheel may be turned, so the hit test maps the pointer back
                ' through the rotation.
                MouseOverSlotIndex = MouseOverSlot(New Point(e.X, e.Y), True)
                Invalidate()
            End If
        End If
    End Sub

    Private Sub ctrWheel_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        If Not EditMode Then
            Dim ruch = GetAngleFromPoint(New Point(e.X, e.Y))
            ' Exact float equality holds only when press and release fall on the same point, so
            ' any drag skips the fade.
            If ruch = DirectAngle Then
                If MouseOverSlotIndex >= 0 Then
                    FadeToSlot(MouseOverSlotIndex)
                End If
            End If
        Else
            'check select
            Dim index = MouseOverSlot(New Point(e.X, e.Y))
            If index >= 0 Then
                SelectedSlotIndex = index
            Else
                SelectedSlotIndex = -1
            End If
            Invalidate()
        End If
    End Sub

#End Region

#Region "Rad und Kreis"

    Private Function GetAngleFromPoint(ByVal MouseP As Point) As Single
        Dim Roaw = GetRes()
        ' The offset is taken from the centre of the wheel square.
        Dim Mittelpunkt As New Point(CInt(MouseP.X - (Roaw.Width / 2)), CInt(MouseP.Y - (Roaw.Height / 2)))
        ' Screen y points down, so the angle runs clockwise from the right. A point right of the
        ' centre gives 0 and a point below it gives 90 after conversion.
        Dim Theta As Single = CSng(Math.Atan2(Mittelpunkt.Y, Mittelpunkt.X)) ' Theta in radians
        If (Theta < 0) Then
            Theta = CSng(Theta + (2.0# * Math.PI))
        End If
        Theta = RadToDeg(Theta)
        Return Theta
    End Function

#End Region

#Region "Draw"

    Private MainBrush As New SolidBrush(Color.Black)

    Private Sub ctrWheel_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim g = e.Graphics

        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        'draw mainbox
        Dim draw = GetRes()
        g.FillEllipse(MainBrush, draw)

        Dim errordraw = False
        Dim ErrorText As String = ""
        ' Each of these cases draws a message and returns before any slot loop or _AllRect access.
        If SlotList Is Nothing Then
            errordraw = True
            If IsMultiSelection = True Then
                ErrorText = "Select only equal Wheels"
            Else
                ErrorText = "No Wheel bound."
            End If
        ElseIf SlotList.Entries.Count = 0 Then
            errordraw = True
            If EditMode Then
                ErrorText = "No Slots." & vbCrLf & "Right click to add"
            Else
                ErrorText = "No Slots. Please add slots."
            End If
        End If
        If errordraw Then
            Dim sf = New StringFormat
            sf.Alignment = StringAlignment.Center
            sf.LineAlignment = StringAlignment.Center
            Using errFont As New Font("Segoe UI", 8, FontStyle.Italic)
                g.DrawString(ErrorText, errFont, Brushes.White, draw, sf)
            End Using
            Exit Sub
        End If

        ' The container keeps the rotation to the slot drawing. The index text and the yellow ring
        ' drawn after EndContainer stay unrotated.
        Dim state = g.BeginContainer
        'transform to center
        g.TranslateTransform(CSng(draw.Width / 2), CSng(draw.Height / 2))
        'rotate
        g.RotateTransform(-_CurrentAngle)
        'untranslate
        g.TranslateTransform(CSng(-draw.Width / 2), CSng(-draw.Height / 2))

        For i = 0 To _AllRect.Count - 1
            If SlotList.Entries(i).IsPrism Then
                g.FillEllipse(Brushes.Gray, _AllRect(i))
                Dim sf = New StringFormat
                sf.Alignment = StringAlignment.Center
                sf.LineAlignment = StringAlignment.Center
                Using prFont As New Font("Segoe UI", 14, FontStyle.Bold)
                    ' Prism slots show their facet count, for example "PR-3" for three facets,
                    ' instead of an image.
                    g.DrawString("PR-" & SlotList.Entries(i).PrismFacetPosScale.Count, prFont, Brushes.White, _AllRect(i), sf)
                End Using
            Else
                ' A slot with Tex but no Image draws nothing. A slot without Tex is drawn as a
                ' white circle.
                If Not SlotList.Entries(i).Tex Is Nothing Then
                    If Not SlotList.Entries(i).Tex.Image Is Nothing Then
                        Using img = GetStandartIconImage(SlotList.Entries(i).Tex.Image)
                            If img IsNot Nothing Then g.DrawImage(img, _AllRect(i))
                        End Using
                    End If
                Else
                    g.FillEllipse(Brushes.White, _AllRect(i))
                End If
            End If
            If i = _MoveImageSlot Then
                g.FillEllipse(Brushes.Red, _AllRect(i))
            End If
            If i = SelectedSlotIndex Then
                Using selPen As New Pen(SystemBrushes.Highlight, 2)
                    g.DrawEllipse(selPen, _AllRect(i))
                End Using
            End If
            If i = MouseOverSlotIndex Then
                g.DrawEllipse(SystemPens.Highlight, _AllRect(i))
            End If
        Next
        g.EndContainer(state)

        ' Shows the larger of the two indexes. With selection 2 and no hover it shows 2, and with
        ' selection 1 and hover 3 it shows 3.
        Dim currentSelectedIndex = Math.Max(SelectedSlotIndex, MouseOverSlotIndex)
        If currentSelectedIndex >= 0 Then
            Dim sf = New StringFormat
            sf.Alignment = StringAlignment.Center
            sf.LineAlignment = StringAlignment.Center
            g.DrawString(CStr(currentSelectedIndex), Me.Font, SystemBrushes.Highlight, draw, sf)
        End If

        ' draw rect ganze
        Dim RR = _AllRect(0)
        Using ringPen As New Pen(Color.Yellow, 2)
            g.DrawEllipse(ringPen, RR)
        End Using

    End Sub

    ''' <summary>
    ''' Makes a 64x64 round icon by filling an ellipse with a texture brush built from a thumbnail.
    ''' The caller disposes the result, and any exception gives Nothing after disposing the partly
    ''' built bitmap.
    ''' </summary>
    Private Function GetStandartIconImage(ByVal image As System.Drawing.Image) As Image
        Dim dusto As Bitmap = Nothing
        Try
            Dim targetRectangle As New Rectangle(0, 0, 64, 64) 'blatt size

            dusto = New Bitmap(64, 64)
            Using grp As Graphics = Graphics.FromImage(dusto)

                grp.FillRectangle(Brushes.Transparent, targetRectangle)

                Using scaleImage As System.Drawing.Bitmap = CType(image.GetThumbnailImage(64, 64, Nothing, Nothing), Bitmap)

                    Using newBrush As New TextureBrush(scaleImage, targetRectangle)

                        grp.FillEllipse(newBrush, targetRectangle)
                    End Using
                End Using
            End Using
            Return dusto
        Catch
            If dusto IsNot Nothing Then dusto.Dispose()
            Return Nothing
        End Try
    End Function

#End Region

#Region "ContextMenu"

    Private Sub AddSlotToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddSlotToolStripMenuItem.Click
        AddSlot()
        Invalidate()
    End Sub

    Private Sub RemoveSelectedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveSelectedToolStripMenuItem.Click
        RemoveSelected()
    End Sub

    Private Sub ctrWheel_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        UpdateUIData()
    End Sub

    Private Sub ChangeToPrismToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeToPrismToolStripMenuItem.Click
        ' IsPrism is set before the editor opens, so the slot is already marked as a prism
        ' whatever the dialog does.
        If SelectedSlotIndex >= 0 Then
            Dim slot = SlotList.Entries(SelectedSlotIndex)
            slot.IsPrism = True
            Dim peditor = New frmPrismEditor()
            peditor.ShowDialog(slot)
            Invalidate()
            MultiSelectionUpdate()
        End If
    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' Menu states only change while a slot is selected. With no selection, the items keep
        ' whatever state they had last time.
        If SelectedSlotIndex >= 0 Then
            Dim slot = SlotList.Entries(SelectedSlotIndex)
            EditPrismFacettesToolStripMenuItem.Enabled = slot.IsPrism
            ChangeToPrismToolStripMenuItem.Enabled = Not slot.IsPrism

            ' Outside the fixture builder, structural edits are disabled, but facet editing stays
            ' as set above.
            If Not Globals.TGlobal.IsFixtureBuilder Then
                AddSlotToolStripMenuItem.Enabled = False
                RemoveSelectedToolStripMenuItem.Enabled = False
                ChangeToPrismToolStripMenuItem.Enabled = False
            End If
        End If
    End Sub

    Private Sub EditPrismFacettesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditPrismFacettesToolStripMenuItem.Click
        If SelectedSlotIndex >= 0 Then
            Dim slot = SlotList.Entries(SelectedSlotIndex)
            Dim peditor = New frmPrismEditor()
            peditor.ShowDialog(slot)
            Invalidate()
            MultiSelectionUpdate()
        End If
    End Sub

    Private Sub FillWithColorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FillWithColorToolStripMenuItem.Click
        If SelectedSlotIndex >= 0 Then
            Dim cdialog As New ColorDialog
            If cdialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The colour goes into the selected slot of the bound list. The other selected
                ' lists receive it through MultiSelectionUpdate.
                SlotList.FillSlotWithColor(SelectedSlotIndex, cdialog.Color)
                Invalidate()
                MultiSelectionUpdate()
            End If
        End If
    End Sub
#End Region
End Class
