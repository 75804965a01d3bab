' Lists the fixture object types from "V3D.Objects" in a list box, shows a tooltip for the entry
' under the mouse, and starts a drag carrying the entry's Type. The constructor loads the list
' once; a type qualifies if its instance is a TDepenceObject whose Category is "fixture" in any
' letter case. MouseDown records the press point, and MouseMove starts the drag once the left
' button has moved more than 3 pixels from it. ShowItemName makes the tooltip reappear only when
' the hovered entry changes, and MouseLeave resets it.
Imports WeifenLuo.WinFormsUI.Docking
Imports V3D

Public Class screen_ObjectLibrary

    Private toolTip1 As New ToolTip()
    ''' <summary>
    ''' Press point set in MouseDown and used as the origin of the drag threshold.
    ''' </summary>
    Private MouseDownHere As System.Drawing.Point

    ''' <summary>
    ''' ToString returns the name, so the list box shows each entry by its name.
    ''' </summary>
    Private Class FixtureItem
        Public Item_Name As String
        Public Item_typeName As String
        Public Item_Description As String
        Public Item_Category As String
        Public Item_type As Type

        Public Overrides Function ToString() As String
            Return Item_Name
        End Function
    End Class

    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        Call Translator.TranslateForm(Me)


        Call Me.LoadItemList()
    End Sub

    Private Sub LoadItemList()
        Dim L As List(Of Type) = TBaseFeature.GetAssemblys("V3D.Objects")
        Dim Result As New Generic.List(Of FixtureItem)
        For Each t As Type In L
            ' A type that fails to instantiate or to read its properties is skipped.
            Try
                Dim obj As Object = Activator.CreateInstance(t)
                If TypeOf obj Is V3D.Objects.TDepenceObject Then
                    Dim [cObj] As V3D.Objects.TDepenceObject = DirectCast(obj, V3D.Objects.TDepenceObject)
                    If [cObj].Category.ToLower = "fixture" Then
                        Dim fix As New FixtureItem
                        fix.Item_Name = [cObj].Name
                        fix.Item_typeName = t.FullName
                        fix.Item_Description = [cObj].Description
                        fix.Item_Category = [cObj].Category
                        fix.Item_type = t
                        Result.Add(fix)
                    End If
                End If
            Catch : End Try
        Next
        ' Clearing the DataSource first makes the list box bind to the new list.
        ListBox1.DataSource = Nothing
        ListBox1.DataSource = Result
    End Sub


    Private Sub ListBox1_MouseDown(sender As System.Object, e As MouseEventArgs) Handles ListBox1.MouseDown
        MouseDownHere = e.Location
    End Sub
    ''' <summary>
    ''' Name currently shown in the tooltip; Nothing when no tooltip is shown.
    ''' </summary>
    Private ShowItemName As String
    Private Sub ListBox1_MouseMove(sender As System.Object, e As MouseEventArgs) Handles ListBox1.MouseMove

        Dim first As Integer = ListBox1.TopIndex
        Dim ih As Integer = ListBox1.GetItemHeight(0)
        ' Row index from the mouse Y, assuming every row is as tall as row 0: height 16, TopIndex
        ' 5, Y 40 gives Int(2.5) + 5 = 7.
        Dim entry As Integer = Int(e.Y / ih) + first
        If entry <= ListBox1.Items.Count - 1 And entry >= 0 Then
            Dim item As FixtureItem = DirectCast(ListBox1.Items(entry), FixtureItem)
            If item.Item_Name <> ShowItemName Then
                ShowItemName = item.Item_Name
                ' The tooltip is placed 30 pixels below the cursor.
                Dim mP As Point = ListBox1.PointToClient(Control.MousePosition)
                toolTip1.Show("Object : " & item.Item_Name & vbNewLine & "[ Category : " & item.Item_Category & " ]" & vbNewLine & item.Item_Description, ListBox1, mP.X, mP.Y + 30)
            End If
        End If

        If ListBox1.SelectedItem IsNot Nothing And e.Button = Windows.Forms.MouseButtons.Left Then
            Dim diff As Point = Point.Subtract(e.Location, MouseDownHere)
            ' A move of (4,0) starts a drag; a move of (3,3) does not.
            If (Math.Abs(diff.X) > 3 Or Math.Abs(diff.Y) > 3) Then
                Dim item As FixtureItem = DirectCast(ListBox1.SelectedItem, FixtureItem)
                ' The payload is the System.Type, not an instance.
                ListBox1.DoDragDrop(item.Item_type, DragDropEffects.Move)
            End If
        End If
    End Sub

    Private Sub ListBox1_MouseLeave(sender As System.Object, e As EventArgs) Handles ListBox1.MouseLeave
        ' Clearing the name lets the same entry show its tooltip again after the mouse re-enters.
        toolTip1.Hide(ListBox1)
        ShowItemName = Nothing
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As System.Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub
End Class
