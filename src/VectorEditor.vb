''' <summary>
''' Edits a SlimDX.Vector3 through three InputLabels captioned X, Y and Z, placed in the columns of
''' TableLayoutPanel1. The configuration properties reach the labels only when UpdateEditorControls
''' rebuilds them. The constructor does this once with the defaults, so later changes need another
''' call. A user edit writes one component back by the label's Tag index and raises OnChangeValue.
''' Setting OutputValue only pushes the components into the labels and raises no event.
''' </summary>
Public Class VectorEditor

    Public Property HideCaptions As Boolean = False
    Public Property MinValue As Single = 0
    Public Property MaxValue As Single = 100
    Public Property UnitText As String = ""
    Public Property UseMeasurement As Boolean = False
    Public Property DecimalPlaces As Integer = 0
    Public Property InternalSize As Globals.InternalSize = Globals.InternalSize.CM
    Public Property Increment As Single = 1

    Public Event OnChangeValue(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' The labels are kept in component order, so list index, Tag and vector index all agree.
    ''' </summary>
    Dim lInputLabels As New List(Of DControls.InputLabel)
    Private vect_Output As SlimDX.Vector3
    Public Property OutputValue As SlimDX.Vector3
        Get
            Return vect_Output
        End Get
        Set(value As SlimDX.Vector3)
            ' Equal vectors are skipped. The labels are only refreshed once they exist.
            If value <> vect_Output Then
                vect_Output = value
                If lInputLabels.Count > 0 Then
                    ' This loop expects exactly the three labels that UpdateEditorControls
                    ' creates.
                    For i As Integer = 0 To 2
                        lInputLabels(i).Value = vect_Output(i)
                    Next
                End If
            End If

        End Set
    End Property

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.UpdateEditorControls()
    End Sub

    Public Sub UpdateEditorControls()
        ' Rebuilds all three labels. vect_Output is written into the new labels, so they show
        ' the current vector components.
        For Each lOld As DControls.InputLabel In lInputLabels
            ' The handler is detached before disposal so that a discarded label can no longer
            ' write into vect_Output.
            RemoveHandler lOld.AfterChangeValue, AddressOf lInputLabels_AfterChangeValue
            lOld.Dispose()
        Next
        lInputLabels.Clear()
        Me.TableLayoutPanel1.Controls.Clear()
        For i As Integer = 0 To 2
            Dim lI As New DControls.InputLabel
            lI.ValueAlignment = HorizontalAlignment.Left
            lI.ValueVerticalAlignment = StringAlignment.Center
            lI.CaptionAlignment = HorizontalAlignment.Left
            lI.CaptionVerticalAlignment = StringAlignment.Center

            lI.MinValue = MinValue
            lI.MaxValue = MaxValue
            lI.UnitText = UnitText
            lI.UseMeasurement = UseMeasurement
            lI.DecimalPlaces = DecimalPlaces
            lI.InternalSize = InternalSize
            lI.Increment = Increment
            lI.HideCaption = HideCaptions
            lI.Value = vect_Output(i)
            Select Case i
                Case 0
                    lI.Caption = "X: "
                Case 1
                    lI.Caption = "Y: "
                Case Else
                    lI.Caption = "Z: "
            End Select
            lI.Dock = DockStyle.Fill
            ' The Tag holds the component index, which the change handler reads back.
            lI.Tag = i
            AddHandler lI.AfterChangeValue, AddressOf lInputLabels_AfterChangeValue
            Me.lInputLabels.Add(lI)
            ' Label i goes into column i of row 0.
            TableLayoutPanel1.Controls.Add(lI, i, 0)
        Next
    End Sub

    Private Sub lInputLabels_AfterChangeValue(sender As Object)
        Dim lI As DControls.InputLabel = DirectCast(sender, DControls.InputLabel)
        ' The Vector3 field is updated in place through its indexer. For example, Tag 1 with Value
        ' 2.5 sets Y to 2.5. The value is narrowed to Single.
        vect_Output(CInt(lI.Tag)) = CSng(lI.Value)
        RaiseEvent OnChangeValue(Me, New EventArgs)

    End Sub
End Class
