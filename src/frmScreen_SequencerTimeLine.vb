' Declares the fields of a dockable sequencer timeline form, a DockContent from the WeifenLuo
' docking library. These fields are its context-menu items, separators and two table layout
' panels, its private working state and its user-facing message texts. Because the controls are
' declared WithEvents, handler methods in other parts of this partial class can attach to them
' through Handles clauses. Reference fields here start as Nothing and numeric fields start at zero
' until other code assigns them.
Imports WeifenLuo.WinFormsUI.Docking
Imports V3D

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmScreen_SequencerTimeLine
    Inherits DockContent

    ''' <summary>
    ''' Holds components that are disposed together with the form. It has no initializer, so it
    ''' stays Nothing unless something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToFrontToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToBackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The ToolStripSeparator fields draw dividing lines between neighbouring menu items.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CombineToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResolveCombineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditSceneToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditScenePathToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddDMXStreamToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddWDSStreamToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddReleaseItemToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddKeyframePropertyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MarkerTrackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MuteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditFixtureGroupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JumpToToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyLocatorRangeToSongpositionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Constant texts are fixed at compile time and are each tagged with LocalizedField, so this
    ''' text cannot be reassigned while the program runs.
    ''' </summary>
    <LocalizedField()>
    Private Const MSG_NO_SEQUENCE_LOADED As String = "No Sequence loaded"

    ''' <summary>
    ''' mSequence and mCurrentTrack start as Nothing until other code assigns them, so any code that
    ''' reads them before then gets Nothing.
    ''' </summary>
    Private mSequence As TSequence
    Private mEditorTool As TSequencerEditorBaseTool
    Private mIndex As Integer
    Private mCurrentTrack As TBaseTrack
    Private mTimeValue As Double
    Private mChaseManager As TChaseManager
    Private mProgrammerTools As TProgrammerTools
    Private mFadeMath As TFadeMath
    ''' <summary>
    ''' Point is a structure, so mMousePoint starts at (0, 0) rather than Nothing. mValue1 to
    ''' mValue3 start at 0, and mFlag starts at False.
    ''' </summary>
    Private mMousePoint As System.Drawing.Point
    Private mValue1 As Integer
    Private mValue2 As Integer
    Private mValue3 As Integer
    Private mFlag As Boolean

    ''' <summary>
    ''' Each message text is its own constant with its own LocalizedField tag.
    ''' </summary>
    <LocalizedField()>
    Private Const MSG_DELETE As String = "Delete"
    <LocalizedField()>
    Private Const MSG_EVENTS As String = "events?"
    <LocalizedField()>
    Private Const MSG_INSERT_TEXT As String = "Insert text"
    <LocalizedField()>
    Private Const MSG_INSERT_NEW_NAME As String = "Insert new Name"
    <LocalizedField()>
    Private Const MSG_REMOVE_FROM_SEQUENCE As String = "Remove from Sequence?"
    <LocalizedField()>
    Private Const MSG_NO_FIXTURES_SELECTED As String = "No Fixtures selected."
    <LocalizedField()>
    Private Const MSG_NOTHING_TO_STORE As String = "There is nothing to store."
    <LocalizedField()>
    Private Const MSG_INSERT_NEW_SCENE_NAME As String = "Insert new Scene Name"
    <LocalizedField()>
    Private Const MSG_NUMBER_OF_BEATS As String = "Number of beats between the locators"
End Class
