' Partial half of a Windows Forms dialog that holds the designer-managed control fields, the
' disposal override and the constructor, plus the form's private working state. Construction
' builds the controls through InitializeComponent and then hands the finished form to
' V3D.Translator.TranslateForm. Disposal releases the designer component container before the base
' form is torn down.
Imports System.IO
Imports System.Security.Cryptography
Imports SlimDX.Windows
Imports System.Data.OleDb
Imports System.Windows.Forms.DataVisualization.Charting

Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.Printing

Imports Rentelin.Shared

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDatabaseManagement
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the component container
        ' throws.
        Try
            ' The container is released only on an explicit Dispose (disposing is True) and only
            ' when it was created, so a finalizer call never touches other managed objects.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base form's Dispose runs on every path, including after an exception in the Try
            ' block.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Erforderlich für den Windows Form-Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods bind to these controls with Handles clauses, and Friend
    ''' makes them reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents btnCheckRelease As System.Windows.Forms.Button
    Friend WithEvents btnCleanFTP As System.Windows.Forms.Button
    Friend WithEvents btnShowLocked As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colState As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblWorkFixtureName As System.Windows.Forms.Label
    Friend WithEvents txtWorkFixtureName As System.Windows.Forms.TextBox
    Friend WithEvents btnEndWork As System.Windows.Forms.Button
    Friend WithEvents btnBeginWork As System.Windows.Forms.Button
    Friend WithEvents btnGetWorkHour As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnShowWorkTime As System.Windows.Forms.Button
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvUser2 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    ''' <summary>
    ''' The time grid is a DevExpress GridControl, with dgvTimeView as its grid view, unlike the
    ''' standard DataGridView used for dgvUser2.
    ''' </summary>
    Friend WithEvents dgvTime As DevExpress.XtraGrid.GridControl
    Friend WithEvents dgvTimeView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents TableLayoutPanel10 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel11 As TableLayoutPanel
    Friend WithEvents btnExportTable As Button

#Region "Constructor"

    ''' <summary>
    ''' InitializeComponent must run first so that every control exists before the form is passed to
    ''' the translator.
    ''' </summary>
    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        V3D.Translator.TranslateForm(Me)
    End Sub
#End Region

#Region "Global variables"
    ''' <summary>
    ''' Shared means one value for all instances of this form, kept even after a form is closed; it
    ''' starts as an empty string.
    ''' </summary>
    Public Shared LastSelectedNode As String = ""
    Private dbengine As Rentelin.Shared.DBEngine
    Private dt As DataTable
    Private imglis As ImageList

    Private frmMain As frmMain
    Private currentUser As TUser

    ''' <summary>
    ''' The list is created with the form, so it is never Nothing, and it starts empty.
    ''' </summary>
    Private list_asset As New List(Of TDatabaseAsset)

    ''' <summary>
    ''' Starts explicitly as Nothing, meaning no tree node is selected yet.
    ''' </summary>
    Private select_node As TreeNode = Nothing

    ''' <summary>
    ''' Carries the LocalizedField attribute from V3D, and its text prompts the user to describe
    ''' their changes.
    ''' </summary>
    <V3D.LocalizedField()> Private Const cComment As String = "Please descripe your changes!"

    Private dirInfo As DirectoryInfo
    Private fInfo As FileInfo

    Private dlgPleaseWait As dlgPleaseWait

    Private carallonImport As TCarallonImport
    Private tmrMain As System.Windows.Forms.Timer

#End Region

End Class
