' Edits per-channel DMX behaviour for a group of fixtures at once. ShowDialog stores the fixtures,
' and Initialize binds one TSourceView per non-virtual DMX source to ListBox1. Picking an entry
' makes its TFixtureFunction objects the working FunctionList, and LoadFunctions fills the
' controls, leaving a field blank, indeterminate or unselected where those functions disagree.
' Every edit handler writes its new value straight into all functions in FunctionList, so changes
' land on the objects at once rather than on closing. IgnoreControlChangedEvent stays raised while
' code fills the controls, so loading never writes back, and virtual masters and profiles are
' shown only as far as all functions share them.
Imports System.ComponentModel
Imports Core
Imports Globals
Imports V3D
Imports V3D.Helper
Imports V3D.Objects

Public Class frmChannelPatch
    ''' <summary>
    ''' Fixtures passed to ShowDialog; Initialize and the reset button both read this list, so it
    ''' must be set before either runs.
    ''' </summary>
    Dim _lstFixtures As List(Of TFixture)
    Private _GetFixtureLocation As Point

#Region " Properties "

    ''' <summary>
    ''' One list entry: a DMX source type together with the functions, from every selected fixture,
    ''' that use it under one parameter.
    ''' </summary>
    Public Class TSourceView
#Region " Vars "
        Public Source As TSource_DMX
        Private M_FixtureFunction As String
        Public FunctionList As List(Of TFixtureFunction)
