' Handles the main form's asset menus and tool bars. It creates, opens, saves and closes asset
' packages in three builder modes: fixture, model and material. It also switches the preview shape
' and the test environment, and passes most other menu items to the GUIAction3D and
' GUIActionControl helpers. Opening an asset follows one path: the file extension picks the mode
' and its bar panel, the old session closes, a session opens on the work project under
' m_LatestOutputPath, the mode's content loads, and load and selection events are raised.
' CurrentScreenMode and CurrentProjectPath are shared state: the save handlers take the writer and
' the target file from them, and an empty path turns Save into Save As. Key events on the form are
' passed on through TEvent.
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports Rentelin.SharedHelper
Imports VisioForge.Types
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraTreeList
Imports Newtonsoft.Json
Imports Rentelin.Shared
Imports Rentelin
Imports Rentelin.V3D
Imports System.Windows.Forms.DataVisualization

Partial Public Class frmMain
    Inherits Form

#Region "Toolstrip Asset"

    ''' <summary>
    ''' Starts an empty model asset by opening a session on the work project in model-builder mode.
    ''' DatabaseAsset is Nothing when the menu calls this; then no asset name is set and
    ''' Session.CurrentAsset becomes Nothing, which later enables Save As in the File menu. Clearing
    ''' CurrentProjectPath makes the first Save fall through to Save As.
    ''' </summary>
    Public Sub NewModelAsset(DatabaseAsset As TDatabaseAsset)
        TCommand.CurrentProgress = "Create new Asset..."
        CurrentProjectPath = ""
        SetWaitDirectory()


        ' CurrentScreenMode decides which save routine and file filter the Save handlers use, so
        ' it must say ModelMode before the user can save this asset.
        CurrentScreenMode = CurrentScreen.ModelMode
        If OpenSession(New IO.FileInfo(IO.Path.Combine(m_LatestOutputPath, "project.depence")), Core.SessionStartModes.ModelBuilder) Then
            ' A new PackageInfo replaces the session's, so no library GUID or name from an earlier
            ' asset carries over; Save As gives a new GUID when the chosen file does not exist
            ' yet.
            Core.Session.CurrentAssetPackageInfo = New V3D.PackageInfo
            Core.Session.CurrentAssetPackageInfo.PackageType = V3D.PackageType.Model
            If DatabaseAsset IsNot Nothing Then
                Core.Session.CurrentAssetPackageInfo.AssetName = DatabaseAsset.AssetName
            End If
            Core.Session.CurrentAsset = DatabaseAsset
            ModelBuilder_Init()
            ' Raised only after the session, package info and asset are set, so listeners see the
            ' new project in its final state.
            TEvent.Raise_AfterLoadProject(Core.Session.Project)
            TEvent.Raise_AfterSelectionChange(Me)

            ' Only the model builder bar panel stays visible; OpenAsset repeats this four-panel
            ' toggle for each mode.
            BarPanel_FixBuilder.Visible = False
            BarPanel_Main.Visible = False
            BarPanel_MaterialBuilder.Visible = False
            BarPanel_ModelBuilder.Visible = True
            BarPanel_ModelBuilder.BringToFront()

            DockPanel1.BringToFront()


            ' Resetting the undo history last keeps the setup steps out of the user's undo list.
            UndoRedo.UndoManager.Reset()
        Else
            ' When the session fails to open, CurrentScreenMode has already been set to ModelMode,
            ' but the bar panels stay as they were.
            MsgBox("Error on open Project " & m_LatestOutputPath)
        End If
    End Sub

    Private Sub ModelAssetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModelAssetToolStripMenuItem.Click
        NewModelAsset(Nothing)
    End Sub


    ''' <summary>
    ''' Opens an asset file in the builder that matches its extension. CurrentAsset is the database
    ''' entry the file came from, or Nothing when the user picked the file from disk. Example:
    ''' "Lamp.DMOD" is lower-cased to ".dmod", which picks ModelBuilder mode, ModelMode and the
    ''' model bar panel.
    ''' </summary>
    Public Sub OpenAsset(AFilename As String, CurrentAsset As TDatabaseAsset)

        TCommand.CurrentProgress = "Create new Asset..."

        ' FixtureBuilder is only a starting value: each accepted extension sets its own mode, and
        ' an unknown one exits before the value is used.
        Dim ImportType As SessionStartModes = Core.SessionStartModes.FixtureBuilder
        Dim fi As IO.FileInfo = New IO.FileInfo(AFilename)

        Select Case fi.Extension.ToLower
            Case ".dmod"
                ImportType = Core.SessionStartModes.ModelBuilder
                CurrentScreenMode = CurrentScreen.ModelMode
                BarPanel_FixBuilder.Visible = False
                BarPanel_Main.Visible = False
                BarPanel_MaterialBuilder.Visible = False
                BarPanel_ModelBuilder.Visible = True
                BarPanel_ModelBuilder.BringToFront()

            Case ".dmat"
                ImportType = Core.SessionStartModes.MaterialBuilder
                CurrentScreenMode = CurrentScreen.MaterialMode
                BarPanel_FixBuilder.Visible = False
                BarPanel_Main.Visible = False
                BarPanel_MaterialBuilder.Visible = True
                BarPanel_ModelBuilder.Visible = False
                BarPanel_MaterialBuilder.BringToFront()

            Case ".dfix"
                ImportType = Core.SessionStartModes.FixtureBuilder
                CurrentScreenMode = CurrentScreen.BuilderMode
                BarPanel_FixBuilder.Visible = True
                BarPanel_Main.Visible = False
                BarPanel_MaterialBuilder.Visible = False
                BarPanel_ModelBuilder.Visible = False
                BarPanel_FixBuilder.BringToFront()
            ' An unknown extension exits before CloseSession, so the current session and its work
            ' stay open.
            Case Else
                MsgBox("Unknow File type")
                Exit Sub
        End Select
        DockPanel1.BringToFront()

        ' Clearing the path before LoadProjectOrCreate makes it use the work project under
        ' m_LatestOutputPath. The old session is closed before the new one opens in the chosen
        ' builder mode.
        CurrentProjectPath = ""
        SetWaitDirectory()
        CloseSession()

        ' If this fails, the old session is already closed and the mode and bar panels are already
        ' switched, so the form is left without a loaded asset.
        If Not OpenSession(New IO.FileInfo(IO.Path.Combine(m_LatestOutputPath, "project.depence")), ImportType) Then
            MsgBox("Error on open Project " & m_LatestOutputPath)
            Exit Sub
        End If

        ' Stored before the mode-specific loading. FileAssetToolStripMenuItem_DropDownOpening
        ' later reads it to choose between Save As and the discard and upload items.
        Session.CurrentAsset = CurrentAsset

        ' CurrentScreenMode holds one value, so only one of the three blocks runs. Each block sets
        ' CurrentProjectPath to the opened file, so a later Save writes back to it without asking
        ' for a name.
        If CurrentScreenMode = CurrentScreen.BuilderMode Then
            GUIAction3D.FixtureBuilder_LoadFixture(fi)
            InitModelTest()
            CurrentProjectPath = fi.FullName
        End If

        ' Model mode runs ModelBuilder_Init first, then loads the file through the same fixture
        ' load routine that fixture mode uses.
        If CurrentScreenMode = CurrentScreen.ModelMode Then
            ModelBuilder_Init()
            GUIAction3D.FixtureBuilder_LoadFixture(fi)
            CurrentProjectPath = fi.FullName
        End If

        If CurrentScreenMode = CurrentScreen.MaterialMode Then
            ' Material files are not loaded into the scene. The material is imported through
            ' TPackageFile into CurrentMaterial, and the material test view is then set up.
            Dim p As New TPackageFile(Session.V3DEngine)
            CurrentMaterial = p.ImportMaterialFromPackage(fi)
            InitMaterialtest()
            CurrentProjectPath = fi.FullName
        End If

        ' Reads the package info from the file itself and replaces what the session held, so the
        ' LibraryGUID compared below is the one stored in the file.
        Session.CurrentAssetPackageInfo = V3D.TPackageFile.ReadPackageInfoFromFile(fi.FullName, False)

        TEvent.Raise_AfterLoadProject(Core.Session.Project)
        TEvent.Raise_AfterSelectionChange(Me)

        Me.Cursor = Cursors.Default
        swf_RestoreLayout()
        UndoRedo.UndoManager.Reset()

        ' Remembered so that the next open or save dialog starts in this file's folder.
        DirectoryProjectPath = New System.IO.DirectoryInfo(fi.Directory.FullName)

        ' When a database entry was given and its library GUID differs from the file's, the
        ' package info takes the entry's GUID and name, and the asset is saved at once. Because
        ' CurrentProjectPath was set above, that Save writes back into the opened file and does
        ' not open a dialog.
        If CurrentAsset IsNot Nothing Then
            If (CurrentAsset.LibraryGUID <> Core.Session.CurrentAssetPackageInfo.LibraryGUID) Then
                Core.Session.CurrentAssetPackageInfo.LibraryGUID = CurrentAsset.LibraryGUID
                Core.Session.CurrentAssetPackageInfo.AssetName = CurrentAsset.AssetName
                SaveAssetToolStripMenuItem_Click(Nothing, New EventArgs)
            End If
        End If

    End Sub

    ''' <summary>
    ''' DirectoryProjectPath falls back to the library folder the first time. Any accepted file is
    ''' opened with no database entry.
    ''' </summary>
    Private Sub OpenAssetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenAssetToolStripMenuItem.Click

        If DirectoryProjectPath Is Nothing Then DirectoryProjectPath = Globals.Folders.Path_AllLibrarys

        Dim d As New OpenFileDialog
        d.Filter = "Depence Asset File|*.dmod;*.dmat;*.dfix"
        d.InitialDirectory = DirectoryProjectPath.FullName
        If d.ShowDialog(Me) = DialogResult.OK Then OpenAsset(d.FileName, Nothing)

    End Sub

    ''' <summary>
    ''' Returns True only when the project has exactly one root object. Example: with no root
    ''' objects it shows MSG_ERROR_NO_OBJECT_TO_SAVE and returns False; with two it shows
    ''' MSG_ONE_ROOT_OBJECT_ERROR and returns False. Only the fixture and model saves call it;
    ''' material saves skip it.
    ''' </summary>
    Private Function AssetSavePreCheck() As Boolean
        Dim projs As List(Of V3D.Objects.TNullObject) = Session.Project.GetRootObjects

        If projs.Count = 0 Then
            MessageBox.Show(MSG_ERROR_NO_OBJECT_TO_SAVE, MSG_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            AssetSavePreCheck = False
            Exit Function
        ElseIf projs.Count > 1 Then
            MessageBox.Show(MSG_ONE_ROOT_OBJECT_ERROR, MSG_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            AssetSavePreCheck = False
            Exit Function
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' The mode sets both the file filter and whether AssetSavePreCheck runs; a failed check exits
    ''' before the dialog appears. If CurrentScreenMode matches none of the three cases, no filter
    ''' is set.
    ''' </summary>
    Private Sub SaveAsAssetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsAssetToolStripMenuItem.Click

        If DirectoryProjectPath Is Nothing Then DirectoryProjectPath = Globals.Folders.Path_AllLibrarys

        Dim d As New SaveFileDialog
        Select Case CurrentScreenMode
            Case CurrentScreen.BuilderMode
                d.Filter = "Depence Fixture File|*.dfix"
                If Not AssetSavePreCheck() Then Exit Sub
            Case CurrentScreen.ModelMode
                d.Filter = "Depence Model Asset|*.dmod"
                If Not AssetSavePreCheck() Then Exit Sub
            Case CurrentScreen.MaterialMode
                d.Filter = "Depence Material Asset|*.dmat"
        End Select
        d.InitialDirectory = DirectoryProjectPath.FullName

        If d.ShowDialog(Me) = DialogResult.OK Then
            Try
                Me.Cursor = Cursors.WaitCursor
                Dim fi As New IO.FileInfo(d.FileName)
                ' Only a file that does not exist yet gets a new library GUID. Saving over an
                ' existing file keeps the current GUID, so the asset keeps its library identity.
                If Not fi.Exists Then
                    Dim newLibGuid As String = Guid.NewGuid.ToString
                    Core.Session.CurrentAssetPackageInfo.LibraryGUID = newLibGuid
                End If
                ' The same mode value that picked the filter now picks the writer, so a model save
                ' always goes to a model file, and so on.
                Select Case CurrentScreenMode
                    Case CurrentScreen.BuilderMode
                        GUIAction3D.FixtureBuilder_SaveFixture(fi)
                    Case CurrentScreen.ModelMode
                        GUIAction3D.ModelBuilder_SaveModel(fi)
                    Case CurrentScreen.MaterialMode
                        GUIAction3D.MaterialBuider_SaveMaterial(fi, CurrentMaterial)
                End Select
                ' Set only after the writer returns, so a save that throws leaves
                ' CurrentProjectPath and the remembered folder unchanged.
                CurrentProjectPath = fi.FullName
                DirectoryProjectPath = New System.IO.DirectoryInfo(fi.Directory.FullName)
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' With no current path this hands over to Save As. Otherwise it writes to CurrentProjectPath
    ''' with the routine for the current mode. Fixture and model saves run AssetSavePreCheck first,
    ''' and a failed check skips the save after the check's own error message; material saves write
    ''' without a check.
    ''' </summary>
    Private Sub SaveAssetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAssetToolStripMenuItem.Click
        If CurrentProjectPath = "" Then
            SaveAsAssetToolStripMenuItem_Click(Nothing, New EventArgs)
        Else
            Select Case CurrentScreenMode
                Case CurrentScreen.BuilderMode
                    If AssetSavePreCheck() Then
                        GUIAction3D.FixtureBuilder_SaveFixture(New IO.FileInfo(CurrentProjectPath))
                    End If
                Case CurrentScreen.ModelMode
                    If AssetSavePreCheck() Then
                        GUIAction3D.ModelBuilder_SaveModel(New IO.FileInfo(CurrentProjectPath))
                    End If
                Case CurrentScreen.MaterialMode
                    GUIAction3D.MaterialBuider_SaveMaterial(New IO.FileInfo(CurrentProjectPath), CurrentMaterial)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Closes the session. If a builder team user is logged in, it also logs out, disables the
    ''' menus and reopens the database management window.
    ''' </summary>
    ''' <summary>
    ''' Signs the builder's team user out; the database window signs in again from the certificate.
    ''' </summary>
    Private Sub AssetBuilderTeamLogout()
        ' Only the User on AssetBuilderUser is cleared; the AssetBuilderUser object itself stays.
        AssetBuilderUser.User = Nothing
    End Sub

    ''' <summary>
    ''' The session closes in every case. The team steps run only when a builder team user is signed
    ''' in: that user is signed out, the menus are turned off with MenueEnabled(False), and the
    ''' database management window opens with Database.
    ''' </summary>
    Private Sub CloseAssetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseAssetToolStripMenuItem.Click
        CloseSession()
        If AssetBuilderUser IsNot Nothing AndAlso AssetBuilderUser.User IsNot Nothing Then
            AssetBuilderTeamLogout()
            MenueEnabled(False)

            Dim d As New frmDatabaseManagement
            d.Show(Me, Database)
        End If
    End Sub


    ''' <summary>
    ''' Closes the main form.
    ''' </summary>
    Private Sub CloseToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CloseToolStripMenuItem1.Click
        Close()
    End Sub

#End Region

#Region "Load default 3D Objects"

    ''' <summary>
    ''' Shows the round cube as the preview shape. The five shape buttons share this sequence: it
    ''' returns at once while PreviewModelLocked is True, shows one shape and hides the other four,
    ''' moves the current material onto that shape, updates the check marks, and selects the shape.
    ''' </summary>
    Private Sub btnRoundCube_Click(sender As Object, e As EventArgs) Handles btnRoundCube.Click
        If PreviewModelLocked = True Then
            Exit Sub
        End If

        ' HardInvisible leaves exactly one of the five preview shapes visible.
        PreviewCube.HardInvisible = True
        PreviewSphere.HardInvisible = True
        PreviewShaderBall.HardInvisible = True
        PreviewPlane.HardInvisible = True
        PreviewRoundCube.HardInvisible = False
        ' The material must be read from CurrentPreviewModel before CurrentPreviewModel is
        ' reassigned. In the other order, the new shape would get its own old material instead of
        ' the one being edited.
        PreviewRoundCube.Material = CurrentPreviewModel.Material
        CurrentPreviewModel = PreviewRoundCube
        btnRoundCube.Checked = True
        btnShaderBall.Checked = False
        btnSphere.Checked = False
        btnPlane.Checked = False
        btnCube.Checked = False
        ' CurrentMaterial is re-read from the new shape, which now holds the material the previous
        ' shape had.
        CurrentMaterial = CurrentPreviewModel.Material
        ' The selection is replaced by the shown shape alone, so the settings views show that
        ' shape.
        Session.Project.SelectionManager.Selection_Clear(Me, False)
        Session.Project.SelectionManager.Selection_Add(Me, CurrentPreviewModel, True)
        ' Sort lists are refreshed after the visibility and selection changes above.
        Session.Project.UpdateSortLists()
    End Sub

    ''' <summary>
    ''' Shows the shader ball, using the same sequence as btnRoundCube_Click.
    ''' </summary>
    Private Sub btnShaderBall_Click(sender As Object, e As EventArgs) Handles btnShaderBall.Click
        If PreviewModelLocked = True Then
            Exit Sub
        End If


        PreviewCube.HardInvisible = True
        PreviewSphere.HardInvisible = True
        PreviewShaderBall.HardInvisible = False
        PreviewPlane.HardInvisible = True
        PreviewRoundCube.HardInvisible = True
        ' Reads the material before CurrentPreviewModel changes, as in btnRoundCube_Click.
        PreviewShaderBall.Material = CurrentPreviewModel.Material
        CurrentPreviewModel = PreviewShaderBall
        btnRoundCube.Checked = False
        btnShaderBall.Checked = True
        btnSphere.Checked = False
        btnPlane.Checked = False
        btnCube.Checked = False
        CurrentMaterial = CurrentPreviewModel.Material
        Session.Project.SelectionManager.Selection_Clear(Me, False)
        Session.Project.SelectionManager.Selection_Add(Me, CurrentPreviewModel, True)
        Session.Project.UpdateSortLists()
    End Sub

    ''' <summary>
    ''' Shows the cube, using the same sequence as btnRoundCube_Click.
    ''' </summary>
    Private Sub btnCube_Click(sender As Object, e As EventArgs) Handles btnCube.Click
        If PreviewModelLocked = True Then
            Exit Sub
        End If

        PreviewCube.HardInvisible = False
        PreviewSphere.HardInvisible = True
        PreviewShaderBall.HardInvisible = True
        PreviewPlane.HardInvisible = True
        PreviewRoundCube.HardInvisible = True
        PreviewCube.Material = CurrentPreviewModel.Material
        CurrentPreviewModel = PreviewCube
        btnRoundCube.Checked = False
        btnShaderBall.Checked = False
        btnSphere.Checked = False
        btnPlane.Checked = False
        btnCube.Checked = True
        CurrentMaterial = CurrentPreviewModel.Material
        Session.Project.SelectionManager.Selection_Clear(Me, False)
        Session.Project.SelectionManager.Selection_Add(Me, CurrentPreviewModel, True)
        Session.Project.UpdateSortLists()
    End Sub

    ''' <summary>
    ''' Shows the sphere, using the same sequence as btnRoundCube_Click.
    ''' </summary>
    Private Sub btnSphere_Click(sender As Object, e As EventArgs) Handles btnSphere.Click
        If PreviewModelLocked = True Then
            Exit Sub
        End If

        PreviewCube.HardInvisible = True
        PreviewSphere.HardInvisible = False
        PreviewShaderBall.HardInvisible = True
        PreviewPlane.HardInvisible = True
        PreviewRoundCube.HardInvisible = True
        PreviewSphere.Material = CurrentPreviewModel.Material
        CurrentPreviewModel = PreviewSphere
        btnRoundCube.Checked = False
        btnShaderBall.Checked = False
        btnSphere.Checked = True
        btnPlane.Checked = False
        btnCube.Checked = False
        CurrentMaterial = CurrentPreviewModel.Material
        Session.Project.SelectionManager.Selection_Clear(Me, False)
        Session.Project.SelectionManager.Selection_Add(Me, CurrentPreviewModel, True)
        Session.Project.UpdateSortLists()
    End Sub

    ''' <summary>
    ''' Shows the plane, using the same sequence as btnRoundCube_Click.
    ''' </summary>
    Private Sub btnPlane_Click(sender As Object, e As EventArgs) Handles btnPlane.Click
        If PreviewModelLocked = True Then
            Exit Sub
        End If

        PreviewCube.HardInvisible = True
        PreviewSphere.HardInvisible = True
        PreviewShaderBall.HardInvisible = True
        PreviewPlane.HardInvisible = False
        PreviewRoundCube.HardInvisible = True
        PreviewPlane.Material = CurrentPreviewModel.Material
        CurrentPreviewModel = PreviewPlane
        btnRoundCube.Checked = False
        btnShaderBall.Checked = False
        btnSphere.Checked = False
        btnPlane.Checked = True
        btnCube.Checked = False
        CurrentMaterial = CurrentPreviewModel.Material
        Session.Project.SelectionManager.Selection_Clear(Me, False)
        Session.Project.SelectionManager.Selection_Add(Me, CurrentPreviewModel, True)
        Session.Project.UpdateSortLists()
    End Sub

    ''' <summary>
    ''' Adds the fixture builder's commands (template builder, hot track, fixture to moving head)
    ''' to its tool bar, once.
    ''' </summary>
    Private Sub CreateRibbonMenu_Fixturebuilder()
        ' Only the first button's key is checked. Once it is present, later calls return at once
        ' and add no duplicate buttons.
        If ToolStrip2.Items.ContainsKey("btnTemplateBuilder") Then Return
        ' A ToolStripButton click passes EventArgs, so each lambda calls its handler with Nothing
        ' for the ItemClickEventArgs parameter. The handlers do not read it.
        ToolStrip2.Items.Add(New ToolStripButton(Translator.GetTranslation("Template Builder"), Nothing, Sub(s, e) Toolstrip_FixBuilder_ButtonClick(s, Nothing), "btnTemplateBuilder"))
        ToolStrip2.Items.Add(New ToolStripButton(Translator.GetTranslation("Hot Track"), Nothing, Sub(s, e) Toolstrip_FixBuilder_HotTrack(s, Nothing), "btnHotTrack"))
        ToolStrip2.Items.Add(New ToolStripButton(Translator.GetTranslation("Fixture to Moving Head"), Nothing, Sub(s, e) Toolstrip_FixBuilder_FixtureToMovingHead(s, Nothing), "btnFixtureToMovingHead"))
    End Sub

    ''' <summary>
    ''' Opens the template builder window without blocking, with a new TTemplateGenerator.
    ''' </summary>
    Private Sub Toolstrip_FixBuilder_ButtonClick(sender As Object, e As ItemClickEventArgs)
        Dim t As New TTemplateGenerator
        Dim d As New frmTemplateBuilder
        d.Show(Me, t)
    End Sub

    Private Sub Toolstrip_FixBuilder_HotTrack(sender As Object, e As ItemClickEventArgs)
        Core.GUIAction3D.HotTrackTool()
    End Sub

    Private Sub Toolstrip_FixBuilder_FixtureToMovingHead(sender As Object, e As ItemClickEventArgs)
        ' Makes a moving head template from the project's first fixture.
        TTemplateGenerator.CreateMovingHeadTemplate(Session.Project.AllFixtures(0), Session.Project)
    End Sub

#End Region

#Region "Carlation"
    Private Sub CarllaonToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CarllaonToolStripMenuItem.Click
    End Sub
    ''' <summary>
    ''' Asks for an ID, then imports that fixture into the project's first fixture and the current
    ''' package info. A NotSupportedException is shown as a warning and returns before any name is
    ''' changed.
    ''' </summary>
    Private Sub ImportSingleFixtureToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportSingleFixtureToolStripMenuItem.Click
        Dim whatStillFixtureId As String = AskDepenceMsgDlg("Carallon ID", "", "", False)
        Try
            CarallonImporter.ImportFixture(New Carallon.TImporter(Globals.Folders.Path_Carallon), Session.V3DEngine, whatStillFixtureId, Session.Project.AllFixtures(0), Session.CurrentAssetPackageInfo)
        Catch ex As NotSupportedException
            ShowMsgBox(ex.Message, MsgBoxStyle.Exclamation, "Carallon")
            Return
        End Try

        ' After a successful import, the asset's name and manufacturer are copied from the
        ' imported fixture. The change event lets the builder views refresh.
        Session.CurrentAssetPackageInfo.AssetName = Session.Project.AllFixtures(0).Name
        Session.CurrentAssetPackageInfo.AssetManufacturer = Session.Project.AllFixtures(0).Manufacturer

        TEvent.Raise_AssetBuilderFixtureChanged(Me)
    End Sub

    ''' <summary>
    ''' Writes the photometric test export to the CSV file the user picks; nothing happens if the
    ''' dialog is cancelled.
    ''' </summary>
    Private Sub PhotometricTestExportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PhotometricTestExportToolStripMenuItem.Click
        Dim dlg As New SaveFileDialog
        dlg.Filter = "CSV|*.csv"

        If dlg.ShowDialog = DialogResult.OK Then
            CarallonImporter.PhotometricTestExport(dlg.FileName)
        End If
    End Sub

#End Region

#Region "Import"

    ''' <summary>
    ''' The three template imports work the same way: the chosen file is loaded into the project's
    ''' first fixture, with the fixed 1.0F argument. Cancelling the dialog does nothing.
    ''' </summary>
    Private Sub ImportMovingHead3DTemplateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportMovingHead3DTemplateToolStripMenuItem.Click

        Dim dlg As New OpenFileDialog
        If dlg.ShowDialog() = DialogResult.OK Then
            Dim fi As New IO.FileInfo(dlg.FileName)
            TTemplateGenerator.ImportMovingHeadFromFile(Session.Project.AllFixtures(0), Session.Project, fi, 1.0F)
        End If
    End Sub

    Private Sub ImportScanner3DTemplateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportScanner3DTemplateToolStripMenuItem.Click
        Dim dlg As New OpenFileDialog
        If dlg.ShowDialog() = DialogResult.OK Then
            Dim fi As New IO.FileInfo(dlg.FileName)
            TTemplateGenerator.ImportScannerFromFile(Session.Project.AllFixtures(0), Session.Project, fi, 1.0F)
        End If
    End Sub

    Private Sub ImportSpot3DTemplateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportSpot3DTemplateToolStripMenuItem.Click
        Dim dlg As New OpenFileDialog
        If dlg.ShowDialog() = DialogResult.OK Then
            Dim fi As New IO.FileInfo(dlg.FileName)
            TTemplateGenerator.ImportSpotFromFile(Session.Project.AllFixtures(0), Session.Project, fi, 1.0F)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' All three items are turned off first, so they stay off when there is no session. With a
    ''' session, Save As is on only for assets not opened from the database, and discard and upload
    ''' are on only for database assets, so one side is always off.
    ''' </summary>
    Private Sub FileAssetToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles FileAssetToolStripMenuItem.DropDownOpening
        SaveAsAssetToolStripMenuItem.Enabled = False
        DiscardMyChangesAndCloseAssetToolStripMenuItem.Enabled = False
        UploadCloseAssetToolStripMenuItem.Enabled = False
        If Session IsNot Nothing Then
            SaveAsAssetToolStripMenuItem.Enabled = (Session.CurrentAsset Is Nothing)
            DiscardMyChangesAndCloseAssetToolStripMenuItem.Enabled = (Session.CurrentAsset IsNot Nothing)
            UploadCloseAssetToolStripMenuItem.Enabled = (Session.CurrentAsset IsNot Nothing)
        End If
    End Sub

    ''' <summary>
    ''' The check mark is flipped here, then copied to the global flag that the fixture builder
    ''' reads.
    ''' </summary>
    Private Sub btnDisableDMX_Click(sender As Object, e As EventArgs) Handles btnDisableDMX.Click
        Me.btnDisableDMX.Checked = Not Me.btnDisableDMX.Checked
        Globals.TGlobal.FixtureBuilderDMXDisabled = Me.btnDisableDMX.Checked
    End Sub

#Region "Testroom"

    ''' <summary>
    ''' The three test room items act as a radio group: each one sets the room model and the
    ''' atmosphere visibility and checks only itself. NeedUpdateFilteredLists tells the engine to
    ''' rebuild its lists after the visibility change.
    ''' </summary>
    Private Sub NoTestroomToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NoTestroomToolStripMenuItem.Click
        'Remove terrain and atmoshpehere
        TestroomModel.HardInvisible = True
        TestAtmosphere.HardInvisible = True
        NoTestroomToolStripMenuItem.Checked = True
        IndoorTestroomToolStripMenuItem.Checked = False
        OutdoorTestareaToolStripMenuItem.Checked = False
        Core.Session.V3DEngine.NeedUpdateFilteredLists = True
    End Sub

    Private Sub OutdoorTestareaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OutdoorTestareaToolStripMenuItem.Click
        'Remove terrain and add atmoshpehere
        TestroomModel.HardInvisible = True
        TestAtmosphere.HardInvisible = False
        IndoorTestroomToolStripMenuItem.Checked = False
        NoTestroomToolStripMenuItem.Checked = False
        OutdoorTestareaToolStripMenuItem.Checked = True
        Core.Session.V3DEngine.NeedUpdateFilteredLists = True
    End Sub

    Private Sub IndoorTestroomToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IndoorTestroomToolStripMenuItem.Click
        'Add terrain and remove atmoshpehere
        TestroomModel.HardInvisible = False
        TestAtmosphere.HardInvisible = True
        IndoorTestroomToolStripMenuItem.Checked = True
        NoTestroomToolStripMenuItem.Checked = False
        OutdoorTestareaToolStripMenuItem.Checked = False
        Core.Session.V3DEngine.NeedUpdateFilteredLists = True
    End Sub

#End Region

#Region "LED Editor"

    ''' <summary>
    ''' Only the first selected object is checked. With nothing selected, nothing happens; if that
    ''' object is not a TLight, an error message is shown instead of the editor.
    ''' </summary>
    Private Sub btnLEDEditor_Click(sender As Object, e As EventArgs) Handles btnLEDEditor.Click
        ' Is the first selected object a light?
        If Session.Project.SelectionManager.SelectedObjects.Count > 0 Then
            If TypeOf Session.Project.SelectionManager.SelectedObjects.Values.ElementAtOrDefault(0) Is V3D.Objects.TLight Then

                Dim le As New frmLEDEditor(DirectCast(Session.Project.SelectionManager.SelectedObjects.Values.ElementAtOrDefault(0), V3D.Objects.TLight))
                le.Show(Me)
            Else
                AskDepenceMsgDlg(MSG_NEED_LIGHT_OBJECT_ERROR)
            End If
        End If
    End Sub

#End Region

#Region "Settings"

    ''' <summary>
    ''' Opens network settings as a modal dialog.
    ''' </summary>
    Private Sub NetworkSettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NetworkSettingsToolStripMenuItem.Click
        Dim d As New frmNetworkSettings
        d.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sends the engine's current render settings to the settings panel through an event, not a
    ''' dialog.
    ''' </summary>
    Private Sub RenderSettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RenderSettingsToolStripMenuItem.Click
        TEvent.Raise_DisplayExternalObjectInSettings(Me, New Object() {Core.Session.V3DEngine.CurrentRenderSettings}, True)

    End Sub

#End Region

#Region "Realizzer"

    ''' <summary>
    ''' Passes these imports to GUIAction3D.
    ''' </summary>
    Private Sub ImportRealizzerOneProjectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportRealizzer1ProjectToolStripMenuItem.Click
        GUIAction3D.ImportRealizzerOneProject()
    End Sub

    Private Sub ImportDepence1ProjectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportDepence1ProjectToolStripMenuItem.Click
        GUIAction3D.ImportDepenceOneProject()
    End Sub

#End Region

#Region "PreView"

    ''' <summary>
    ''' Saves a screenshot through GUIAction3D.
    ''' </summary>
    Private Sub RenderImageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RenderImageToolStripMenuItem.Click
        GUIAction3D.SaveScreenShot()
    End Sub

    Private Sub SaveImageToolStripMenuItem1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub FixtureHangToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FixtureHangToolStripMenuItem.Click
        GUIAction3D.FixtureHangTool()
    End Sub

#End Region

#Region "Selection"

    ''' <summary>
    ''' The selection items are on only when something is selected. The filter submenu is cleared
    ''' and rebuilt each time the menu opens, so it lists the types in the current scene without
    ''' piling up old entries.
    ''' </summary>
    Private Sub SelectionToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles SelectionToolStripMenuItem.DropDownOpening
        If Session IsNot Nothing Then
            Dim v As Boolean = (Session.Project.SelectionManager.SelectedObjects.Count > 0)
            FilterByTypeToolStripMenuItem.Enabled = v
            InverseOrderToolStripMenuItem.Enabled = v
            OddToolStripMenuItem.Enabled = v
            EvenToolStripMenuItem.Enabled = v
            ClearSelectionToolStripMenuItem.Enabled = v

            FilterByTypeToolStripMenuItem.DropDownItems.Clear()

            FilterByTypeToolStripMenuItem.DropDownItems.AddRange(GUIAction3D.GetFilterSelectionToolStripItems(False).ToArray)
        End If
    End Sub

    Private Sub InverseOrderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InverseOrderToolStripMenuItem.Click
        GUIAction3D.InverseSelectionOrder()
    End Sub

    Private Sub OddToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OddToolStripMenuItem.Click
        GUIAction3D.OddSelection()
    End Sub

    Private Sub EvenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EvenToolStripMenuItem.Click
        GUIAction3D.EvenSelection()
    End Sub

    Private Sub ClearSelectionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearSelectionToolStripMenuItem.Click
        ' Clears the selection; this call passes True, while the preview shape handlers pass
        ' False.
        Session.Project.SelectionManager.Selection_Clear(Me, True)
    End Sub

#End Region

#Region "Debug"
    ''' <summary>
    ''' Shows mesh memory in KB (bytes divided by 1024) and texture memory in MB (bytes divided by
    ''' 1024 twice). CInt rounds half to even, so 1536 mesh bytes give 1.5, shown as 2 KB, and
    ''' 3145728 texture bytes show as 3 MB.
    ''' </summary>
    Private Sub GetMemoryUsageInfoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GetMemoryUsageInfoToolStripMenuItem.Click
        Dim r As V3D.ProjectRessourceUsage = Session.Project.GetMemoryConsumption
        MsgBox("" &
               "Polygon Count: " & r.PolygonCount & vbCrLf &
               "Mesh Memory Usage: " & CInt(r.MeshMemoryUsage / 1024) & " KB" & vbCrLf &
               "Texture Memory Usage: " & CInt(r.TextureMemoryUsage / 1024 / 1024) & " MB" & vbCrLf)
    End Sub
#End Region

#Region "Add new Objects"
    ''' <summary>
    ''' Each menu item in this region adds one scene object of the given V3D type through
    ''' GUIAction3D.AddSceneObject with the same two True flags.
    ''' </summary>
    Private Sub Import3DModelToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles Import3DModelToolStripMenuItem1.Click
        GUIAction3D.Import3DModellFromFile(True, True)
    End Sub

    Private Sub CubeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CubeToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(V3D.Objects.T3DCube), True, True)
    End Sub

    Private Sub SphereToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SphereToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(V3D.Objects.T3DSphere), True, True)
    End Sub

    Private Sub CylinderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CylinderToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(V3D.Objects.T3DCylinder), True, True)
    End Sub

    Private Sub PlaneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PlaneToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(V3D.Objects.T3DPlane), True, True)
    End Sub

    Private Sub DiscToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DiscToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(V3D.Objects.T3DDisc), True, True)
    End Sub

    Private Sub TubeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TubeToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(V3D.Objects.T3DTube), True, True)
    End Sub

    Private Sub SweepNurbsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SweepNurbsToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(V3D.Objects.T3DSweepNurbs), True, True)
    End Sub

    Private Sub ExtrudeNurbsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExtrudeNurbsToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(V3D.Objects.T3DExtrudeNurbs), True, True)
    End Sub

    Private Sub LoftNurbsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoftNurbsToolStripMenuItem.Click
        GUIAction3D.AddSceneObject(GetType(V3D.Objects.T3DLoftNurbs), True, True)
    End Sub

    Private Sub ReflectionProbeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReflectionProbeToolStripMenuItem.Click
        ' The bitwise And equals RenderSDK only when every bit of that module flag is set in the
        ' licensed modules. Otherwise the missing module dialog opens and no probe is added.
        If (Globals.D2Dng.Modules And Globals.Modules.RenderSDK) = Globals.Modules.RenderSDK Then
            GUIAction3D.AddSceneObject(GetType(V3D.Objects.TReflectionProbe), True, True)
        Else
            dlgMissingModule.ShowMe(Me, Globals.Modules.RenderSDK)
        End If
    End Sub

    Private Sub CameraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CameraToolStripMenuItem.Click
        ' The returned object is assigned to a TRTSCamera variable so NoCameraInterpolation can be
        ' set on the new camera.
        Dim cam As V3D.Objects.TRTSCamera = GUIAction3D.AddSceneObject(GetType(V3D.Objects.TRTSCamera), True, True)
        cam.NoCameraInterpolation = True
    End Sub

    Private Sub CreateEnvironmentToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreateEnvironmentToolStripMenuItem.Click
        ' Gated by the same RenderSDK module test as the reflection probe.
        If (Globals.D2Dng.Modules And Globals.Modules.RenderSDK) = Globals.Modules.RenderSDK Then
            GUIAction3D.CreateEnvironment()
        Else
            dlgMissingModule.ShowMe(Me, Globals.Modules.RenderSDK)
        End If
    End Sub

    ''' <summary>
    ''' Create Environment is on when the project lacks an atmosphere or a terrain; it is off only
    ''' when both exist. With no session, the item keeps its last state.
    ''' </summary>
    Private Sub ObjectsToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles ObjectsToolStripMenuItem.DropDownOpening

        If Session IsNot Nothing Then
            CreateEnvironmentToolStripMenuItem.Enabled = ((Session.Project.AllAtmospheres.Count = 0) Or (Session.Project.AllTerrains.Count = 0))
        End If


    End Sub

