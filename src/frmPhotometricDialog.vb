' Provides a dialog for editing the list of photometric (intensity distribution) entries shared by
' a group of lights. Init takes the first light's list, fills the list box and selects the first
' entry. Selection, add, delete, IES import and generation handlers each change the current
' PhotometricInfo and then call RefreshGraph, which redraws the chart, property grid and intensity
' image and marks every light with Pass1Needed. IES import reads vertical angle and candela pairs
' from the first horizontal plane, normalizes them to the peak and resamples them into 64 values.
' On closing, the edited list is cloned into every light after the first.
Imports V3D
Imports V3D.Objects
Imports V3D.Photometrics
Imports DControls

Public Class frmPhotometricDialog
    ''' <summary>
    ''' The first light's list is edited in place, and the other lights receive clones of it when
    ''' the dialog closes.
    ''' </summary>
    Dim ALights As List(Of TLight)
    Dim PhotometricList As TPhotometricList
    ''' <summary>
    ''' The entry currently selected, or Nothing when the list is empty, in which case RefreshGraph
    ''' draws nothing.
    ''' </summary>
    Dim PhotometricInfo As TPhotometricInfo

    <LocalizedField()>
    Const CannotLoadIESFile As String = "Could not load IES file."


    <LocalizedField()>
    Const CannotFindSuiteableCandelaValue As String = "No suiteable intensity values found."


    <LocalizedField()>
    Const DeleteSelectedItemText As String = "Do you really want to delelete selected item?"

    <LocalizedField()>
    Const DeleteCaption As String = "Delete"

    <LocalizedField()>
    Const BeamAngleMustBeSmallerFieldangle As String = "The BeamAngle must be smaller than the Field Angle!"

    ''' <summary>
    ''' The profile handed to the profile editor and to GenerateFromProfile; it is kept across
    ''' openings of the editor.
    ''' </summary>
    Dim _DefaultProfile As TProfile = Nothing

    Public Sub New()
        InitializeComponent()
        Translator.TranslateForm(Me)
    End Sub

    ''' <summary>
    ''' Must run before the dialog is used, because the handlers and Closing rely on ALights and
    ''' PhotometricList, and ALights must contain at least one light.
    ''' </summary>
    Public Sub Init(ByVal ALights As List(Of TLight))
        Me.ALights = ALights
        ListBox1.Items.Clear()
        PhotometricList = Me.ALights(0).Photometric
        ListBox1.Items.AddRange(PhotometricList.Entries.ToArray)
        If ListBox1.Items.Count > 0 Then
            ListBox1.SelectedIndex = 0
            PhotometricInfo = ListBox1.SelectedItem
        End If
        RefreshGraph()
    End Sub

    Private Sub RefreshGraph()
        If PhotometricInfo IsNot Nothing Then
            Chart1.Series(0).Points.Clear()
            For i As Integer = PhotometricInfo.CandelaValues.Count - 1 To 0 Step -1
                ' Both loops spread the samples over 0..MaxFieldAngle / 2 and truncate to Integer.
                ' With 64 values and MaxFieldAngle 60, i = 32 gives 15. The first loop runs
                ' backwards so the mirrored negative side is added in rising X order.
                Dim AnglePoint As Integer = (i / PhotometricInfo.CandelaValues.Count) * PhotometricInfo.MaxFieldAngle / 2
                ' CandelaValues hold fractions of PeakCandela, as the IES import stores them, so
                ' this product is the absolute intensity.
                Dim CandelaPoint As Double = PhotometricInfo.CandelaValues(i) * PhotometricInfo.PeakCandela
                Chart1.Series(0).Points.AddXY(-AnglePoint, CandelaPoint)
            Next
            For i As Integer = 0 To PhotometricInfo.CandelaValues.Count - 1 Step 1
                Dim AnglePoint As Integer = (i / PhotometricInfo.CandelaValues.Count) * PhotometricInfo.MaxFieldAngle / 2
                Dim CandelaPoint As Single = PhotometricInfo.CandelaValues(i) * PhotometricInfo.PeakCandela
                Chart1.Series(0).Points.AddXY(AnglePoint, CandelaPoint)
            Next

            ' Series 1 draws a triangle outline; with MaxFieldAngle 60 its points are (-30, 0),
            ' (0, peak) and (30, 0).
            Chart1.Series(1).Points.Clear()
            Chart1.Series(1).Points.AddXY(-PhotometricInfo.MaxFieldAngle / 2, 0)
            Chart1.Series(1).Points.AddXY(0, PhotometricInfo.PeakCandela)
            Chart1.Series(1).Points.AddXY(PhotometricInfo.MaxFieldAngle / 2, 0)

            ' Clearing first makes the grid reload the object's values even when the same entry
            ' stays selected.
            SnPropertyGrid1.Grid.SelectedObject = Nothing
            SnPropertyGrid1.Grid.SelectedObject = PhotometricInfo

            ' All lights are flagged because they all end up with this distribution once the
            ' dialog closes.
            For Each L As TLight In ALights
                L.Pass1Needed = True
            Next

            Dim img As Image = PhotometricInfo.GenerateIntensityDistribution
            PictureBox1.BackgroundImage = img

        End If
    End Sub

    ''' <summary>
    ''' Linear interpolation between the neighbouring keys; with keys 10 and 20 holding 80 and 40,
    ''' angle 15 gives weight 0.5 and result 60.
    ''' </summary>
    Private Function GetCandelaForAngle(sortedDictionary As SortedDictionary(Of Single, Single), angle As Single) As Single
        Dim result As Single = 0
        If sortedDictionary.TryGetValue(angle, result) Then
            ' Wert ist bereits vorhanden, den Wert zurückgeben
            Return result
        Else
            ' Wert nicht vorhanden, nach nächstem passenden Wert suchen
            Dim lowerKey As Single = 0
            Dim upperKey As Single = 0
            ' Keys enumerate in ascending order, so lowerKey ends as the last key not above the
            ' angle and upperKey as the first key above it.
            For Each key As Single In sortedDictionary.Keys
                If key <= angle Then
                    lowerKey = key
                Else
                    upperKey = key
                    Exit For
                End If
            Next

            Dim lowerCandela As Single = 0
            Dim upperCandela As Single = 0
            If Not sortedDictionary.TryGetValue(lowerKey, lowerCandela) Then
                Return result
            End If
            If Not sortedDictionary.TryGetValue(upperKey, upperCandela) Then
                Return result
            End If

            ' Interpolation durchführen, um nächstliegenden Wert zu finden
            Dim weight As Single = (angle - lowerKey) / (upperKey - lowerKey)
            result = lowerCandela + (weight * (upperCandela - lowerCandela))

            Return result
        End If
    End Function

    Private Sub btnImportIES_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Using ofd As New OpenFileDialog
        ofd.Filter = "IES Files|*.ies"
        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim parser As New IESTools.IesParser(ofd.FileName)
            Dim data As IESTools.IesData
            Try
                data = parser.Parse
            Catch
                ShowMessage(CannotLoadIESFile, "Error", MessageBoxButtons.OK)
                Return
            End Try

            ' Despite its name, maxPercent holds the peak candela after the first loop.
            Dim maxPercent As Single = 0
            Dim maxPercentThreshProzent As Integer = 1
            Dim sortedDictionary As New SortedDictionary(Of Single, Single) ' Initialisierung des Dictionary
            Dim fieldAngle As Single = 0

            ' Only column 0 of angleCandelas is read; SortedDictionary.Add throws if a vertical
            ' angle occurs twice.
            For i As Integer = 0 To data.verticalAnglesCount - 1
                Dim AngleDegrees As Single = data.angleCandelas(i, 0).verticalAngle
                Dim CandelaValue As Single = data.angleCandelas(i, 0).candela * data.candelaMultiplier
                sortedDictionary.Add(AngleDegrees, CandelaValue)

                maxPercent = Math.Max(maxPercent, CandelaValue)
            Next

            ' An all-zero distribution would make the normalization below divide by zero.
            If maxPercent = 0 Then
                ShowMessage(CannotFindSuiteableCandelaValue, "Error", MessageBoxButtons.OK)
                Return
            End If

            ' The field angle becomes the largest vertical angle above 1% of peak; with peak 1000,
            ' 15 cd at 40° counts and 5 cd at 50° does not, giving 40.
            For j As Integer = 0 To data.verticalAnglesCount - 1
                Dim verticalAngle As Single = data.angleCandelas(j, 0).verticalAngle
                Dim CandelaPercentValue As Single = data.angleCandelas(j, 0).candela * data.candelaMultiplier / maxPercent * 100
                If CandelaPercentValue > maxPercentThreshProzent Then
                    fieldAngle = Math.Max(fieldAngle, verticalAngle)
                End If
            Next

            ' btnAdd_Click creates and selects a new entry, which sets PhotometricInfo through the
            ' selection change.
            If PhotometricInfo Is Nothing Then
                btnAdd_Click(sender, e)
            End If
            ' Samples are spread evenly from 0 (k = 0) to fieldAngle (k = 63) and stored
            ' normalized to 0..1, so CandelaValues needs at least 64 slots.
            For k As Integer = 0 To 63
                Dim KValueDegrees As Single = (k / 63) * fieldAngle
                PhotometricInfo.CandelaValues(k) = GetCandelaForAngle(sortedDictionary, KValueDegrees) / maxPercent
            Next
            PhotometricInfo.PeakCandela = maxPercent
            ' fieldAngle is measured from the axis, so it is doubled here and RefreshGraph halves
            ' it again for the plot.
            PhotometricInfo.MaxFieldAngle = fieldAngle * 2

            RefreshGraph()
        End If
        End Using
    End Sub

    ''' <summary>
    ''' Selecting the new item raises SelectedIndexChanged, which sets PhotometricInfo before the
    ''' explicit refresh.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Dim PI As New TPhotometricInfo
        PhotometricList.Entries.Add(PI)
        ListBox1.Items.Add(PI)
        ListBox1.SelectedItem = PI
        RefreshGraph()
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If ListBox1.SelectedItem IsNot Nothing Then
            If ShowMessage(DeleteSelectedItemText, DeleteCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' The entry is removed from both the model and the list box; afterwards either the
                ' first entry is selected or every view is cleared.
                PhotometricList.Entries.Remove(ListBox1.SelectedItem)
                ListBox1.Items.Remove(ListBox1.SelectedItem)
                If ListBox1.Items.Count > 0 Then
                    ListBox1.SelectedIndex = 0
                    PhotometricInfo = ListBox1.SelectedItem
                Else
                    PhotometricInfo = Nothing
                    Chart1.Series(0).Points.Clear()
                    Chart1.Series(1).Points.Clear()
                    SnPropertyGrid1.Grid.SelectedObject = Nothing
                    PictureBox1.BackgroundImage = Nothing
                End If
                RefreshGraph()
            End If
        End If
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        PhotometricInfo = ListBox1.SelectedItem
        RefreshGraph()
    End Sub

    Private Sub btnToolStripButton_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Builds a default distribution from the beam angle, field angle and maximum candela editors;
    ''' the beam angle must be smaller than the field angle.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If edBeamAngle.Value >= edFieldAngle.Value Then
            ShowMsgBox(BeamAngleMustBeSmallerFieldangle, MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If

        If PhotometricInfo Is Nothing Then
            Exit Sub
        End If
        PhotometricInfo.GenerateDefaultCandela(edBeamAngle.Value, edFieldAngle.Value, edMaxCD.Value)
        RefreshGraph()

    End Sub

    ''' <summary>
    ''' Light 0 already holds PhotometricList, so only the others receive copies, each its own
    ''' clone.
    ''' </summary>
    Private Sub frmPhotometricDialog_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If ALights.Count > 1 Then
            For i As Integer = 1 To ALights.Count - 1
                ALights(i).Photometric = PhotometricList.Clone
            Next
        End If
    End Sub

    ''' <summary>
    ''' Not bound through Handles; Button3_Click attaches it to the profile editor's
    ''' OnChangeProfile, so the entry is regenerated whenever the profile changes.
    ''' </summary>
    Private Sub btnGenerateWithProfil_Click(sender As Object, e As EventArgs)
        If edBeamAngle.Value >= edFieldAngle.Value Then
            ShowMsgBox(BeamAngleMustBeSmallerFieldangle, MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If

        PhotometricInfo.GenerateFromProfile(edBeamAngle.Value, edFieldAngle.Value, edMaxCD.Value, _DefaultProfile)
        RefreshGraph()
    End Sub

    ''' <summary>
    ''' Picks the profile to edit: the one that generated the current entry if any, otherwise the
    ''' kept default, created when still missing.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If PhotometricInfo Is Nothing Then
            Exit Sub
        End If
        If PhotometricInfo.GeneratedByProfile IsNot Nothing Then
            _DefaultProfile = PhotometricInfo.GeneratedByProfile
        Else
            If _DefaultProfile Is Nothing Then
                _DefaultProfile = New TProfile()
            End If
        End If

        Dim diag As New dlgPropertyProfileEditor
        ' A handler is attached to each new editor instance, tying its changes to whichever entry
        ' is current at that moment.
        AddHandler diag.OnChangeProfile, AddressOf btnGenerateWithProfil_Click
        diag.Show(Me, _DefaultProfile)
    End Sub
End Class
