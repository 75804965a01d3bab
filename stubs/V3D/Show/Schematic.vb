' Plain stand-in for the engine's schematic view: pages of fixture and text objects placed in
' centimetres, with a view origin and zoom. It holds the objects, their positions and selection,
' converts between pixels and page units for real, lays objects out (3D position, line, matrix)
' for real and paints the objects as plain boxes.
Imports System.Drawing

Namespace V3D

    ''' <summary>An object on a schematic page, placed by its centre in centimetres.</summary>
    Partial Public Class TSchematic_BaseObject
        Public Property x As Single
        Public Property y As Single
        Public Property Width As Single = 50
        Public Property Height As Single = 50
        Public Property Selected As Boolean

        Public ReadOnly Property Bounds As RectangleF
            Get
                Return New RectangleF(x - Width / 2, y - Height / 2, Width, Height)
            End Get
        End Property

        Public Overridable ReadOnly Property Caption As String
            Get
                Return ""
            End Get
        End Property

        Public Function Clone() As TSchematic_BaseObject
            Return CType(MemberwiseClone(), TSchematic_BaseObject)
        End Function
    End Class

    Partial Public Class TSchematic_FixtureObject
        Public Property SubFixture As TSubFixture

        Public Overrides ReadOnly Property Caption As String
            Get
                Return If(SubFixture Is Nothing, "", SubFixture.GetSubFixtureName)
            End Get
        End Property
    End Class

    Partial Public Class TSchematic_TextObject
        Public Sub New(page As TSchematic_Page)
            Me.Page = page
        End Sub

        Public Property Page As TSchematic_Page
        Public Property Text As String = ""
        Public Property Font As Font
        Public Property Color As Color = Color.White

        Public Overrides ReadOnly Property Caption As String
            Get
                Return Text
            End Get
        End Property
    End Class

    ''' <summary>A schematic page: its objects, view origin (centimetres at the top left) and zoom (pixels per centimetre).</summary>
    Partial Public Class TSchematic_Page
        Private _items As New List(Of TSchematic_BaseObject)
        Private _viewPixels As New Size(800, 600)

        Public Property Name As String = "Page"
        Public Property Locked As Boolean
        Public Property ViewLeft As Single = -400
        Public Property ViewTop As Single = -300
        Public Property Zoom As Single = 1
        Public Property SelectionFrame As RectangleF

        Public ReadOnly Property Items As List(Of TSchematic_BaseObject)
            Get
                Return _items
            End Get
        End Property

        Public Function PixelToCenti(pixels As Integer) As Single
            Return pixels / Zoom
        End Function

        Public Function PixelToPosition(p As Point) As PointF
            Return New PointF(PixelToCenti(p.X) + ViewLeft, PixelToCenti(p.Y) + ViewTop)
        End Function

        Private Function PositionToPixel(x As Single, y As Single) As PointF
            Return New PointF((x - ViewLeft) * Zoom, (y - ViewTop) * Zoom)
        End Function

        ''' <summary>The size of the last painted view, in centimetres.</summary>
        Public Function GetViewSize() As SizeF
            Return New SizeF(PixelToCenti(_viewPixels.Width), PixelToCenti(_viewPixels.Height))
        End Function

        ''' <summary>Zooms in or out by wheel steps, keeping the page point under the mouse in place.</summary>
        Public Sub ZoomToMousePosition(mouse As Point, delta As Integer, view As Rectangle)
            Dim before As PointF = PixelToPosition(mouse)
            Zoom = Math.Max(0.05F, Math.Min(50.0F, Zoom * CSng(If(delta > 0, 1.2, 1 / 1.2))))
            ViewLeft = before.X - PixelToCenti(mouse.X)
            ViewTop = before.Y - PixelToCenti(mouse.Y)
        End Sub

        Public Function GetSelectedObjects() As List(Of TSchematic_BaseObject)
            Return _items.FindAll(Function(o) o.Selected)
        End Function

        Public Sub DeselectAll()
            For Each o As TSchematic_BaseObject In _items
                o.Selected = False
            Next
        End Sub

        Public Function GetObjectAtPoint(p As PointF) As List(Of TSchematic_BaseObject)
            Dim res As New List(Of TSchematic_BaseObject)
            For i As Integer = _items.Count - 1 To 0 Step -1
                If _items(i).Bounds.Contains(p) Then
                    res.Add(_items(i))
                    Exit For
                End If
            Next
            Return res
        End Function

        Public Function GetObjectsFromRect(r As RectangleF) As List(Of TSchematic_BaseObject)
            Return _items.FindAll(Function(o) r.IntersectsWith(o.Bounds))
        End Function

        Public Sub MoveSelectedObjects(delta As PointF)
            For Each o As TSchematic_BaseObject In GetSelectedObjects()
                o.x += delta.X
                o.y += delta.Y
            Next
        End Sub

        Public Sub ResetSelectionFrame()
            SelectionFrame = RectangleF.Empty
        End Sub

        ''' <summary>Spans the selection frame between two page points; True when it is more than a click.</summary>
        Public Function UpdateSelectionRectangle(a As PointF, b As PointF) As Boolean
            SelectionFrame = RectangleF.FromLTRB(Math.Min(a.X, b.X), Math.Min(a.Y, b.Y), Math.Max(a.X, b.X), Math.Max(a.Y, b.Y))
            Return SelectionFrame.Width > 3 OrElse SelectionFrame.Height > 3
        End Function

        Public Sub SelectObjects(objects As List(Of TSchematic_BaseObject), selected As Boolean, newSelection As Object)
            If objects Is Nothing Then Return
            For Each o As TSchematic_BaseObject In objects
                o.Selected = selected
            Next
        End Sub

        ''' <summary>A copy of the page with copies of its objects.</summary>
        Public Function Clone(deep As Boolean) As TSchematic_Page
            Dim c As TSchematic_Page = CType(MemberwiseClone(), TSchematic_Page)
            c._items = New List(Of TSchematic_BaseObject)
            For Each o As TSchematic_BaseObject In _items
                c._items.Add(If(deep, o.Clone, o))
            Next
            Return c
        End Function

        ''' <summary>Draws the objects as boxes with their captions, and the selection frame.</summary>
        Public Sub Paint(g As Graphics, view As Rectangle, marked As Boolean)
            _viewPixels = view.Size
            g.Clear(Color.FromArgb(30, 30, 30))
            For Each o As TSchematic_BaseObject In _items
                Dim p As PointF = PositionToPixel(o.Bounds.Left, o.Bounds.Top)
                Dim r As New RectangleF(p.X, p.Y, o.Width * Zoom, o.Height * Zoom)
                Using b As New SolidBrush(If(o.Selected, Color.FromArgb(70, 110, 160), Color.FromArgb(60, 60, 60)))
                    g.FillRectangle(b, r)
                End Using
                g.DrawRectangle(Pens.Gray, r.X, r.Y, r.Width, r.Height)
                If o.Caption <> "" Then g.DrawString(o.Caption, SystemFonts.DefaultFont, Brushes.White, r.X + 2, r.Y + 2)
            Next
            If Not SelectionFrame.IsEmpty Then
                Dim p As PointF = PositionToPixel(SelectionFrame.Left, SelectionFrame.Top)
                Using b As New SolidBrush(Color.FromArgb(60, SystemColors.Highlight))
                    g.FillRectangle(b, p.X, p.Y, SelectionFrame.Width * Zoom, SelectionFrame.Height * Zoom)
                End Using
            End If
        End Sub
    End Class

    ''' <summary>The project's schematic pages and the layouts that place fixture objects on a page.</summary>
    Public Class TSchematicView
        Public ReadOnly Property Pages As New List(Of TSchematic_Page)

        ''' <summary>Deselects the objects of every page.</summary>
        Public Sub DeSelectAll()
            For Each p As TSchematic_Page In Pages
                p.DeselectAll()
            Next
        End Sub

        ''' <summary>Takes the objects of the fixtures' sub fixtures off every page, recorded for undo.</summary>
        Public Sub RemoveFixtures(fixtures As List(Of Objects.TFixture))
            For Each p As TSchematic_Page In Pages
                Dim gone = p.Items.Where(Function(o) TypeOf o Is TSchematic_FixtureObject AndAlso
                    DirectCast(o, TSchematic_FixtureObject).SubFixture IsNot Nothing AndAlso
                    fixtures.Contains(DirectCast(o, TSchematic_FixtureObject).SubFixture.ParentFixture)).ToList()
                Global.Rentelin.Shared.UndoRedo.UndoManager.DeleteObjectList(p.Items, gone)
                p.Items.RemoveAll(Function(o) gone.Contains(o))
            Next
        End Sub

        ''' <summary>One selected fixture object per sub fixture, added to the page.</summary>
        Public Function CreateAndAddSchematicFixtures(page As TSchematic_Page, subFixtures As List(Of TSubFixture)) As List(Of TSchematic_BaseObject)
            Dim res As New List(Of TSchematic_BaseObject)
            For Each sf As TSubFixture In subFixtures
                Dim o As New TSchematic_FixtureObject With {.SubFixture = sf, .Selected = True}
                page.Items.Add(o)
                res.Add(o)
            Next
            Return res
        End Function

        ''' <summary>Places each fixture object where its fixture is in the world (1 cm to 1 cm),
        ''' seen from the side the orientation names: Stage from the top, Front from the front,
        ''' Hanging from the left, Motionscan from the bottom, Floor from the back, Ground from the
        ''' right. World X is right, Y up, Z towards the back.</summary>
        Public Sub Arrange_In3DPosition(page As TSchematic_Page, items As List(Of TSchematic_BaseObject), orientation As Defines.LayoutViewOrientation)
            For Each o As TSchematic_BaseObject In items
                Dim f As TSchematic_FixtureObject = TryCast(o, TSchematic_FixtureObject)
                If f Is Nothing OrElse f.SubFixture Is Nothing OrElse f.SubFixture.ParentFixture Is Nothing Then Continue For
                Dim p As SlimDX.Vector3 = f.SubFixture.ParentFixture.GetWorldSpacePosition
                Select Case orientation
                    Case Defines.LayoutViewOrientation.Front, Defines.LayoutViewOrientation.vieworientation_Front
                        f.x = p.X : f.y = -p.Y
                    Case Defines.LayoutViewOrientation.Hanging, Defines.LayoutViewOrientation.vieworientation_Side
                        f.x = -p.Z : f.y = -p.Y
                    Case Defines.LayoutViewOrientation.Motionscan
                        f.x = p.X : f.y = p.Z
                    Case Defines.LayoutViewOrientation.Floor
                        f.x = -p.X : f.y = -p.Y
                    Case Defines.LayoutViewOrientation.Ground
                        f.x = p.Z : f.y = -p.Y
                    Case Else
                        f.x = p.X : f.y = -p.Z
                End Select
            Next
        End Sub

        ''' <summary>Puts the objects in a row from start, distance apart, to the right (or down
        ''' when vertical); inverted runs the row to the left (or up).</summary>
        Public Sub Arrange_InLine(page As TSchematic_Page, items As List(Of TSchematic_BaseObject), vertical As Boolean, distance As Single, start As PointF, inverted As Boolean)
            Dim dirn As Single = If(inverted, -distance, distance)
            For i As Integer = 0 To items.Count - 1
                items(i).x = start.X + If(vertical, 0, i * dirn)
                items(i).y = start.Y + If(vertical, i * dirn, 0)
            Next
        End Sub

        ''' <summary>Puts the objects in a grid from start, distance apart, perLine in each row
        ''' (or in each column when vertical); invertX and invertY run it left and up.</summary>
        Public Sub Arrange_InMatrix(page As TSchematic_Page, items As List(Of TSchematic_BaseObject), vertical As Boolean, distance As Single, start As PointF, perLine As Integer, invertX As Boolean, invertY As Boolean)
            perLine = Math.Max(1, perLine)
            Dim dx As Single = If(invertX, -distance, distance)
            Dim dy As Single = If(invertY, -distance, distance)
            For i As Integer = 0 To items.Count - 1
                Dim inLine As Integer = i Mod perLine
                Dim lineNo As Integer = i \ perLine
                items(i).x = start.X + dx * If(vertical, lineNo, inLine)
                items(i).y = start.Y + dy * If(vertical, inLine, lineNo)
            Next
        End Sub

        ''' <summary>Sizes the object of each fixture's first sub fixture so it frames the objects
        ''' of that fixture's other sub fixtures among the items.</summary>
        Public Sub ComputeSub0Dimensions(items As List(Of TSchematic_BaseObject))
            Dim byFixture = items.OfType(Of TSchematic_FixtureObject)().Where(Function(o) o.SubFixture IsNot Nothing AndAlso o.SubFixture.ParentFixture IsNot Nothing).GroupBy(Function(o) o.SubFixture.ParentFixture)
            For Each g In byFixture
                Dim list = g.OrderBy(Function(o) o.SubFixture.SubFixID).ToList()
                If list.Count < 2 Then Continue For
                Dim r As RectangleF = list(1).Bounds
                For i As Integer = 2 To list.Count - 1
                    r = RectangleF.Union(r, list(i).Bounds)
                Next
                r.Inflate(5, 5)
                list(0).x = r.X + r.Width / 2
                list(0).y = r.Y + r.Height / 2
                list(0).Width = r.Width
                list(0).Height = r.Height
            Next
        End Sub
    End Class

End Namespace