#End Region


        ''' <summary>
        ''' Label built in Initialize from the source name, with ".n" appended for sub-fixture
        ''' numbers above 1.
        ''' </summary>
        Public Property FixtureFunction() As String
            Get
                Return M_FixtureFunction
            End Get
            Set(ByVal value As String)
                M_FixtureFunction = value
            End Set
        End Property

        ''' <summary>
        ''' Gives the text of the first function's source, or "unknow" when the entry holds no
        ''' functions.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim Temp As String = "unknow"

            If FunctionList.Count > 0 Then
                Temp = FunctionList(0).Source.ToString
            End If
            Return Temp
        End Function

    End Class

    ''' <summary>
    ''' Functions currently under edit; every control handler applies its value to each function
    ''' here, and the list is empty while nothing is selected, so edits then change nothing.
    ''' </summary>
    Dim FunctionList As New List(Of TFixtureFunction)

    ''' <summary>
    ''' True while code sets control values, so the CheckedChanged, SelectedIndexChanged and
    ''' ValueChanged handlers skip writing back into the functions.
    ''' </summary>
    Dim IgnoreControlChangedEvent As Boolean = False

    <LocalizedField()>
    Private Const MsgText_Reset_Channel As String = "Reset Channel Settings from all selected Fixtures?"

    <LocalizedField()>
    Private Const MsgText_Remove_Profile As String = "Remove Profile?"

#End Region

#Region " Functions "

    Sub New()
        ' Raised before InitializeComponent and the combo binding, since both can fire change
        ' events before any function is loaded.
        IgnoreControlChangedEvent = True
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        Translator.TranslateForm(Me)

        ListBox1.BackColor = Colors.ListBoxBackColor
        ListBox1.ForeColor = Colors.ListBoxForeColor

        ListBox1.Font = Fonts.MidFont

        ' The priority combo holds enum names as strings; LoadFunctions selects by name and the
        ' change handler parses the name back to the enum.
        cmbPriority.DataSource = [Enum].GetNames(GetType(TFixtureFunction.ChannelPrioritys))

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        IgnoreControlChangedEvent = False
    End Sub

    ''' <summary>
    ''' Hides the base ShowDialog overloads with one that needs the fixture list; the list is stored
    ''' before Initialize, which builds the channel list from it.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal owner As Form, ByVal lstFixtures As List(Of TFixture)) As System.Windows.Forms.DialogResult

        _lstFixtures = lstFixtures

        Initialize()

        Return MyBase.ShowDialog(owner)
    End Function

    '--> Negative Werte ( links vom Zero Pkt ) sind Vorprogrammiert.

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Cleared first so that, with no selection, the edit handlers have nothing to write to.
        FunctionList.Clear()

        If Not (ListBox1.SelectedItem Is Nothing) Then
            ' Late-bound read of the selected TSourceView's functions.
            Dim funcList As List(Of TFixtureFunction) = DirectCast(ListBox1.SelectedItem.FunctionList, List(Of TFixtureFunction))
            LoadFunctions(funcList)
        End If
    End Sub

    ''' <summary>
    ''' Fills the controls from a group of functions: the first sets every field, and each later one
    ''' that differs blanks the text box, sets the check box to Indeterminate, clears the priority
    ''' selection or drops the shared profile. E.g. Home values 10, 10, 40 leave txtHome empty,
    ''' while three functions all with Snap on leave chkIsSnap Checked.
    ''' </summary>
    Private Sub LoadFunctions(list As List(Of TFixtureFunction))
        Dim TempFirst As Boolean = False
        Dim TempProfile As TProfile = _
            Nothing

        ' Setting Text, CheckState, SelectedItem and Value below raises the controls' change
        ' events; the flag keeps those events from writing the first function's values into the
        ' rest.
        IgnoreControlChangedEvent = True
        For Each Func As TFixtureFunction In list

            FunctionList.Add(Func)

            If Not TempFirst Then
                txtHome.Text = CStr(Func.DMXHomeValue)
                txtBlackOut.Text = CStr(Func.DMXBlackOutValue)
                txtHighLight.Text = CStr(Func.DMXHighLightValue)
                chkBlackOutEnabled.CheckState = If(Func.BlackOutEnabled, CheckState.Checked, CheckState.Unchecked)
                chkHighLightEnabled.CheckState = If(Func.HighLightEnabled, CheckState.Checked, CheckState.Unchecked)
                cmbPriority.SelectedItem() = [Enum].GetName(GetType(TFixtureFunction.ChannelPrioritys), Func.Priority)
                chkIsSnap.CheckState = If(Func.Snap, CheckState.Checked, CheckState.Unchecked)
                chkHideInProgrammer.CheckState = If(Func.HideInProgrammer, CheckState.Checked, CheckState.Unchecked)
                chkUserBlackOut.CheckState = If(Func.UserChangedBlackOutValue, CheckState.Checked, CheckState.Unchecked)
                chkUserHightLight.CheckState = If(Func.UserChangedHightLightValue, CheckState.Checked, CheckState.Unchecked)
                TempProfile = Func.Profile
                ' NumericUpDown throws when a value lies outside its Minimum and Maximum, so
                ' offsets and delays must fit the range set on these controls.
                nudOffset.Value = CDec(Func.ChannelOffset)
                nudDelay.Value = CDec(Func.ChannelDelay)

                TempFirst = True
            Else

                ' Val yields 0 for empty text, so once blanked the box stays blank whatever values
                ' follow: a later 0 compares equal and a later non-zero value blanks it again.
                If Val(txtHome.Text) <> Func.DMXHomeValue Then
                    txtHome.Text = ""
                End If


                If Val(txtBlackOut.Text) <> Func.DMXBlackOutValue Then
                    txtBlackOut.Text = ""
                End If

                If Val(txtHighLight.Text) <> Func.DMXHighLightValue Then
                    txtHighLight.Text = ""
                End If

                ' Checked reads True for Indeterminate too, so a box already marked mixed stays
                ' mixed for every later function.
                If chkBlackOutEnabled.Checked <> Func.BlackOutEnabled Then
                    chkBlackOutEnabled.CheckState() = CheckState.Indeterminate
                End If

                If chkHighLightEnabled.Checked <> Func.HighLightEnabled Then
                    chkHighLightEnabled.CheckState() = CheckState.Indeterminate
                End If

                ' Once cleared, SelectedItem is Nothing and compares unequal to any name, so the
                ' index stays -1.
                If cmbPriority.SelectedItem <> [Enum].GetName(GetType(TFixtureFunction.ChannelPrioritys), Func.Priority) Then
                    cmbPriority.SelectedIndex = -1
                End If

                If chkIsSnap.Checked <> Func.Snap Then
                    chkIsSnap.CheckState = CheckState.Indeterminate
                End If

                If chkHideInProgrammer.Checked <> Func.HideInProgrammer Then
                    chkHideInProgrammer.CheckState = CheckState.Indeterminate
                End If

                If chkUserBlackOut.Checked <> Func.UserChangedBlackOutValue Then
                    chkUserBlackOut.CheckState = CheckState.Indeterminate
                End If

                If chkUserHightLight.Checked <> Func.UserChangedHightLightValue Then
                    chkUserHightLight.CheckState = CheckState.Indeterminate
                End If

                ' Compared by reference: a single function with another profile object, or with
                ' none, leaves no profile shown.
                If Not (Func.Profile Is TempProfile) Then
                    TempProfile = Nothing
                End If

            End If
        Next
        ' TmpProfile ends as the common profile or Nothing, and btnGetProfile later offers it as
        ' the preselection.
        SelectProfile(TempProfile)
        ' Called while the flag is still raised; it also resets FunctionList to these same
        ' functions.
        LoadVirtualMaster(list)
        IgnoreControlChangedEvent = False
    End Sub

    ''' <summary>
    ''' After confirmation calls Initialize_FunctionDefaultSettings on each selected fixture, then
    ''' Initialize rebinds the channel list so the controls reload.
    ''' </summary>
    Private Sub btnReset_Click(sender As Object, e As System.EventArgs) Handles btnReset.Click

        If ShowMsgBox(MsgText_Reset_Channel,
                      MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Nothing) = DialogResult.Yes Then

            For Each Fixture As TFixture In _lstFixtures
                Fixture.Initialize_FunctionDefaultSettings()
            Next
            Initialize()

        End If

    End Sub

    ''' <summary>
    ''' Shows only masters present in the VirtualMasters of every function's source; e.g. sources
    ''' holding {M1, M2} and {M2} show just M2. An empty list keeps b True, so every project master
    ''' is shown.
    ''' </summary>
    Private Sub LoadVirtualMaster(list As List(Of TFixtureFunction))
        ' FunctionList is rebuilt from the argument, so callers pass a copy: passing FunctionList
        ' itself would clear the list before it is copied back, leaving it empty.
        FunctionList.Clear()
        FunctionList.AddRange(list)

        Dim tmpVirtualMasterList As New List(Of TVirtualMaster)

        For Each VirtualMaster As TVirtualMaster In DirectCast(Session.Project, TBaseProject).GetAllVirtualMaster()
            Dim b As Boolean = True

            For Each TempFunction As TFixtureFunction In list
                If Not (TempFunction.Source.VirtualMasters.Contains(VirtualMaster)) Then
                    b = False
                    Exit For
                End If
            Next
            If b Then
                tmpVirtualMasterList.Add(VirtualMaster)
            End If
        Next

        PopulateVirtualMasterGroupedList(tmpVirtualMasterList)
    End Sub

#Region " VirtualMaster "


    ''' <summary>
    ''' Rebuilds GroupedListBox1 with one item per master, showing its InfoText plus a note on the
    ''' mix position and keeping the master object in Tag for deletion.
    ''' </summary>
    Private Sub PopulateVirtualMasterGroupedList(list As List(Of TVirtualMaster))
        Dim item As DControls.TGroupedListBoxItem
        GroupedListBox1.Items.Clear()

        For Each VirtualMaster As TVirtualMaster In list
            Dim txtbreiogio As String = ""

            txtbreiogio = VirtualMaster.InfoText

            ' Mix position 0 is labelled pre Simulation; any other value is labelled post.
            If (CInt(VirtualMaster.MasterMixposition)) = 0 Then
                txtbreiogio += "  control pre Simulation"
            Else
                txtbreiogio += "  control post Simulation"
            End If

            item = New DControls.TGroupedListBoxItem

            item.Text = VirtualMaster.Name
            item.SubText = txtbreiogio
            item.Tag = VirtualMaster
            item.Image = My.Resources.LocatorJump_24

            GroupedListBox1.Items.Add(item)
        Next
        ' Forces the list to repaint with the new items.
        GroupedListBox1.Invalidate()
    End Sub

    ''' <summary>
    ''' Offers every project master with multi-select; each chosen master is added once to the
    ''' source of every edited function, and the shared list is then rebuilt.
    ''' </summary>
    Private Sub btnAddMaster_Click(sender As System.Object, e As EventArgs) Handles btnAddMaster.Click
        Dim FL As frmTool_GetFromList
        FL = New frmTool_GetFromList
        FL.ListBox1.Items.AddRange(
            CType(DirectCast(Session.Project, TBaseProject).GetAllVirtualMaster.ToArray(), Object()))
        FL.ListBox1.SelectionMode = SelectionMode.MultiExtended

        If FL.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            If FL.ListBox1.SelectedItems.Count > 0 Then
                For Each MasterObj As Object In FL.ListBox1.SelectedItems
                    For Each TempFunc As TFixtureFunction In FunctionList
                        ' The Contains check keeps a master from appearing twice in a source that
                        ' already held it.
                        If TempFunc.Source.VirtualMasters.Contains(DirectCast(MasterObj, TVirtualMaster)) = False Then
                            TempFunc.Source.VirtualMasters.Add(DirectCast(MasterObj, TVirtualMaster))
                        End If
                    Next
                Next

                ' Copy of FunctionList, since LoadVirtualMaster clears FunctionList before reading
                ' its argument.
                Dim tempList As New List(Of TFixtureFunction)

                tempList.AddRange(FunctionList.ToArray)
                LoadVirtualMaster(tempList)
            End If
        End If
        FL.Dispose()

    End Sub

    ''' <summary>
    ''' Removes the highlighted master from every edited source that holds it, then rebuilds the
    ''' shared list.
    ''' </summary>
    Private Sub btnDeleteMaster_Click(sender As System.Object, e As EventArgs) Handles btnDeleteMaster.Click

        Dim selectedItem As DControls.TGroupedListBoxItem = GroupedListBox1.Items(GroupedListBox1.SelectedIndex)

        If selectedItem Is Nothing = False Then
            For Each TempFunc As TFixtureFunction In FunctionList
                If TempFunc.Source.VirtualMasters.Contains(DirectCast(selectedItem.Tag, TVirtualMaster)) Then
                    TempFunc.Source.VirtualMasters.Remove(DirectCast(selectedItem.Tag, TVirtualMaster))
                End If
            Next
        End If

        ' Copy again, for the same reason as in btnAddMaster_Click.
        Dim tempList As New List(Of TFixtureFunction)
        tempList.AddRange(FunctionList.ToArray)
        LoadVirtualMaster(tempList)
    End Sub
#End Region

#Region " Profile "

    ''' <summary>
    ''' Opens the profile chooser preselected with the shared profile; on OK both the object and its
    ''' GUID are set on every edited function, the GUID read through a TBaseShowTime cast.
    ''' </summary>
    Private Sub btnGetProfile_Click(sender As System.Object, e As EventArgs) Handles btnGetProfile.Click
        Dim frm As New frmChooseProfile

        frm.SelectedProfile = TmpProfile
        If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            TmpProfile = frm.SelectedProfile

            For Each Func As TFixtureFunction In FunctionList
                Func.Profile = TmpProfile
                Func.ProfileGUID = DirectCast(TmpProfile, TBaseShowTime).GUID
            Next
            SelectProfile(TmpProfile)
        End If
        frm.Dispose()
    End Sub
    ''' <summary>
    ''' Profile shown in the dialog; Nothing when the edited functions have none or differ.
    ''' </summary>
    Private TmpProfile As TProfile

    ''' <summary>
    ''' Shows a profile's name and mix position, or clears those fields for Nothing, and hands the
    ''' same value to the preview control.
    ''' </summary>
    Private Sub SelectProfile(tprofile_1 As TProfile)
        If tprofile_1 Is Nothing = False Then
            TmpProfile = tprofile_1
            txtProfileName.Text = tprofile_1.Name

            ' ProfileMixposition 0 reads as pre Simulation; any other value reads as post.
            If CInt(tprofile_1.ProfileMixposition) = 0 Then
                lblPrePostSimu.Text = "Transform pre Simulation"
            Else
                lblPrePostSimu.Text = "Transform post Simulation"
            End If

        Else
            txtProfileName.Text = ""
            lblPrePostSimu.Text = ""
            TmpProfile = Nothing
        End If

        CtProfilePreview1.SetProfile(TmpProfile)

    End Sub

    ''' <summary>
    ''' After confirmation clears both the profile reference and the GUID, which becomes Guid.Empty,
    ''' on every edited function.
    ''' </summary>
    Private Sub btnDelProfile_Click(sender As System.Object, e As EventArgs) Handles btnDelProfile.Click
        If ShowMsgBox(MsgText_Remove_Profile,
                       MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Nothing) = DialogResult.Yes Then

            For Each Func As TFixtureFunction In FunctionList
                Func.Profile = Nothing
                Func.ProfileGUID = Guid.Empty
            Next
            TmpProfile = Nothing

            SelectProfile(TmpProfile)
        End If
    End Sub


