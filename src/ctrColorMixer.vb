' Lets the operator pick a colour and sends it as fade commands to the RGB features of the
' sub-fixtures of the current selection. The colour comes from the HSV picker, the RGB number
' inputs or a cell of the colour grid. Project services are set only when the project-loaded event
' arrives, and ColorChanged does nothing before that. OnSelectionChange rebuilds the sub-fixture
' list, which ColorChanged reads on each colour, brightness or mix change. A marker image on the
' parent tab shows that commands were sent, and the click-release event clears it.
Imports Rentelin.V3D

Public Class ctrColorMixer
    Inherits UserControl

#Region "Variablen"
    ''' <summary>
    ''' Each distinct sub-fixture of the selected functions, rebuilt on every selection change.
    ''' </summary>
    Private list_Subfix As New List(Of TSubFixture)
    Private MarkerImage As Image = My.Resources.Marker16
    ''' <summary>
    ''' Brightness from ColorSlider1, scaled to 0..1, which replaces the HSV brightness of the
    ''' picked colour.
    ''' </summary>
    Private float_Brightness As Single = 1.0F
    Private Programmertools As TProgrammerTools
    Private ChaseManager As TChaseManager
    Private _FadeMath As TFadeMath

#End Region

    Public Sub New()
        InitializeComponent()
        Translator.TranslateControl(Me)
        ' These handlers go on the shared TEvent, so Init runs each time any project finishes
        ' loading.
        AddHandler TEvent.AfterLoadProject, AddressOf TEvent__AfterLoadProject
        AddHandler TEvent.AfterClickRelease, AddressOf TEvent_AfterClickRelease
    End Sub

    Private Sub Init(tproject As TProject)
        Programmertools = tproject.ProgrammerTools
        ChaseManager = tproject.ChaseManager
        _FadeMath = tproject.FadeMath

        Core.GUIActionControl.LoadColorGrid(ColorGridTable1)
        ' The drop handler maps mouse positions to cells by these counts, so the grid is 10 by 2
        ' cells.
        ColorGridTable1.NumCellsX = 10
        ColorGridTable1.NumCellsY = 2

    End Sub


    Public Sub OnSelectionChange(AllSelectedFunctions As List(Of TSource_DMX), UniqueFeatureTypeList As List(Of TBaseFeature))
        list_Subfix.Clear()

        For Each f In AllSelectedFunctions
            Dim myfixture = f.MyFixture
            For Each sf In myfixture.SubFixtures
                ' Contains keeps each sub-fixture once, even when several of its functions are
                ' selected.
                If Not list_Subfix.Contains(sf) Then
                    list_Subfix.Add(sf)
                End If
            Next
        Next

        UpdateSubSelector()

    End Sub


    Private Sub ResApply()
        Ende(False)
    End Sub


    Private Sub ColorPickerHSV1_OnColorChanged(sender As Object, e As EventArgs) Handles ColorPickerHSV1.OnColorChanged
        Dim SelectedColor = ColorPickerHSV1.PickedColor
        picResultColor.BackColor = SelectedColor

        ilRed.Value = SelectedColor.R
        ilGreen.Value = SelectedColor.G
        ilBlue.Value = SelectedColor.B
        ColorChanged()
    End Sub

    Private Sub ilRed_AfterChangeValue(ByVal objObject As Object) Handles ilRed.AfterChangeValue, ilGreen.AfterChangeValue, ilBlue.AfterChangeValue
        FromNumericValue()
    End Sub

    Private Sub FromNumericValue()
        ' Color.FromArgb throws if a channel is outside 0..255.
        ColorPickerHSV1.PickedColor = Color.FromArgb(CInt(ilRed.Value), CInt(ilGreen.Value), CInt(ilBlue.Value))
        picResultColor.BackColor = ColorPickerHSV1.PickedColor
        ColorPickerHSV1.ColorToPosition(ColorPickerHSV1.PickedColor)
        ColorChanged()
    End Sub

    ''' <summary>
    ''' The selector gets the highest SubFixID rather than the number of sub-fixtures; an empty list
    ''' gives 0.
    ''' </summary>
    Private Sub UpdateSubSelector()
        Dim highest As Integer = 0
        For Each SubFix As TSubFixture In list_Subfix
            If SubFix.SubFixID > highest Then highest = SubFix.SubFixID
        Next
        CtrSubSelector1.SetSubCount(highest)
    End Sub


    Private Sub picResultColor_Click(sender As Object, e As EventArgs) Handles picResultColor.Click
        ColorChanged()
        ' When fade math exists, it is given one loop before the programmer-value update is
        ' raised.
        If _FadeMath IsNot Nothing Then _FadeMath.WaitOneLoop()
        TEvent.Raise_UpdateProgrammerValues(Me)
    End Sub

    ''' <summary>
    ''' Builds one Modify fade command per RGB feature of each patched sub-fixture, lasting one
    ''' frame time, then hands the whole batch to the programmer at once.
    ''' </summary>
    Private Sub ColorChanged()
        If _FadeMath Is Nothing OrElse Programmertools Is Nothing Then Return
        Dim framedelta = _FadeMath.FRAMETIME()
        Dim list_fadecommands As New List(Of TFadeCommand)
        Dim SelectedColor As Color = ColorPickerHSV1.PickedColor
        ColorSlider1.EndColor = SelectedColor

        ' Mix slider as a fraction, for example 128 gives about 0.502.
        Dim mixfader = ColorSlider2.Value / 255.0F
        Dim BrightColor = (New HSVColor(SelectedColor) With {.Brightness = float_Brightness}).ToRGBColor
        For Each sf In list_Subfix
            If sf.ParentFixture.IsPatched Then
                Dim functiongroup = sf.GetFeatureList(Globals.PARAMETER_TYPES.RGB, True)
                ' The adapter writes the colour into each feature's TempValue, which becomes the
                ' fade target below.
                ColorFeatureAdapter.SetColorParamter(BrightColor, mixfader, functiongroup)
                For Each func In functiongroup
                    Dim bAdd As Boolean = True
                    ' With no sub checked every sub-fixture is included; otherwise only checked
                    ' IDs are. TempValue was still set above for skipped ones.
                    If CtrSubSelector1.IsNothingChecked = False AndAlso CtrSubSelector1.IsChecked(sf.SubFixID) = False Then
                        bAdd = False
                    End If
                    If bAdd Then
                        list_fadecommands.Add(New TFadeCommand(func.Source, TChaseChannel.FADE_VALUE_TYPES.Modify, func.TempValue, framedelta, 0, True))
                    End If
                Next
            End If
        Next
        Programmertools.Programmer_FadeTo(list_fadecommands)
        TEvent.Raise_RefreshProgrammerPage(Me)
        ' The tab marker appears only if at least one command was sent.
        If list_fadecommands.Count > 0 Then Ende(True)

    End Sub

    ''' <summary>
    ''' Similarity from 1 for identical colours to 0 for opposite ones; 0.003921569 is about 1/255.
    ''' Black against white gives 0 on each channel, so 0.
    ''' </summary>
    Private Function GetColorDistance(color1 As Color, color2 As Color) As Single
        Dim red = 0.003921569F * (255 - Math.Abs(CInt(color1.R) - color2.R))
        Dim green = 0.003921569F * (255 - Math.Abs(CInt(color1.G) - color2.G))
        Dim blue = 0.003921569F * (255 - Math.Abs(CInt(color1.B) - color2.B))
        Return (red + green + blue) / 3
    End Function

    Dim PinPoint As Point

    Private Sub picResultColor_MouseDown(sender As Object, e As MouseEventArgs) Handles picResultColor.MouseDown
        PinPoint = e.Location
    End Sub

    Private Sub picResultColor_MouseMove(sender As Object, e As MouseEventArgs) Handles picResultColor.MouseMove
        If e.Button <> MouseButtons.Left Then Return

        Dim Movement = e.Location - CType(PinPoint, Size)

        ' A drag starts only after the pointer moves more than 2 pixels on some axis from the
        ' press point.
        If Math.Abs(Movement.X) <= 2 And Math.Abs(Movement.Y) <= 2 Then Return

        picResultColor.DoDragDrop(ColorPickerHSV1.PickedColor, DragDropEffects.Link)
    End Sub

    Private Sub ColorGridTable1_DragEnter(sender As Object, e As DragEventArgs) Handles ColorGridTable1.DragEnter
        If e.Data.GetDataPresent(GetType(System.Drawing.Color)) Then
            e.Effect = e.AllowedEffect
        End If
    End Sub

    Private Sub ColorGridTable1_DragOver(sender As Object, e As DragEventArgs) Handles ColorGridTable1.DragOver
        If e.Data.GetDataPresent(GetType(System.Drawing.Color)) Then
            e.Effect = e.AllowedEffect
        End If
    End Sub

    Private Sub ColorGridTable1_DragDrop(sender As Object, e As DragEventArgs) Handles ColorGridTable1.DragDrop
        If e.Data.GetDataPresent(GetType(System.Drawing.Color)) Then
            Dim pointInGrid = ColorGridTable1.PointToClient(New Point(e.X, e.Y))
            Dim DroppedColor As Color = CType(e.Data.GetData(GetType(System.Drawing.Color)), System.Drawing.Color)
            ' The cell is taken from the position's share of the width. For example, with width
            ' 200 and X 45: 10/200*45 = 2.25, so column 2.
            Dim x As Integer = Int(ColorGridTable1.NumCellsX / ColorGridTable1.Width * pointInGrid.X)
            Dim y As Integer = Int(ColorGridTable1.NumCellsY / ColorGridTable1.Height * pointInGrid.Y)
            ColorGridTable1.WriteColor(x, y, DroppedColor)
            ColorGridTable1.Invalidate()
            ' The grid is stored again after every drop.
            Core.GUIActionControl.StoreColorGrid(ColorGridTable1)
        End If
    End Sub

    Private Sub ColorGridTable1_OnColorCellClick(sender As Object, a_color As Color) Handles ColorGridTable1.OnColorCellClick
        ColorPickerHSV1.PickedColor = a_color
        ' Calling the picker handler directly syncs the swatch and RGB inputs and sends the fade
        ' commands.
        ColorPickerHSV1_OnColorChanged(Nothing, Nothing)
        ColorPickerHSV1.ColorToPosition(ColorPickerHSV1.PickedColor)
        If _FadeMath IsNot Nothing Then _FadeMath.WaitOneLoop()
        TEvent.Raise_UpdateProgrammerValues(Me)
    End Sub

    Private Sub Ende(ShowImage As Boolean)
        ' Parent must be a TabNavigationPage, or the cast fails.
        Dim tnp As DevExpress.XtraBars.Navigation.TabNavigationPage = Me.Parent
        tnp.ItemShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        If ShowImage Then
            tnp.Image = MarkerImage
            tnp.Refresh()
        Else
            tnp.Image = Nothing
        End If
    End Sub

    Private Sub ColorSlider1_OnValueChanged(byt As Byte) Handles ColorSlider1.OnValueChanged
        ' Byte 0..255 to 0..1; for example 255 gives full brightness.
        float_Brightness = byt / 255.0F
        ColorChanged()
    End Sub

    Private Sub ColorSlider2_OnValueChanged(byt As Byte) Handles ColorSlider2.OnValueChanged
        ColorChanged()
    End Sub

    Private Sub Panel2_Paint(sender As Object, e As PaintEventArgs) Handles Panel2.Paint

    End Sub

    Private Sub CtrSubSelector1_SubCheckedChanged(obj As Object, ID As Integer, IsChecked As Boolean) Handles CtrSubSelector1.SubCheckedChanged

    End Sub

    Private Sub TEvent__AfterLoadProject(tbaseProject As TBaseProject)
        ' The loaded project must be a TProject for the cast to succeed.
        Init(CType(tbaseProject, TProject))
    End Sub

    Private Sub TEvent_AfterClickRelease(control As Object)
        ResApply()
    End Sub

End Class
