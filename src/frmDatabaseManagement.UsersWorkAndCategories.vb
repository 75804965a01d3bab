' Manages users, the work time clock and the asset category tree on the database management form.
' Show must run first: it stores the main form and database, loads currentUser, sets which tabs
' that user's rights reveal, builds the tree, and fills the user, work and time views before
' showing the window. Both user grids keep each row's DataRow in Tag, and SelectedUserGUID reads
' the GUID back from it. The category tree is rebuilt from flat rows in repeated passes. Its
' context menu appears only for users with the EditCategories right.
Imports System.IO

Imports DevExpress.XtraGrid.Views.Grid
Imports Rentelin.Shared
Imports Rentelin.SharedHelper
Imports Globals

Partial Public Class frmDatabaseManagement
    Inherits System.Windows.Forms.Form

    Private database As DBEngine
    ''' <summary>
    ''' Read once in Show from the database.
    ''' </summary>
    Private editStatusTable As DataTable
    Private folderImages As ImageList

    Private mainForm As frmMain
    ''' <summary>
    ''' Set while the tree is built, when a row's GUID equals LastSelectedNode. After the build it
    ''' is selected and expanded.
    ''' </summary>
    Private nodeToSelect As TreeNode
    ''' <summary>
    ''' Holds the most recent context menu, so it can be disposed when a new one is built and when
    ''' the form closes.
    ''' </summary>
    Private treeMenu As ContextMenuStrip

    ''' <summary>
    ''' Order matters here. database must be set before LoadUser, and currentUser must be loaded
    ''' before the tab visibility and Show_WorkFixture read its rights.
    ''' </summary>
    Sub Show(_MainForm As frmMain, _DB As DBEngine)
        mainForm = _MainForm
        database = _DB

        TreeView1.AllowDrop = True

        ' ModulesToImageIndex returns the indices 0 to 4, which follow the order of these Add
        ' calls.
        folderImages = New ImageList
        folderImages.ColorDepth = ColorDepth.Depth32Bit
        folderImages.ImageSize = New Size(16, 16)
        folderImages.Images.Add(My.Resources.folder)
        folderImages.Images.Add(My.Resources.folder_stage)
        folderImages.Images.Add(My.Resources.folder_fountain)
        folderImages.Images.Add(My.Resources.folder_fx)
        folderImages.Images.Add(My.Resources.folder_animate)

        TreeView1.ImageList = folderImages


        currentUser = DataBaseAction.LoadUser(database, Core.AssetBuilderUser.GUID)
        lbUsername.Text = currentUser.Username

        ' Tabs 2 to 5 follow the user's rights, and both 4 and 5 depend on Administrator.
        ' CalculateTabs runs after the visibility changes so the selector lays out only the
        ' visible items.
        LinedTabSelector1.Items(2).Visible = database.IntToBool(currentUser.UserRequests)
        LinedTabSelector1.Items(3).Visible = database.IntToBool(currentUser.Report)
        LinedTabSelector1.Items(4).Visible = database.IntToBool(currentUser.Administrator)
        LinedTabSelector1.Items(5).Visible = database.IntToBool(currentUser.Administrator)
        LinedTabSelector1.CalculateTabs()

        editStatusTable = DataBaseAction.ReadEditStatusTable(database)

        FillTreeList()
        LoadOpenAssets()


        ' A one-pixel fixed item size with flat buttons hides the page headers. Pages are switched
        ' in code instead.
        TabControl1.Appearance = TabAppearance.FlatButtons
        TabControl1.ItemSize = New Size(0, 1)
        TabControl1.SizeMode = TabSizeMode.Fixed


        Show_Users()

        Show_WorkFixture()


        Show_WorkTime()

        ' The form is shown as an owned window of the main form only after every view is filled.
        MyBase.Show(_MainForm)
    End Sub

    ''' <summary>
    ''' Lists the users in the columns of the user page and of the time record page; each row's Tag
    ''' keeps its DataRow.
    ''' </summary>
    Private Sub Show_Users()
        Dim users As DataTable = DataBaseAction.ReadUserTable(database)
        ' Both grids get the same rows in the same order. btnShowWorkTime relies on this to use a
        ' DGV_User row index in dgvUser2.
        For Each grid As DataGridView In {DGV_User, dgvUser2}
            grid.Rows.Clear()
            For Each user As DataRow In users.Rows
                ' Rows.Add returns the new row's index, which is used to attach the DataRow as
                ' Tag.
                grid.Rows(grid.Rows.Add(user("Username"), user("Initials"), CBool(user("Active")), CBool(user("R_Administrator")))).Tag = user
            Next
        Next
    End Sub

    ''' <summary>
    ''' A user who has begun work can only end it, and the other way round.
    ''' </summary>
    Private Sub Show_WorkFixture()
        ' Registred is stored as an integer and converted through IntToBool. Show_WorkFixture is
        ' called again after each begin or end so the buttons follow it.
        Dim working As Boolean = database.IntToBool(currentUser.Registred)
        btnBeginWork.Enabled = Not working
        btnEndWork.Enabled = working
        txtWorkFixtureName.Enabled = working
    End Sub

    ''' <summary>
    ''' Shows the current user's time clock entries of this month.
    ''' </summary>
    Private Sub Show_WorkTime()
        dgvTime.DataSource = New TAssetBuilderTimeClock(database, currentUser).GetTable(currentUser.GUID, Now.Year, Now.Month)
    End Sub

    ''' <summary>
    ''' The GUID of the user in the grid's current row, "" when there is none.
    ''' </summary>
    Private Function SelectedUserGUID(grid As DataGridView) As String
        ' Callers treat "" as no selection and do nothing.
        If grid.CurrentRow Is Nothing OrElse grid.CurrentRow.Tag Is Nothing Then Return ""
        Return CType(grid.CurrentRow.Tag, DataRow)("GUID").ToString
    End Function

    Private Sub btnAddUser_Click(sender As Object, e As EventArgs) Handles btnAddUser.Click
        ' A new user starts with AssetManagement and Active set to 1. It is saved only if EditUser
        ' returns True.
        Dim user As New TUser(Guid.NewGuid.ToString) With {.AssetManagement = 1, .Active = 1}
        If EditUser(user) Then
            DataBaseAction.SaveUser(database, user)
            Show_Users()
        End If
    End Sub

    Private Sub btnEditUser_Click(sender As Object, e As EventArgs) Handles btnEditUser.Click
        Dim userGUID As String = SelectedUserGUID(DGV_User)
        If userGUID = "" Then Exit Sub
        ' The user is reloaded from the database by GUID, not taken from the grid row. A Nothing
        ' result skips editing.
        Dim user As TUser = DataBaseAction.LoadUser(database, userGUID)
        If user IsNot Nothing AndAlso EditUser(user) Then
            DataBaseAction.SaveUser(database, user)
            Show_Users()
        End If
    End Sub

    ''' <summary>
    ''' Asks for the name, the initials and the rights as six digits 0 or 1 (asset management,
    ''' user requests, report, edit categories, administrator, active), e.g. "100101". False, and
    ''' the user unchanged, when a prompt is cancelled or the digits do not fit.
    ''' </summary>
    Private Function EditUser(user As TUser) As Boolean
        Dim name As String = InputBox("User name", , user.Username)
        ' InputBox returns "" on Cancel, so a cancelled or empty name aborts before anything
        ' changes. Empty initials are accepted.
        If name = "" Then Return False
        Dim initials As String = InputBox("Initials", , user.Initials)
        ' The default joins the current values in prompt order. For example, 1, 0, 0, 1, 0, 1
        ' shows as "100101".
        Dim rights As String = InputBox("Rights as 0 or 1: asset management, user requests, report, edit categories, administrator, active", ,
                                        String.Concat(user.AssetManagement, user.UserRequests, user.Report, user.EditCategories, user.Administrator, user.Active))
        ' The pattern demands exactly six characters, each 0 or 1. "10010" and "1001012" fail, and
        ' the user stays unchanged because no assignment has happened yet.
        If Not rights Like "[01][01][01][01][01][01]" Then Return False
        user.Username = name
        user.Initials = initials
        ' Each character goes through Val. For "100101" this gives AssetManagement 1, UserRequests
        ' 0, Report 0, EditCategories 1, Administrator 0 and Active 1.
        user.AssetManagement = Val(rights(0)) : user.UserRequests = Val(rights(1)) : user.Report = Val(rights(2))
        user.EditCategories = Val(rights(3)) : user.Administrator = Val(rights(4)) : user.Active = Val(rights(5))
        Return True
    End Function

    ''' <summary>
    ''' Writes the selected user's certificate (*.abc): the user's GUID and this database's
    ''' connection, which the program reads at start to log the user in.
    ''' </summary>
    Private Sub btnUSerCert_Click(sender As Object, e As EventArgs) Handles btnUSerCert.Click
        Dim userGUID As String = SelectedUserGUID(DGV_User)
        If userGUID = "" Then Exit Sub
        Dim dlg As New SaveFileDialog With {.Filter = "Asset Builder Certificate|*.abc"}
        If dlg.ShowDialog(Me) = DialogResult.OK Then
            Dim cert As New AssetBuilderCertificate With {.GUID = userGUID, .DB_ConnectionString = database.ConnectionString}
            cert.ToFile(dlg.FileName)
        End If
    End Sub

    Private Sub btnBeginWork_Click(sender As Object, e As EventArgs) Handles btnBeginWork.Click
        ' Call is needed because a Visual Basic statement cannot begin with New. The buttons and
        ' this month's table are refreshed from currentUser afterwards.
        Call New TAssetBuilderTimeClock(database, currentUser).BeginWork()
        Show_WorkFixture()
        Show_WorkTime()
    End Sub

    Private Sub btnEndWork_Click(sender As Object, e As EventArgs) Handles btnEndWork.Click
        ' The fixture worked on and the description of the changes make up the comment.
        Call New TAssetBuilderTimeClock(database, currentUser).EndWork(Trim(txtWorkFixtureName.Text & " " & InputBox(cComment)))
        Show_WorkFixture()
        Show_WorkTime()
    End Sub

    Private Sub btnGetWorkHour_Click(sender As Object, e As EventArgs) Handles btnGetWorkHour.Click
        ' Covers only the current user and the current month. Format with two decimals turns 7.5
        ' into "7.50 h".
        Dim hours As Double = New TAssetBuilderTimeClock(database, currentUser).GetUserTime(currentUser.GUID, Now.Year, Now.Month)
        MsgBox(Format(hours, "0.00") & " h")
    End Sub

    ''' <summary>
    ''' Opens the time record page on the user selected in the user page.
    ''' </summary>
    Private Sub btnShowWorkTime_Click(sender As Object, e As EventArgs) Handles btnShowWorkTime.Click
        If DGV_User.CurrentRow Is Nothing Then Exit Sub
        ' The selector and the TabControl use the same index for the time record page, so both are
        ' set to 5.
        LinedTabSelector1.SelectedIndex = 5
        TabControl1.SelectedIndex = 5
        dgvUser2.CurrentCell = dgvUser2.Rows(DGV_User.CurrentRow.Index).Cells(0)
        ' The handler is called directly so the table loads even when setting CurrentCell does not
        ' change the selection and no event is raised.
        dgvUser2_SelectionChanged(dgvUser2, EventArgs.Empty)
    End Sub

    Private Sub dgvUser2_SelectionChanged(sender As Object, e As EventArgs) Handles dgvUser2.SelectionChanged
        Dim userGUID As String = SelectedUserGUID(dgvUser2)
        ' The clock object is created for currentUser, but the table is read for the user selected
        ' in dgvUser2.
        If userGUID <> "" Then dgvTime.DataSource = New TAssetBuilderTimeClock(database, currentUser).GetTable(userGUID, Now.Year, Now.Month)
    End Sub

    Private Sub btnExportTable_Click(sender As Object, e As EventArgs) Handles btnExportTable.Click
        Dim dlg As New SaveFileDialog With {.Filter = "Text|*.txt"}
        ' Exports the grid view of the time table, not the DataGridView, to a text file.
        If dlg.ShowDialog(Me) = DialogResult.OK Then dgvTimeView.ExportToText(dlg.FileName)
    End Sub

    ''' <summary>
    ''' Maps a category's module value to an index in folderImages. Any value not listed, including
    ''' combined flags, gets 0, the plain folder.
    ''' </summary>
    Private Function ModulesToImageIndex(ByVal moduleValue As Modules) As Integer
        Select Case moduleValue
            Case Modules.Sound
                Return 4
            Case Modules.Graphics
                Return 1
            Case Modules.Build3D
                Return 2
            Case Modules.Animate
                Return 3
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' A child can be placed only once its parent's node exists. For rows listed as B, A, root,
    ''' where root is A's parent and A is B's parent, the first pass places root, the second A and
    ''' the third B. Placed rows are removed after each pass, not during it, because the For loop
    ''' indexes catAll.
    ''' </summary>
    Private Sub FillTreeList()
        Dim catAll As New List(Of DataRow)
        Dim catHandled As New List(Of DataRow)
        Dim list As New List(Of TreeNode)
        ' Reset so a node from an earlier build is never selected.
        nodeToSelect = Nothing


        For Each row As DataRow In DataBaseAction.GetCategorys(database).Rows
            catAll.Add(row)
        Next


        Do While catAll.Count <> 0
            For i As Integer = 0 To catAll.Count - 1
                Dim row = catAll(i)

                If AddCategoryToTree(list, row) Then
                    catHandled.Add(row)
                End If
            Next

            ' Rows whose parent can never be placed are left out of the tree.
            If catHandled.Count = 0 Then Exit Do


            For Each row In catHandled
                catAll.Remove(row)
            Next
            catHandled.Clear()
        Loop


        ' Only roots are added to the TreeView, because children already hang under their parent
        ' nodes. Sort then orders the nodes by Text.
        TreeView1.Nodes.Clear()
        For Each n As TreeNode In list
            If CType(n.Tag, DataRow)("ParentGUID").ToString() = "" Then
                TreeView1.Nodes.Add(n)
            End If
        Next
        TreeView1.Sort()


        ' A Nothing value leaves no node selected.
        TreeView1.SelectedNode = nodeToSelect

        If nodeToSelect IsNot Nothing Then nodeToSelect.Expand()
    End Sub

    ''' <summary>
    ''' Returns True when the row is placed. An empty ParentGUID makes a root. Otherwise the row
    ''' goes under the first node in list whose GUID matches. Every placed node is also added to
    ''' list so later rows can find it as their parent.
    ''' </summary>
    Private Function AddCategoryToTree(list As List(Of TreeNode), row As DataRow) As Boolean
        Dim n As New TreeNode(CStr(row("Category")))
        n.Tag = row
        Dim level As Integer = CInt(row("Level"))
        n.ImageIndex = ModulesToImageIndex(CType(level, Modules))
        ' A new node is built each time the row is tried, so nodeToSelect keeps the node from the
        ' last attempt.
        If row("GUID") = LastSelectedNode Then nodeToSelect = n


        If row("ParentGUID").ToString() = "" Then
            list.Add(n)
            Return True

        Else
            For Each node In list
                Dim row1 = CType(node.Tag, DataRow)
                If row("ParentGUID") = row1("GUID") Then
                    node.Nodes.Add(n)
                    list.Add(n)
                    Return True
                End If
            Next
        End If

        Return False
    End Function

    Private Sub TreeView1_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles TreeView1.MouseUp
        ' The menu is offered only when the current user has the EditCategories right.
        If e.Button = MouseButtons.Right And database.IntToBool(currentUser.EditCategories) Then
            If treeMenu IsNot Nothing Then treeMenu.Dispose()
            Dim menu As New ContextMenuStrip()
            treeMenu = menu

            menu.Items.Add("Add new Node", Nothing, AddressOf NewNode_Click)

            ' Items that act on a node are added only when a node is selected, since each handler
            ' reads TreeView1.SelectedNode.
            If TreeView1.SelectedNode IsNot Nothing Then
                menu.Items.Add("Rename Node", Nothing, AddressOf Rename_Click)
                menu.Items.Add("Delete Node", Nothing, AddressOf DeleteNode_Click)
                menu.Items.Add("-")
                menu.Items.Add("Import Asset From File...", Nothing, AddressOf ImportAssets_Click)
                menu.Items.Add("Import Assets from Folder...", Nothing, AddressOf ImportDirectory_Click)
                menu.Items.Add("-")
                menu.Items.Add("Set Category Module requirement recursive", Nothing, AddressOf SetCategoryLevelRecursive_Click)
            End If

            ' Control.MousePosition is in screen coordinates, which is what ContextMenuStrip.Show
            ' expects here.
            menu.Show(Control.MousePosition)
        End If
    End Sub

    Private Sub frmDatabaseManagement_TreeMenuFormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If treeMenu IsNot Nothing Then
            treeMenu.Dispose()
            treeMenu = Nothing
        End If
    End Sub

    Private Sub SetCategoryLevelRecursive_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim iD As String = CType(TreeView1.SelectedNode.Tag, DataRow)("GUID")
        ' The stored level presets the dialog so it opens with the category's current modules.
        Dim level As Integer = DataBaseAction.GetCategoryLevel(database, iD)

        Dim frmModuleInput As New dlgCategoryLevel()
        If frmModuleInput.ShowDialog(Me, CType(level, Modules)) = DialogResult.OK Then

            Dim selectedModules As Modules = frmModuleInput.SelectedModules


            ' The Modules value reaches the Integer parameter as its numeric value.
            SetCategoryLevelRecursive(iD, selectedModules)

            ' The tree is rebuilt so the icons show the new levels.
            FillTreeList()
        End If
    End Sub


    ''' <summary>
    ''' Sets the same level on the category first and then, depth first, on every descendant found
    ''' through GetChildCategories.
    ''' </summary>
    Private Sub SetCategoryLevelRecursive(categoryID As String, level As Integer)
        DataBaseAction.SetCategoryLevel(database, categoryID, level)
        Dim childeCategories As DataTable = DataBaseAction.GetChildCategories(database, categoryID)

        For Each childCategory In childeCategories.Rows
            Dim childgUID As String = childCategory("GUID")
            SetCategoryLevelRecursive(childgUID, level)
        Next
    End Sub
    Private Sub ImportAssets_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim node As TreeNode = TreeView1.SelectedNode
        Dim categoryID As String = ""
        If node IsNot Nothing Then
            ' The node's Tag holds the category DataRow that FillTreeList attached.
            Dim row As DataRow = node.Tag
            If row IsNot Nothing Then
                categoryID = row("GUID").ToString()

                Dim fileDialogm As New OpenFileDialog
                fileDialogm.Filter = "AssetFile|*.dfix;*.dmod"
                If fileDialogm.ShowDialog() = DialogResult.OK Then
                    Dim fi = New FileInfo(fileDialogm.FileName)

                    ' The chosen .dfix or .dmod file is imported into the selected category. The
                    ' node is refreshed only after the import call returns.
                    AssetManagementTools.ImportAssetFromFile(database, fi, categoryID, False, False)

                    RefreshCurrentNode()
                End If
            End If
        End If
    End Sub
End Class