#End Region

#Region "Patch"

    ''' <summary>
    ''' The patch items pass on to the GUIActionControl and GUIAction3D dialogs and imports.
    ''' </summary>
    Private Sub ChannelSettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChannelSettingsToolStripMenuItem.Click
        GUIActionControl.ShowChannelSettings(Me)
    End Sub

    ' Multipatch
    Private Sub ManagedMultipatchToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ManagedMultipatchToolStripMenuItem.Click
        GUIActionControl.ShowMultiPatchManager(Me)
    End Sub

    Private Sub ImportPatchFromGrandMAToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportPatchFromGrandMAToolStripMenuItem.Click
        GUIAction3D.ImportPatchFromMA()
    End Sub

#End Region

    ''' <summary>
    ''' Opens the about dialog as modal.
    ''' </summary>
    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        Dim d As New dlgAbout
        d.ShowDialog(Me)
    End Sub

#Region "Team"
    ''' <summary>
    ''' The team items pass on to GUIActionControl for sign-in, management and sign-out.
    ''' </summary>
    Private Sub LoginToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoginToolStripMenuItem.Click
        GUIActionControl.ShowTeamLoginDialog()
    End Sub

    Private Sub ManagerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ManagerToolStripMenuItem.Click
        GUIActionControl.ShowTeamManagerDialog()
    End Sub

    Private Sub LogoutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LogoutToolStripMenuItem.Click
        GUIActionControl.TeamLogout()
    End Sub
#End Region

#Region "NDI Stream"
    ''' <summary>
    ''' Opens the video sources window without blocking.
    ''' </summary>
    Private Sub VideoSourcesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VideoSourcesToolStripMenuItem.Click
        Dim dlg As New frmVideoSources
        dlg.Show(Me)
    End Sub