#End Region

#Region "DMX "

    ''' <summary>
    ''' Runs when focus leaves the box. Val reads the leading number, giving 0 for empty text, and
    ''' the result is bounded to 0 and 255, stored as Integer on every edited function and written
    ''' back. E.g. "300" becomes 255, and "12.7" stays 12.7 in the box but stores 13. CInt rounds
    ''' half to even, so 12.5 would store 12.
    ''' </summary>
    Private Sub txtHome_Validating(sender As Object, e As CancelEventArgs) Handles txtHome.Validating
        Try
            Dim tmp1 As Single = MyHelper.Clamp(0, 255, CSng(Val(sender.text)))

            For Each Func As TFixtureFunction In FunctionList
                Func.DMXHomeValue = CInt(tmp1)
            Next

            txtHome.Text = CStr(tmp1)
        Catch
            ' Cancelling keeps focus in the box when the conversion throws.
            e.Cancel = True
        End Try
    End Sub

    ''' <summary>
    ''' Same parsing and bounds as txtHome_Validating, applied to the blackout value.
    ''' </summary>
    Private Sub txtBlackOut_Validating(sender As Object, e As CancelEventArgs) Handles txtBlackOut.Validating
        Try
            Dim tmp1 As Single = MyHelper.Clamp(0, 255, CSng(Val(sender.text)))

            For Each Func As TFixtureFunction In FunctionList
                Func.DMXBlackOutValue = CInt(tmp1)
            Next

            txtBlackOut.Text = CStr(tmp1)
        Catch
            e.Cancel = True
        End Try
    End Sub

    ''' <summary>
    ''' Same parsing and bounds as txtHome_Validating, applied to the highlight value.
    ''' </summary>
    Private Sub txtHighLight_Validating(sender As Object, e As CancelEventArgs) Handles txtHighLight.Validating
        Try
            Dim tmp1 As Single = MyHelper.Clamp(0, 255, CSng(Val(sender.text)))

            For Each Func As TFixtureFunction In FunctionList
                Func.DMXHighLightValue = CInt(tmp1)
            Next

            txtHighLight.Text = CStr(tmp1)
        Catch
            e.Cancel = True
        End Try
    End Sub

    ''' <summary>
    ''' Indeterminate means the functions still differ, so nothing is written until the user picks a
    ''' definite state; the flag also blocks writes during loading.
    ''' </summary>
    Private Sub chkBlackOut_CheckedChanged(sender As System.Object, e As EventArgs) Handles chkBlackOutEnabled.CheckedChanged
        If IgnoreControlChangedEvent = False Then
            If sender.CheckState() <> CheckState.Indeterminate Then
                For Each Func As TFixtureFunction In FunctionList
                    Func.BlackOutEnabled = sender.checked
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the blackout box, applied to HighLightEnabled.
    ''' </summary>
    Private Sub chkHighLightEnabled_CheckedChanged(sender As System.Object, e As EventArgs) Handles chkHighLightEnabled.CheckedChanged
        If IgnoreControlChangedEvent = False Then
            If sender.CheckState() <> CheckState.Indeterminate Then
                For Each Func As TFixtureFunction In FunctionList
                    Func.HighLightEnabled = sender.checked
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Index -1 marks mixed priorities and writes nothing; otherwise the selected name is parsed
    ''' back to the enum and set on every function.
    ''' </summary>
    Private Sub cmbChannelPrioritys_SelectedIndexChanged(sender As System.Object, e As EventArgs) Handles cmbPriority.SelectedIndexChanged
        If IgnoreControlChangedEvent = False Then
            If cmbPriority.SelectedIndex <> -1 Then
                For Each Func As TFixtureFunction In FunctionList
                    Func.Priority = CType([Enum].Parse(GetType(TFixtureFunction.ChannelPrioritys), CStr(cmbPriority.SelectedItem)), TFixtureFunction.ChannelPrioritys)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same Indeterminate and loading rules as the blackout box, applied to Snap.
    ''' </summary>
    Private Sub chkIsSnap_CheckedChanged(sender As System.Object, e As EventArgs) Handles chkIsSnap.CheckedChanged
        If IgnoreControlChangedEvent = False Then
            If sender.CheckState() <> CheckState.Indeterminate Then
                For Each Func As TFixtureFunction In FunctionList
                    Func.Snap = sender.checked
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same Indeterminate and loading rules as the blackout box, applied to HideInProgrammer.
    ''' </summary>
    Private Sub chkHideInProgrammer_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkHideInProgrammer.CheckedChanged
        If IgnoreControlChangedEvent = False Then
            If sender.CheckState() <> CheckState.Indeterminate Then
                For Each Func As TFixtureFunction In FunctionList
                    Func.HideInProgrammer = sender.checked
                Next
            End If
        End If
    End Sub


    ''' <summary>
    ''' Lists the features of the first edited function's source. For the chosen feature, each
    ''' function whose source contains that feature type gets Home from the feature's default
    ''' converted to raw, times 255 and bounded; e.g. raw 0.5 gives 127.5, which CInt rounds to 128.
    ''' </summary>
    Private Sub btnGetFeatureHome_Click(sender As Object, e As EventArgs) Handles btnGetFeatureHome.Click
        Dim list As List(Of TBaseFeature) = GetFeatureList()
        Dim sel As New frmTool_GetFromList

        sel.ListBox1.DataSource = list

        If sel.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            If Not sel.ListBox1.SelectedItem Is Nothing Then

                Dim Feature As TBaseFeature = DirectCast(sel.ListBox1.SelectedItem, TBaseFeature)
                Dim Value As Integer

                For Each Func As TFixtureFunction In FunctionList
                    If Func.Source.ContainsFeatureType(Feature.GetType) Then
                        ' Depends only on the chosen feature, so every matched function gets the
                        ' same value.
                        Dim nColorValue As Single = Feature.Conv_FeatureValue_To_RAW(Feature.Default_Value)

                        Value = CInt(MyHelper.Clamp(0, 255, nColorValue * 255))
                        Func.DMXHomeValue = Value
                    End If
                Next

                ' The box shows the last computed value and is not run through Validating here.
                txtHome.Text = CStr(Value)
            End If
        End If
        sel.Dispose()

    End Sub

    ''' <summary>
    ''' Same steps as btnGetFeatureHome_Click, writing the blackout value instead.
    ''' </summary>
    Private Sub btnGetFeatureBlackout_Click(sender As Object, e As EventArgs) Handles btnGetFeatureBlackout.Click
        Dim list As List(Of TBaseFeature) = GetFeatureList()
        Dim sel As New frmTool_GetFromList

        sel.ListBox1.DataSource = list

        If sel.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            If Not sel.ListBox1.SelectedItem Is Nothing Then

                Dim Feature As TBaseFeature = DirectCast(sel.ListBox1.SelectedItem, TBaseFeature)
                Dim Value As Integer

                For Each Func As TFixtureFunction In FunctionList
                    If Func.Source.ContainsFeatureType(Feature.GetType) Then
                        Dim nColorValue As Single = Feature.Conv_FeatureValue_To_RAW(Feature.Default_Value)

                        Value = CInt(MyHelper.Clamp(0, 255, nColorValue * 255))
                        Func.DMXBlackOutValue = Value
                    End If
                Next

                txtBlackOut.Text = CStr(Value)
            End If
        End If
        sel.Dispose()
    End Sub

    ''' <summary>
    ''' Same steps as btnGetFeatureHome_Click, writing the highlight value instead.
    ''' </summary>
    Private Sub btnGetFeatureHighLight_Click(sender As Object, e As EventArgs) Handles btnGetFeatureHighLight.Click
        Dim list As List(Of TBaseFeature) = GetFeatureList()
        Dim sel As New frmTool_GetFromList

        sel.ListBox1.DataSource = list

        If sel.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            If Not sel.ListBox1.SelectedItem Is Nothing Then

                Dim Feature As TBaseFeature = DirectCast(sel.ListBox1.SelectedItem, TBaseFeature)
                Dim Value As Integer

                For Each Func As TFixtureFunction In FunctionList
                    If Func.Source.ContainsFeatureType(Feature.GetType) Then
                        Dim nColorValue As Single = Feature.Conv_FeatureValue_To_RAW(Feature.Default_Value)

                        Value = CInt(MyHelper.Clamp(0, 255, nColorValue * 255))
                        Func.DMXHighLightValue = Value
                    End If
                Next

                txtHighLight.Text = CStr(Value)
            End If
        End If
        sel.Dispose()
    End Sub

    ''' <summary>
    ''' The group box follows the check box even during loading, because it is set before the flag
    ''' test; Indeterminate reads as Checked, so a mixed state leaves the group enabled.
    ''' </summary>
    Private Sub chkUserHightLight_CheckedChanged(sender As Object, e As EventArgs) Handles chkUserHightLight.CheckedChanged
        GroupBox3.Enabled = chkUserHightLight.Checked
        If IgnoreControlChangedEvent = False Then
            If sender.CheckState() <> CheckState.Indeterminate Then
                For Each Func As TFixtureFunction In FunctionList
                    Func.UserChangedHightLightValue = sender.checked
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the highlight box: GroupBox1 follows the check box before the flag test.
    ''' </summary>
    Private Sub chkUserBlackOut_CheckedChanged(sender As Object, e As EventArgs) Handles chkUserBlackOut.CheckedChanged
        GroupBox1.Enabled = chkUserBlackOut.Checked

        If IgnoreControlChangedEvent = False Then
            If sender.CheckState() <> CheckState.Indeterminate Then
                For Each Func As TFixtureFunction In FunctionList
                    Func.UserChangedBlackOutValue = sender.checked
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copied as Single into every edited function on each value change, including each arrow step.
    ''' </summary>
    Private Sub nudOffset_ValueChanged(sender As Object, e As EventArgs) Handles nudOffset.ValueChanged
        If IgnoreControlChangedEvent = False Then
            For Each Func As TFixtureFunction In FunctionList
                Func.ChannelOffset = CSng(nudOffset.Value)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Copied as Double into every edited function on each value change.
    ''' </summary>
    Private Sub nudDelay_ValueChanged(sender As Object, e As EventArgs) Handles nudDelay.ValueChanged
        If IgnoreControlChangedEvent = False Then
            For Each Func As TFixtureFunction In FunctionList
                Func.ChannelDelay = CDbl(nudDelay.Value)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Gibt alle Features für das erste Source Fixture zurück. Die Featurelist dient nur als Quelle, es kann also
    ''' nicht aufgrund der Fixture ID unterschieden werden.
    ''' </summary>
    ''' <returns></returns>
    Private Function GetFeatureList() As List(Of TBaseFeature)
        ' Empty when no functions are under edit, so the feature picker then lists nothing.
        Dim list As New List(Of TBaseFeature)

        If FunctionList.Count > 0 Then
            list.AddRange(FunctionList(0).Source.VisibleFeatures)
        End If

        Return list
    End Function

