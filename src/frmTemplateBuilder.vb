' Dialog that holds a template generator and shows a 3D engine view whose camera switches between
' ISO, top and front through a three-button group, followed by plain data holders for database
' assets, users, time-clock entries, history events and FTP access. Show must be called to open
' the form: it stores the generator, binds the view to the session engine, adds the buttons in
' index order and then blocks as a modal dialog.
Imports Rentelin.V3D

Public Class frmTemplateBuilder
    Public Builder As TTemplateGenerator

    Public Sub New()
        InitializeComponent()
        Translator.TranslateForm(Me)
    End Sub

    Sub Show(owner As Form, _Builder As TTemplateGenerator)
        Builder = _Builder
        RVC.InitView(Core.Session.V3DEngine) : RVC.View.ShowLineal = True
        ' Buttons must be added in this order, since btnView_OnChangeSelectedIndex maps index 0, 1
        ' and 2 to ISO, Top and Front.
        btnView.Items.Add(New DControls.ButtonGroupItem("3D")) 'Ansichtsbuttons erzeugen
        btnView.Items.Add(New DControls.ButtonGroupItem("Top"))
        btnView.Items.Add(New DControls.ButtonGroupItem("Front"))
        ' Index 1 is the second button added, so the form starts on Top.
        btnView.SelectedIndex = 1
        Me.ShowDialog(owner)
    End Sub

    'View umschalten
    Private Sub btnView_OnChangeSelectedIndex(sender As Object, e As System.EventArgs) Handles btnView.OnChangeSelectedIndex
        ' An index outside 0 to 2 leaves the camera mode unchanged.
        Select Case btnView.SelectedIndex
            Case 0 : RVC.View.Camera.ViewMode = Defines.TViewMode.ISO 'ISO

            Case 1 'Top
                RVC.View.Camera.ViewMode = Defines.TViewMode.Top

            Case 2
                RVC.View.Camera.ViewMode = Defines.TViewMode.Front
        End Select
    End Sub

    Private Sub PartList_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles PartList.SelectedIndexChanged

    End Sub
End Class


Public Class TDatabaseAsset
    Public LibraryGUID As String = ""
    Public AssetTypeGUID As String = ""
    Public AssetName As String = ""
    Public CategoryGUID As String = ""
    Public CarallonIdent As String = ""
    Public EditStateGUID As String = ""
    Public LockedFrom As String = ""
    Public TAGS As String = ""
    Public Informations As String = ""
    Public PriorityLevel As Integer = 0
    Public Detailed3DModel As Integer = 0
    Public CorrectPhotometrics As Integer = 0
    Public Filename As String = ""
    Public Filesize As UInt32 = 0
    Public VisibleFor As Rentelin.Cloud.AssetLibrary.AssetVisibleFor
    ''' <summary>
    ''' The library GUID is the only value given at construction, and the other string fields start
    ''' empty.
    ''' </summary>
    Public Sub New(LibGUID As String)
        LibraryGUID = LibGUID
    End Sub
End Class

Public Class TUser
    Public GUID As String
    Public Username As String
    Public Initials As String
    Public AssetManagement As Integer
    Public UserRequests As Integer
    Public Report As Integer
    Public EditCategories As Integer
    Public Administrator As Integer
    Public Active As Integer
    Public Registred As Integer = 0
    ''' <summary>
    ''' Only GUID and Registred get values here, and the other fields keep their type defaults until
    ''' set.
    ''' </summary>
    Public Sub New(_GUID As String)
        GUID = _GUID
    End Sub
End Class


Public Class TTimeCLockItem
    Public UserGUID As String
    Public StampDateTime As DateTime
    Public Status As Integer
    Public Comment As String = ""
End Class

Public Class THistoryEvent
    ''' <summary>
    ''' Each new event gets a fresh random GUID as its identifier.
    ''' </summary>
    Public GUID As String = System.Guid.NewGuid.ToString
    Public LibraryGUID As String
    Public EventType As HistoryEventType
    Public EventDate As DateTime
    Public UserItent As String
    Public Description As String
End Class

Public Class TFTPAccess
    Public Server As String
    Public Username As String
    Public Password As String
End Class