#End Region

    Private Sub WorkSpaceSelector_Load(sender As Object, e As EventArgs) Handles WorkSpaceSelector.Load

    End Sub

    Private Sub ResetToDefault_Click(sender As Object, e As EventArgs)
        Session.ScreenManager.ResetNew()
    End Sub

#Region "MVR Import"

    ''' <summary>
    ''' MVR and glTF patch imports are handled entirely by GUIAction3D.
    ''' </summary>
    Private Sub ImportMVRFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportMVRFileToolStripMenuItem.Click
        GUIAction3D.ImportMVRFile()
    End Sub

    Private Sub ImportPatchFromGlTFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportPatchFromGlTFToolStripMenuItem.Click
        GUIAction3D.ImportPatchFromglTF()
    End Sub

    ''' <summary>
    ''' Ctrl+Shift+Alt+F12 shows or hides the debug menu. Every key-up, including that one, is then
    ''' passed on as an application event.
    ''' </summary>
    Private Sub frmMain_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F12 And e.Shift And e.Control And e.Alt Then
            DebugToolStripMenuItem.Visible = Not DebugToolStripMenuItem.Visible
        End If
        TEvent.Raise_Application_KeyUp(sender, e)
    End Sub

    ''' <summary>
    ''' The base call runs first, so the form's own KeyDown handlers see the key before the
    ''' application-wide event is raised.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        TEvent.Raise_Application_KeyDown(Me, e)
    End Sub

    ''' <summary>
    ''' Key presses are passed on unchanged as an application event.
    ''' </summary>
    Private Sub frmMain_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        TEvent.Raise_Application_KeyPress(sender, e)
    End Sub


#End Region

End Class