#End Region


    ''' <summary>
    ''' Enumerates alle Fixtures und Stellt sie gruppiert, nach Mischfunktionen dar.
    ''' </summary>
    Private Sub Initialize()
        ' Parameters gathered across all selected fixtures; each non-virtual source type under
        ' each parameter becomes one list entry holding the matching functions from every fixture.
        Dim paras As List(Of TFixtureParameter) = FixtureTools.GetParameter(_lstFixtures)
        Dim ListBoxItems As New List(Of TSourceView)

        For Each Para As TFixtureParameter In paras
            Dim SrcList As List(Of TSource_DMX) = FixtureTools.GetSourceTypesFromParameter(Para)

            For Each Src As TSource_DMX In SrcList

                If Not Src.IsVirtualSource Then

                    Dim ctrlDMX As New TSourceView
                    ctrlDMX.Source = Src

                    Dim FuncText As String = Src.Name
                    ' Sub-fixture 1 keeps the plain name; e.g. source "Dimmer" with SubFixtureID 3
                    ' is labelled "Dimmer.3".
                    If Src.SubFixtureID > 1 Then
                        FuncText &= "." & Src.SubFixtureID
                    End If
                    ctrlDMX.FixtureFunction = FuncText
                    ctrlDMX.FunctionList = FixtureTools.GetFixtureFunctions(_lstFixtures, Para, Src)

                    ListBoxItems.Add(ctrlDMX)
                End If
            Next
        Next

        ' Clearing the DataSource first drops the old binding and selection before the fresh list
        ' binds.
        Me.ListBox1.DataSource = Nothing
        Me.ListBox1.DataSource = ListBoxItems

    End Sub

#End Region

End Class
