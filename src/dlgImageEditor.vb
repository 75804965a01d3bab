Imports System.Drawing.Imaging

''' <summary>
''' A small image editor for a texture file: turn it by 90 degrees and mirror it. OK writes the
''' edited image as a PNG into the temp folder and hands that file back as OutputTempFile; the
''' original file stays untouched.
''' </summary>
Public Class dlgImageEditor

    <V3D.LocalizedField>
    Private Const msgCannotOpen As String = "The image could not be opened."

    Private Picture As Bitmap

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)
    End Sub

    Private TempFile As IO.FileInfo

    ''' <summary>
    ''' The PNG written on OK; Nothing before.
    ''' </summary>
    Public ReadOnly Property OutputTempFile As IO.FileInfo
        Get
            Return TempFile
        End Get
    End Property

    ''' <summary>
    ''' A file that cannot be read as an image returns Cancel after a message.
    ''' </summary>
    Public Overloads Function ShowDialog(Owner As IWin32Window, FileName As String) As DialogResult
        Try
            ' Copied out of the stream so the file is not kept open.
            Using stream As New IO.FileStream(FileName, IO.FileMode.Open, IO.FileAccess.Read), loaded As Image = Image.FromStream(stream)
                Picture = New Bitmap(loaded)
            End Using
        Catch ex As Exception
            MsgBox(msgCannotOpen & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
            Return Windows.Forms.DialogResult.Cancel
        End Try
        Me.Text &= " - " & IO.Path.GetFileName(FileName)
        PictureBox1.Image = Picture
        Return ShowDialog(Owner)
    End Function

    ''' <summary>
    ''' Turns a copy: under Mono a bitmap that was drawn or turned once ignores a later mirror.
    ''' </summary>
    Private Sub Transform(How As RotateFlipType)
        Dim turned As Bitmap = Picture.Clone(New Rectangle(Point.Empty, Picture.Size), Picture.PixelFormat)
        turned.RotateFlip(How)
        PictureBox1.Image = turned
        Picture.Dispose()
        Picture = turned
        PictureBox1.Invalidate()
    End Sub

    Private Sub btnRotateLeft_Click(sender As Object, e As EventArgs) Handles btnRotateLeft.Click
        Transform(RotateFlipType.Rotate270FlipNone)
    End Sub

    Private Sub btnRotateRight_Click(sender As Object, e As EventArgs) Handles btnRotateRight.Click
        Transform(RotateFlipType.Rotate90FlipNone)
    End Sub

    Private Sub btnFlipHorizontal_Click(sender As Object, e As EventArgs) Handles btnFlipHorizontal.Click
        Transform(RotateFlipType.RotateNoneFlipX)
    End Sub

    Private Sub btnFlipVertical_Click(sender As Object, e As EventArgs) Handles btnFlipVertical.Click
        Transform(RotateFlipType.RotateNoneFlipY)
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        TempFile = New IO.FileInfo(IO.Path.Combine(IO.Path.GetTempPath, Guid.NewGuid.ToString & ".png"))
        Picture.Save(TempFile.FullName, ImageFormat.Png)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub dlgImageEditor_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        PictureBox1.Image = Nothing
        If Picture IsNot Nothing Then Picture.Dispose()
    End Sub
End Class
