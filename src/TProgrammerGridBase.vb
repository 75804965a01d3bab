''' <summary>
''' Base for the programmer grid's header cells. It keeps the rectangle a cell was last painted into
''' and a hover flag, and has empty mouse handlers for subclasses to override. Subclasses set the
''' public MustRedraw flag when their look changes.
''' </summary>
Public MustInherit Class TProgrammerGridBase
    Private m_DrawRectangle As Rectangle
    Protected mouseInCell As Boolean = False
    Public MustRedraw As Boolean

    Public Property DrawRectangle As Rectangle
        Get
            Return m_DrawRectangle
        End Get
        Set(value As Rectangle)
            m_DrawRectangle = value
        End Set
    End Property

    Public Overridable Sub MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub

    Public Overridable Sub MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub

    Public Overridable Sub MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub

    Public Overridable Sub MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
End Class
