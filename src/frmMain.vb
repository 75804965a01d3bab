Imports System.IO
Imports V3D

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMain
  Inherits System.Windows.Forms.Form

  <LocalizedField()> Const MSG_ATMOSPHERE_NOT_FOUND = "Custom Atmosphere map not found!"
  <LocalizedField()> Const MSG_USER_NOT_REGISTERED = "User Not registered"
  <LocalizedField()> Const MSG_NO_LIBRARY_UPDATE_AVAILABLE = "Your Software and Library is already up to date."
  <LocalizedField()> Const MSG_NO_LIBRARY_UPDATE_TITLE = "No Update available"
  ''' <summary>
  ''' The vbCrLf splits the prompt into two lines in the dialog; keep the break if the text is
  ''' reworded.
  ''' </summary>
  <LocalizedField()> Const MSG_DO_YOU_WANT_TO_CLOSE = "You want to leave the Depence²" & vbCrLf &
                                                      "What should be done?"
  ''' <summary>
  ''' Several messages spell the product name with a superscript two, so this file must stay saved
  ''' in an encoding that preserves that character.
  ''' </summary>
  <LocalizedField()> Const MSG_EXIT_DEPENCE = "Exit Depence²"

  <LocalizedField()> Const MSG_DO_YOU_WANT_TO_CLOSE_PROJECT = "Do you want to close the current project?"
  <LocalizedField()> Const MSG_CLOSE_PROJECT = "Close"

  ''' <summary>
  ''' Some messages come in pairs of body text and title, such as MSG_UPLOAD_ASSET_SUCCSESS with
  ''' MSG_UPLOAD_ASSET_SUCCSESS_TITLE. Change both together so the text and the caption match.
  ''' </summary>
  <LocalizedField()> Const MSG_UPLOAD_ASSET_SUCCSESS = "Your Asset was successfully uploaded."
  <LocalizedField()> Const MSG_UPLOAD_ASSET_SUCCSESS_TITLE = "Upload Success"

  <LocalizedField()> Const MSG_DO_YOU_WANT_TO_DISCARD_CHANGES = "Do you really want to discard your changes on this asset?"
  <LocalizedField()> Const MSG_DISCARD_CHANGED = "Discard changes"


  <LocalizedField()> Const MSG_ERROR_NO_OBJECT_TO_SAVE = "You need at least one Object to save!"
  <LocalizedField()> Const MSG_ONE_ROOT_OBJECT_ERROR = "Only one root-object is allowed. Please delete or group objects."
  <LocalizedField()> Const MSG_ERROR = "Error"

  <LocalizedField()> Const MSG_NEED_LIGHT_OBJECT_ERROR = "You need to select the light Object first!"

  <LocalizedField()> Const MSG_HELP_FILE_NOT_FOUND = "Help File not found!"
  <LocalizedField()> Const MSG_FILE_NOT_FOUND = "File not found"

  <LocalizedField()> Const MSG_DO_YOU_WANT_TO_CLOSE_DEPENCE = "Do you want close Depence² ?"

  ''' <summary>
  ''' Until assigned, this field holds the enum default 0, which reads as Data.
  ''' </summary>
  Private _currScreen As CurrentScreen

  ''' <summary>
  ''' Fields declared with Dim in a class are Private. These paths start as Nothing, not as empty
  ''' strings, until assigned.
  ''' </summary>
  Dim mDBFilePath As String
  Dim mSettingFilePath As String
  Dim mProjectDirectory As String

  ''' <summary>
  ''' Database is a Public field, so any code holding the form can read or replace it. It is Nothing
  ''' until assigned.
  ''' </summary>
  Public Database As Rentelin.[Shared].DBEngine
  ''' <summary>
  ''' DirectoryInfo caches Exists and the timestamps from its first query. Call Refresh after the
  ''' directory is created, moved or deleted, or those properties keep reporting the old state.
  ''' </summary>
  Dim DirectoryProjectPath As DirectoryInfo

  Private _lastModel As V3D.Objects.T3DModel

  ''' <summary>
  ''' CurrentMaterial is Public and typed as the interface, so any IMaterial implementation can be
  ''' stored here. It is Nothing until set.
  ''' </summary>
  Public CurrentMaterial As V3D.IMaterial


  ''' <summary>
  ''' Each preview model starts as Nothing and stays so until created. Check for Nothing before
  ''' dereferencing one of them.
  ''' </summary>
  Dim PreviewShaderBall As V3D.Objects.T3DModel
  Dim PreviewRoundCube As V3D.Objects.T3DModel
  Dim PreviewCube As V3D.Objects.T3DModel
  Dim PreviewSphere As V3D.Objects.T3DModel
  Dim PreviewPlane As V3D.Objects.T3DModel
  Dim AssetMaterialball As V3D.Objects.T3DModel
  Dim CurrentAtmosphere As V3D.Objects.TAtmosphere
  Dim CurrentPreviewModel As V3D.Objects.T3DModel
  Dim PreviewModelLocked As Boolean
  Dim m_HumanTest As V3D.Objects.T3DModel
  Dim m_TestFloor As V3D.Objects.T3DCube
  Dim m_LatestOutputPath As String
  Dim CurrentProjectPath As String = ""

  Private TrussView As V3D.Objects.T3DModel

  ''' <summary>
  ''' This field is a plain Boolean that starts as False; it holds no timer of its own.
  ''' </summary>
  Dim tmrBlinkSubLine As Boolean

  'Wird vom Windows Form-Designer benötigt.
  Private components As System.ComponentModel.IContainer

End Class
