''' <summary>
''' Asks where the Carallon fixture files are: the folder of all fixtures and the manufacturers.xml
''' file. The caller reads txtPathAllFixtures and txtFileManufacturer after OK and checks that both
''' exist.
''' </summary>
Public Class frmInputCarallonPathes

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)
    End Sub

    Private Sub btnBrowseFolder_Click(sender As Object, e As EventArgs) Handles btnBrowseFolder.Click
        Using fbd As New FolderBrowserDialog
            fbd.SelectedPath = txtPathAllFixtures.Text
            If fbd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then txtPathAllFixtures.Text = fbd.SelectedPath
        End Using
    End Sub

    Private Sub btnBrowseFile_Click(sender As Object, e As EventArgs) Handles btnBrowseFile.Click
        Using ofd As New OpenFileDialog
            ofd.Filter = "manufacturers.xml|manufacturers.xml|XML|*.xml"
            ofd.FileName = txtFileManufacturer.Text
            If ofd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then txtFileManufacturer.Text = ofd.FileName
        End Using
    End Sub
End Class
