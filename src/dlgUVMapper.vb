' A dialog for editing the texture-coordinate transforms of a set of mappable objects. Objects
' passed to AddObjects are listed and mirrored as mapping elements whose Tag points back to the
' object, so edits in the mapping control are written back on change. The grid button instead
' gives each object one cell of a rows-by-cols grid, updating object and element together by
' index.
Imports SlimDX
Imports V3D

Public Class dlgUVMapper

    ''' <summary>
    ''' After UpdateDialog this order matches MappingControl1.Items, which btnMap_Click relies on
    ''' when it indexes both lists with idx.
    ''' </summary>
    Dim Items As New List(Of IUVMappable)

    Public Sub AddObjects(ByVal Lst As List(Of IUVMappable))
        Items.AddRange(Lst)
        UpdateDialog()
    End Sub

    Private Sub UpdateDialog()
        ListBox1.Items.Clear()
        ListBox1.Items.AddRange(Items.ToArray())

        ' Elements are rebuilt from scratch on every call, so repeated AddObjects keeps both lists
        ' in step.
        MappingControl1.Items.Clear()
        MappingControl1.SelectedItems.Clear()

        For Each it In Items
            Dim mapel As New MappingElement
            mapel.Transform = it.GetUVMatrix()
            mapel.Tag = it

            MappingControl1.Items.Add(mapel)
        Next

        MappingControl1.Invalidate()

    End Sub

    Private Sub MappingControl1_OnChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles MappingControl1.OnChange
        For Each it In MappingControl1.SelectedItems
            ' Only selected elements are written back, through the object stored in Tag by
            ' UpdateDialog.
            CType(it.Tag, IUVMappable).SetUVMatrix(it.Transform)
        Next
    End Sub

    Private Function GenerateMapField(ByVal bounds As BoundingBox, ByVal axis As Defines.TOneAxis) As Vector2()

    End Function

    Private Sub btnAutoMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoMap.Click

        If Items.Count = 0 Then Exit Sub

        ' Starts from the first item's box and merges in the rest, giving one box that encloses
        ' all items.
        Dim box As BoundingBox = Items.First.GetWSBoundingBoxForMapping

        If Items.Count > 1 Then
            For n = 1 To Items.Count - 1
                box = BoundingBox.Merge(box, Items(n).GetWSBoundingBoxForMapping)
            Next
        End If

        For Each it In Items
            Dim itemBox = it.GetWSBoundingBoxForMapping
        Next

    End Sub

    Private Sub btnMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMap.Click
        Dim rows As Integer
        Dim cols As Integer

        If Integer.TryParse(edRows.Text, rows) And Integer.TryParse(edCols.Text, cols) Then
            'everything parsed, let's do sth
            'UV Coordinates
            Dim ustep As Single = 1 / cols
            Dim vstep As Single = 1 / rows

            Dim u As Single = 0
            Dim v As Single = 0

            Dim idx As Integer = 0

            ' Cells are filled row by row. With rows=2 and cols=2 both steps are 0.5, so item 2
            ' gets offset (0, 0.5) and scale (0.5, 0.5).
            For y = 0 To rows - 1
                For x = 0 To cols - 1
                    Dim vvec2 As New Vector2(u, v)
                    Dim scalevec As New Vector2(ustep, vstep)
                    ' Items beyond rows*cols keep their matrices, and cells beyond the item count
                    ' are skipped.
                    If idx < Items.Count Then
                        Dim mat As Matrix = Matrix.Transformation2D(Vector2.Zero, 0, scalevec, Vector2.Zero, 0, vvec2)
                        Items(idx).SetUVMatrix(mat)

                        Me.MappingControl1.Items(idx).Transform = mat
                    End If
                    idx += 1

                    u += ustep
                Next
                v += vstep
                ' u goes back to the left edge at the start of each row.
                u = 0
            Next
        End If

        MappingControl1.Invalidate()
    End Sub
End Class
