' Designer-backed user control whose constructor builds its child controls, passes itself to the
' V3D translator, then selects the first entry of the tab control, button group and three matrix
' option lists. Disposal frees the designer component container before the base control.
Imports System.Windows.Forms
Imports DControls
Imports V3D
Imports V3D.Depence
Imports V3D.Core_3D
Imports V3D.Modeling
Imports V3D.Objects
Imports V3D.Drivers_3D
Imports V3D.Renderer_3D
Imports V3D.CustomObjects
Imports V3D.Animation
Imports V3D.Printing
Imports System.ComponentModel
Imports Rentelin

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ArrangeTool
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel4 As System.Windows.Forms.Panel

    ''' <summary>
    ''' Starts as Nothing, and nothing in this part assigns it.
    ''' </summary>
    Public MySpline As V3D.Objects.TSpline3D = Nothing


    Public Sub New()

        InitializeComponent()

        V3D.Translator.TranslateControl(Me)

        TabControl1.SelectedIndex = 0
        SnButtonGroup1.SelectedIndex = 0

        cbMatrixOrientation.SelectedIndex = 0
        cbMatrixStartCorner.SelectedIndex = 0
        cbMatrixZOrder.SelectedIndex = 0
    End Sub 'New

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base control is disposed even if freeing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
