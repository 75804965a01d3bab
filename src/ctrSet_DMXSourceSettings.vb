' A user control that edits one or more DMX sources at once. Assigning Current_DMXSources stores
' the list and RefreshPage loads the controls from the first entry, with bSkipEvents set so that
' loading does not trigger the change handlers. Each handler then writes its value into every
' entry, except the names, which go only to the first entry. Most handlers raise EntryChanged.
' Parameter and sub-fixture changes also call TEvent.Raise_AfterSelectionChange.
Imports V3D

Public Class ctrSet_DMXSourceSettings

#Region "Attributes"

    ''' <summary>
    ''' The entries being edited; the handlers write into these entries directly.
    ''' </summary>
    Private list_DMXSources As List(Of TSource_DMX)

    Public Event EntryChanged(sender As Object, e As EventArgs)

    ''' <summary>
    ''' True while RefreshPage fills the controls, so their change events neither write values back
    ''' nor raise notifications.
    ''' </summary>
    Private bSkipEvents As Boolean = False

#End Region

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        ComboBox1.Items.Clear()
        ' The enum names are added in declaration order, because SelectedIndex is later stored
        ' directly as Parameter and the item position stands for the enum member.
        For Each tname In System.Enum.GetNames(GetType(Globals.PARAMETER_TYPES))
            ComboBox1.Items.Add(tname)
        Next

    End Sub

    ''' <summary>
    ''' There is no getter; assigning the list immediately reloads the page.
    ''' </summary>
    Public WriteOnly Property Current_DMXSources() As List(Of TSource_DMX)
        Set(value As List(Of TSource_DMX))
            list_DMXSources = value
            RefreshPage()
        End Set
    End Property

    Private Sub RefreshPage()
        If list_DMXSources Is Nothing = False Then

            bSkipEvents = True

            ' The grid is cleared, then given every entry's Function at once, so it shows the
            ' properties those objects share.
            PG1.SelectedObject = Nothing

            Dim pgList As New List(Of TFixtureFunction)
            For Each ds As TSource_DMX In list_DMXSources
                pgList.Add(ds.Function)
            Next
            PG1.SelectedObjects = pgList.ToArray

            ' Only the first entry decides the displayed slot type, slots, sub-fixture and
            ' parameter; for example, an 8-bit first entry shows NB1 and hides NB2.
            If list_DMXSources(0).SlotType = TSource_DMX.SlotTypes.C08bit Then
                rb1.Checked = True
                NB1.Visible = True
                NB2.Visible = False
            ElseIf list_DMXSources(0).SlotType = TSource_DMX.SlotTypes.C16bit Then
                rb2.Checked = True
                NB1.Visible = True
                NB2.Visible = True
            End If

            ' Math.Max lifts a stored 0 to 1 before it is shown.
            NB1.Value = Math.Max(1, list_DMXSources(0).Slot1)
            NB2.Value = Math.Max(1, list_DMXSources(0).Slot2)
            nudSubFix.Value = list_DMXSources(0).SubFixtureID

            ComboBox1.SelectedIndex = list_DMXSources(0).Parameter

            ' With several entries the name boxes are disabled and left unloaded, since the names
            ' are written to the first entry only.
            If list_DMXSources.Count > 1 Then
                txtShortName.Enabled = False
                txtName.Enabled = False

            Else
                txtShortName.Text = list_DMXSources(0).ShortName
                txtName.Text = list_DMXSources(0).Name

                txtName.Enabled = True
                txtShortName.Enabled = True
            End If

            bSkipEvents = False

        End If

    End Sub

    ''' <summary>
    ''' Shared by both radio buttons; whichever one is now checked sets NB2's visibility and the
    ''' slot type of every entry.
    ''' </summary>
    Private Sub rb1_CheckedChanged(sender As Object, e As EventArgs) Handles rb1.CheckedChanged, rb2.CheckedChanged

        If Not bSkipEvents Then

            If list_DMXSources Is Nothing = False Then

                For Each ds In list_DMXSources
                    If rb1.Checked Then
                        NB1.Visible = True
                        NB2.Visible = False
                        ds.SlotType = TSource_DMX.SlotTypes.C08bit
                    ElseIf rb2.Checked Then
                        NB1.Visible = True
                        NB2.Visible = True
                        ds.SlotType = TSource_DMX.SlotTypes.C16bit
                    End If
                Next

                RaiseEvent EntryChanged(Me, New EventArgs)

            End If

        End If

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

        ' An index of -1 means no selection, so Parameter is never set to -1.
        If (bSkipEvents = False) AndAlso (ComboBox1.SelectedIndex <> -1) Then

            For Each ds As TSource_DMX In list_DMXSources
                ds.Parameter = ComboBox1.SelectedIndex
            Next

            ' Announced through TEvent rather than EntryChanged.
            TEvent.Raise_AfterSelectionChange(Me)

        End If

    End Sub

    Private Sub txtName_TextChanged(sender As Object, e As EventArgs) Handles txtName.TextChanged
        If (bSkipEvents = False) Then
            ' Each keystroke updates the first entry's name, while EntryChanged waits until the
            ' box validates.
            list_DMXSources(0).Name = sender.text

        End If

    End Sub

    ''' <summary>
    ''' This raises a single notification when focus leaves, after all the keystroke updates have
    ''' already been stored.
    ''' </summary>
    Private Sub txtName_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtName.Validating
        If bSkipEvents = False Then
            RaiseEvent EntryChanged(Me, New EventArgs)
        End If
    End Sub
    
    Private Sub txtShortName_TextChanged(sender As Object, e As EventArgs) Handles txtShortName.TextChanged
        If bSkipEvents = False Then
            list_DMXSources(0).ShortName = sender.text
        End If

    End Sub

    Private Sub txtShortName_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtShortName.Validating
        If bSkipEvents = False Then
            RaiseEvent EntryChanged(Me, New EventArgs)
        End If
    End Sub
    
    Private Sub NB1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NB1.ValueChanged

        If bSkipEvents = False Then
            For Each ds As TSource_DMX In list_DMXSources
                ' Slot numbers are kept at 1 or more; a value of 0 is stored as 1.
                ds.Slot1 = Math.Max(1, NB1.Value)
            Next

            RaiseEvent EntryChanged(Me, New EventArgs)
        End If
    End Sub

    Private Sub NB2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NB2.ValueChanged

        If bSkipEvents = False Then
            For Each ds As TSource_DMX In list_DMXSources
                ds.Slot2 = Math.Max(1, NB2.Value)
            Next

            RaiseEvent EntryChanged(Me, New EventArgs)
        End If
    End Sub
    
    ''' <summary>
    ''' A sub-fixture change raises both EntryChanged and the TEvent notification.
    ''' </summary>
    Private Sub nudSubFix_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudSubFix.ValueChanged

        If bSkipEvents = False Then
            For Each ds As TSource_DMX In list_DMXSources
                ds.SubFixtureID = nudSubFix.Value
            Next

            RaiseEvent EntryChanged(Me, New EventArgs)
            TEvent.Raise_AfterSelectionChange(Me)
        End If
    End Sub

End Class
