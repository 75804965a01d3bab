''' <summary>
''' Presents a modal list of the distinct DMX source types found in a set of fixtures and lets the
''' user pick several of them. ShowDialog copies the fixtures, fills the list box through
''' V3D.FixtureTools.GetUniqueSourceTypes, and shows the form. It returns the picked sources when OK
''' is accepted, and Nothing otherwise.
''' </summary>
Public Class frmChooseFeature


    ''' <summary>
    ''' The same list instance is returned from every accepted ShowDialog call and is cleared by
    ''' btnOK_Click before each new selection is added.
    ''' </summary>
    Dim DMX_Sources As New List(Of V3D.TSource_DMX)
    Dim allFixture As List(Of V3D.Objects.TFixture)


    Public Function ShowDialog(owner As Form, FromFixtures As List(Of V3D.Objects.TFixture)) As List(Of V3D.TSource_DMX)

        allFixture = New List(Of V3D.Objects.TFixture)
        ' Copies the caller's list, so later changes to that list do not affect this dialog.
        allFixture.AddRange(FromFixtures)


        listDMXSources()

        If MyBase.ShowDialog(owner) = DialogResult.OK Then
            Return DMX_Sources
        End If

        Return Nothing
    End Function

    Sub New()


        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        V3D.Translator.TranslateForm(Me)

    End Sub

    Private Sub listDMXSources()

        Dim sources = V3D.FixtureTools.GetUniqueSourceTypes(allFixture)
        FillListBox(sources)
    End Sub

    Private Sub listModes()
    End Sub

    Private Sub FillListBox(sources As List(Of V3D.TSource_DMX))

        ' The DataSource is cleared before DisplayMember is set, so the rebinding picks up the
        ' "Text" display property.
        ListBox1.DataSource = Nothing
        ListBox1.DisplayMember = "Text"
        ListBox1.DataSource = sources
        ListBox1.SelectionMode = SelectionMode.MultiExtended
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        ' Returns early until ShowDialog has set allFixture.
        If (allFixture Is Nothing) Then Return
        If (sender.checked) Then

        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        If (allFixture Is Nothing) Then Return
        If (sender.checked) Then
            listModes()
        End If
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        ' With nothing selected, the button does nothing and the dialog stays open.
        If (ListBox1.SelectedItems.Count > 0) Then

            DMX_Sources.Clear()
            For Each sourceDmx As V3D.TSource_DMX In ListBox1.SelectedItems

                DMX_Sources.Add(sourceDmx)
            Next

            If (DMX_Sources.Count > 0) Then
                ' Setting OK here is what makes MyBase.ShowDialog return OK, so ShowDialog returns
                ' DMX_Sources.
                Me.DialogResult = System.Windows.Forms.DialogResult.OK


                Me.Close()
            End If
        End If


    End Sub

End Class
