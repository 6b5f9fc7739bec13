Imports System.Windows.Forms.Form
Imports System.IO
Imports System.Drawing.Printing
Imports System.Diagnostics
Imports System.Data.SqlClient

''' <summary>
''' Main MDI window: builds a menu tree from MenuMaster, keeps per-user favorites in MenuFavorites,
''' offers a search list, and opens the form behind a menu entry as a tab. It opens that form by
''' reflection.
''' </summary>
Public Class mdiNew
    Dim sql As String
    ''' <summary>
    ''' ds_fill is shared by every query method and overwritten on each call, so any method that
    ''' needs its rows must read them into a local before calling another query method.
    ''' </summary>
    Dim ds_fill, ds_sub, ds_sub1 As DataSet
    Dim i, x, k As Integer
    Dim m_ObjectName As String
    Dim frm As New Form
    ''' <summary>
    ''' rvalue and lvalue count clicks on the left and right panel buttons; an odd count means that
    ''' panel is collapsed.
    ''' </summary>
    Dim rvalue As Integer = 0
    Dim lvalue As Integer = 0
    ''' <summary>
    ''' MenuMasterID most recently passed to Open_Form. Favorites_Click uses it when the context
    ''' menu came from the tree. Being Int16, an ID above 32767 raises an overflow inside
    ''' Open_Form's Try and ends in its message box.
    ''' </summary>
    Dim tempEtag As Int16
    ''' <summary>
    ''' Nonzero makes FormClosing skip the exit confirmation; only btnUpdate_Click sets it.
    ''' </summary>
    Dim tempClosing As Integer = 0
    ''' <summary>
    ''' Holds "Tree" or "ListBox" and tells Favorites_Click where to take the menu ID from.
    ''' </summary>
    Dim tempFocus As String = ""
    ''' <summary>
    ''' Member values 0 and 1 are used as the column indexes of grdQry in GridSettings.
    ''' </summary>
    Private Enum grdEnumQury
        WindowName
        Read
    End Enum
    Private Sub mdiNew_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Closing the main window ends the whole application, not just this form.
        Application.Exit()
    End Sub
    Private Sub mdiNew_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        RefereshTrvMenu()
        GetServerName()
        lblUserName.Text = CURRENT_USER_NAME

        ' Calling the toggle once makes lvalue 1, so the right column starts collapsed; hiding the
        ' button next keeps it that way.
        cmdHideRightPanel_Click(sender, e)

        cmdHideRightPanel.Visible = False

        getTodayThought()
        Timer.Enabled = True

        YearIDForLovLot = CURRENT_FINYEAR_ID

        lblExePath.Text = "File Path : " & Application.ExecutablePath

        ' The executable's file name without extension is upper-cased and compared with a fixed
        ' name; any other name shows the path in red.
        If Not Path.GetFileNameWithoutExtension(Application.ExecutablePath).ToUpper = "ELROZO" Then lblExePath.ForeColor = Color.Red

    End Sub
    ''' <summary>
    ''' Rebuilds the tree with two roots. Index 0 holds the menu hierarchy and index 1 holds
    ''' Favorites. trvMenu_NodeMouseClick relies on Favorites being at index 1.
    ''' </summary>
    Private Sub RefereshTrvMenu()
        trvMenu.Nodes.Clear()
        trvMenu.ItemHeight = 20
        trvMenu.Nodes.Add(New TreeNode("RMS"))

        Dim objNode As New TreeNode
        objNode = trvMenu.Nodes(0)
        PopulateTreeView(0, objNode)
        trvMenu.Nodes.Add(New TreeNode("Favorites"))
        favTreeViewPopulate(0, trvMenu.Nodes(1))
        trvMenu.ExpandAll()
        trvMenu.SelectedNode = trvMenu.Nodes(0)
    End Sub
    Private Sub GetServerName()
        sql = "SELECT SERVERPROPERTY('ServerName') AS ServerName"
        ds_fill = New DataSet
        ds_fill = Connection.comman_cls_obj.Return_DataSet(sql)
        ' Assumes the query returns one row; the text is also copied into the global ServerName.
        lblServerName.Text = ds_fill.Tables(0).Rows(0)("ServerName")
        If lblServerName.Text <> "SERVER" Then lblServerName.ForeColor = Color.Red
        ServerName = lblServerName.Text
    End Sub
    ''' <summary>
    ''' Depth-first build with one query per node. Each returned row becomes a child whose Tag is
    ''' its MenuMasterID, and the method then recurses with that ID as the parent. Recursion stops
    ''' where a query returns no rows, so ParentID links must form a tree. A cycle would recurse
    ''' without end.
    ''' </summary>
    Private Sub PopulateTreeView(ByVal inParentID As Integer, ByRef inTreeNode As TreeNode)
        ' The superadmin type sees every menu; other users see only menus listed for them in
        ' UserManagement with DisplayAllow 'Y'.
        If (CURRENT_USER_TYPE.ToUpper = "SUPERADMIN") Then
            sql = " Select gm.MenuName, gm.MenuMasterID,gm.OBJECTLEVEL,gm.ObjectIndex From MenuMaster gm " & _
                      " Where gm.ParentID = " & inParentID & " Order By gm.OBJECTLEVEL,gm.ObjectIndex, gm.MenuName "
        Else
            sql = " Select gm.MenuName, um.MenuMasterID,gm.OBJECTLEVEL,gm.ObjectIndex From UserManagement um left outer join MenuMaster gm on um.MenuMasterID = gm.MenuMasterID " & _
                 " Where um.UserID = " & CURRENT_USER_ID & " and um.DisplayAllow = 'Y' and gm.ParentID = " & inParentID & " Order By gm.OBJECTLEVEL,gm.ObjectIndex, gm.MenuName "
        End If

        Dim objchildNode As TreeNode

        objchildNode = New TreeNode
        ds_fill = New DataSet
        ds_fill = Connection.comman_cls_obj.Return_DataSet(sql)
        ' The table is taken into a local here because the recursive calls below replace ds_fill.
        Dim dt As DataTable = ds_fill.Tables(0)
        Dim dr As DataRow
        For Each dr In dt.Rows
            Dim childTitle As String = dr("MenuName")
            Dim childNode As TreeNode
            childNode = New TreeNode(childTitle)
            inTreeNode.Nodes.Add(childNode)
            childNode.Tag = dr("MenuMasterID")
            PopulateTreeView(dr("MenuMasterID"), childNode)
        Next
    End Sub
    Private Sub trvMenu_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles trvMenu.NodeMouseClick
        ' Only direct children of the Favorites root take the favorites path, whose context menu
        ' offers removal.
        If e.Node.Parent Is trvMenu.Nodes(1) Then favtrvMenu_NodeMouseClick(sender, e) : Exit Sub
        ' A right click opens the form and then shows the favorites menu. tempFocus "Tree" makes
        ' the menu act on tempEtag, which Open_Form has just set. The call after End If then runs
        ' Open_Form a second time, which reaches the existing-tab check.
        If e.Button = Windows.Forms.MouseButtons.Right Then

            Open_Form(e.Node.Tag)
            tempFocus = "Tree"

            cmdFavorites.Text = "Add to Favorites"

            cmsFavorites.Show(System.Windows.Forms.Control.MousePosition.X, System.Windows.Forms.Control.MousePosition.Y)

        End If
        ' Root nodes carry no Tag, which converts to 0 here.
        Open_Form(e.Node.Tag)
    End Sub
    Private Sub favtrvMenu_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then

            Open_Form(e.Node.Tag)
            tempFocus = "Tree"

            ' This caption is what switches SaveFavorites from insert to delete.
            cmdFavorites.Text = "Remove"

            cmsFavorites.Show(System.Windows.Forms.Control.MousePosition.X, System.Windows.Forms.Control.MousePosition.Y)

        End If
        Open_Form(e.Node.Tag)
    End Sub
    ''' <summary>
    ''' Looks up ObjectName for the menu ID and prefixes it with the entry assembly name to form a
    ''' full type name, e.g. assembly "App" with "frmX" gives "App.frmX". It creates that type with
    ''' its parameterless constructor. If a tab already has the same Name as the new instance, that
    ''' tab is selected instead of adding another.
    ''' </summary>
    Private Sub Open_Form(ByVal eTag As Integer)
        Dim strFormName As String
        Dim vTabNo As Integer
        Try
            sql = " SELECT * FROM MenuMaster Where MenuMasterID = " & eTag
            ds_fill = New DataSet
            ds_fill = Connection.comman_cls_obj.Return_DataSet(sql)
            ' Recorded before the lookup, so the ID is kept even when no MenuMaster row matches.
            tempEtag = eTag
            If ds_fill.Tables(0).Rows.Count > 0 Then
                m_ObjectName = Connection.comman_cls_obj.chk_Null_Value(ds_fill.Tables(0).Rows(0)("ObjectName"), "S")
                If m_ObjectName.ToString <> "" Then
                    frm = New Form
                    strFormName = m_ObjectName
                    strFormName = System.Reflection.Assembly.GetEntryAssembly.GetName.Name & "." & strFormName
                    ' When no type of that name exists, frm is Nothing, the tab check is skipped,
                    ' and Nothing is passed to AddFormTab.
                    frm = CType(System.Reflection.Assembly.GetEntryAssembly.CreateInstance(strFormName), Form)
                    For vTabNo = 0 To tabForms.TabPages.Count - 1 Step 1
                        If Not IsNothing(frm) Then
                            If frm.Name = tabForms.TabPages(vTabNo).Name Then
                                tabForms.TabPages(vTabNo).Select()
                                Exit Sub
                            End If
                        End If
                    Next
                    Connection.comman_cls_obj.AddFormTab(frm)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Odd clicks collapse the tree column to 0 and give the centre column all percentage space;
    ''' even clicks restore a 200-pixel tree column. The right column is reset to 15% only when it
    ''' is not already 0, so a collapsed right panel stays collapsed either way.
    ''' </summary>
    Private Sub cmdHideLeftPanel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHideLeftPanel.Click
        rvalue = rvalue + 1
        If rvalue Mod 2 <> 0 Then

            cmdHideLeftPanel.Image = My.Resources.ExpandRight

            trvMenu.Hide()

            With tlp2.ColumnStyles.Item(0)
                .SizeType = SizeType.Absolute
                .Width = 0
            End With

            With tlp2.ColumnStyles.Item(1)
                .SizeType = SizeType.Percent
                .Width = 100
            End With

            With tlp2.ColumnStyles.Item(2)
                If .Width <> 0 Then
                    .SizeType = SizeType.Percent
                    .Width = 15
                End If
            End With

            ' The tree buttons are hidden along with the tree.
            cmdExpendTree.Visible = False
            cmdCollapseTree.Visible = False
            cmdRefreshTree.Visible = False
        Else
            cmdHideLeftPanel.Image = My.Resources.ExpandLeft

            trvMenu.Show()

            With tlp2.ColumnStyles.Item(0)
                .SizeType = SizeType.Absolute
                .Width = 200
            End With


            With tlp2.ColumnStyles.Item(1)
                .SizeType = SizeType.Percent
                .Width = 100
            End With

            With tlp2.ColumnStyles.Item(2)
                If .Width <> 0 Then
                    .SizeType = SizeType.Percent
                    .Width = 15
                End If
            End With

            cmdExpendTree.Visible = True
            cmdCollapseTree.Visible = True
            cmdRefreshTree.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Odd counts collapse the right column to an absolute 0; even counts give it 15% beside the
    ''' centre column's 100%.
    ''' </summary>
    Private Sub cmdHideRightPanel_Click(sender As Object, e As EventArgs) Handles cmdHideRightPanel.Click
        lvalue = lvalue + 1
        If lvalue Mod 2 <> 0 Then

            cmdHideRightPanel.Image = My.Resources.ExpandLeft

            With tlp2.ColumnStyles.Item(1)
                .SizeType = SizeType.Percent
                .Width = 100
            End With

            With tlp2.ColumnStyles.Item(2)
                .SizeType = SizeType.Absolute
                .Width = 0
            End With

        Else
            cmdHideRightPanel.Image = My.Resources.ExpandRight

            trvMenu.Show()

            With tlp2.ColumnStyles.Item(1)
                .SizeType = SizeType.Percent
                .Width = 100
            End With

            With tlp2.ColumnStyles.Item(2)
                .SizeType = SizeType.Percent
                .Width = 15
            End With

        End If
    End Sub
    Private Sub cmdRefreshTree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefreshTree.Click
        RefereshTrvMenu()
    End Sub
    Private Sub cmdExpendTree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExpendTree.Click
        trvMenu.ExpandAll()
    End Sub
    Private Sub cmdCollapseTree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCollapseTree.Click
        trvMenu.CollapseAll()
        ' After collapsing everything, the topmost visible node is expanded again so its first
        ' level stays in view.
        trvMenu.TopNode.Expand()
    End Sub
    ''' <summary>
    ''' Returns False and shows a message when the menu is already a favorite of the current user,
    ''' or when its MenuMaster row has ParentID 0. A menu ID with no MenuMaster row passes.
    ''' </summary>
    Private Function isValid(ByVal vMenuId As Integer) As Boolean
        Dim ds As New DataSet

        sql = "Select * From MenuFavorites Where galMenuId = " & vMenuId & " and userid = " & CURRENT_USER_ID
        ds = Connection.comman_cls_obj.Return_DataSet(sql)
        If ds.Tables(0).Rows.Count <> 0 Then
            ' Only the first row is compared; since the WHERE clause already filters on both
            ' values, any returned row counts as a duplicate.
            If ds.Tables(0).Rows(0)("galMenuID") = vMenuId And _
            ds.Tables(0).Rows(0)("UserID") = CURRENT_USER_ID Then
                MsgBox("This menu is already in Favorite list", MsgBoxStyle.Information, "Duplicate") : Return False
            End If
        End If

        sql = "Select * From MenuMaster Where MenuMasterID = " & vMenuId
        ds = Connection.comman_cls_obj.Return_DataSet(sql)
        If ds.Tables(0).Rows.Count <> 0 Then
            If ds.Tables(0).Rows(0)("ParentID") = 0 Then
                MsgBox("System can not add a Parent Menu in Favorite list", MsgBoxStyle.Information, "ParentID") : Return False
            End If
        End If

        Return True

    End Function
    ''' <summary>
    ''' A right click in the search list sets tempFocus to "ListBox", so its selected value is used;
    ''' otherwise the ID last opened from the tree is used.
    ''' </summary>
    Private Sub Favorites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFavorites.Click

        If tempFocus = "ListBox" Then
            SaveFavorites(lstMenuSearch.SelectedValue)
        Else
            SaveFavorites(tempEtag)
        End If

    End Sub
    ''' <summary>
    ''' The caption set by whichever handler showed the context menu chooses insert or delete, and
    ''' validation runs only for insert. The statement runs in a transaction on the shared conn,
    ''' which is opened if closed. It is always closed afterwards, even if it was open before the
    ''' call.
    ''' </summary>
    Private Sub SaveFavorites(ByVal vMenuId As Integer)

        Dim cmd As New SqlCommand
        Dim trans As SqlTransaction = Nothing
        If cmdFavorites.Text = "Add to Favorites" Then
            If isValid(vMenuId) = False Then Exit Sub
        End If

        If conn.State = ConnectionState.Closed Then conn.Open()
        Try
            trans = conn.BeginTransaction
            cmd.Transaction = trans
            cmd.Connection = conn
            If cmdFavorites.Text = "Add to Favorites" Then
                sql = "Insert Into MenuFavorites (galMenuID,UserId) Values (" & vMenuId & "," & CURRENT_USER_ID & " )"
            Else
                sql = "Delete From MenuFavorites Where galMenuID =" & vMenuId & " and UserId= " & CURRENT_USER_ID
            End If

            comman_cls_obj.ExecuteNonQuery_Conn(cmd, sql)
            trans.Commit()

        Catch ex As Exception
            ' After Commit or a failed Rollback the transaction's Connection is Nothing, so this
            ' test avoids rolling back a finished transaction.
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            MsgBox(ex.Message)
        Finally
            conn.Close()
            cmd.Dispose()
        End Try

    End Sub
    Private Sub mdiNew_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Without tempClosing set, answering No cancels the close, including one started by
        ' cmdUpdateVersion_Click.
        If tempClosing = 0 Then
            If MsgBox("Do you want to close the Application ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Exit") = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds a flat list directly under the given node, ordered by OBJECTLEVEL then name. Each Tag
    ''' holds galMenuID, so a click opens the form through the same Open_Form path as the main tree.
    ''' </summary>
    Private Sub favTreeViewPopulate(ByVal favParentID As Integer, ByRef favTreeNode As TreeNode)

        sql = " Select gm.MenuName, gf.galMenuID From MenuFavorites gf left outer join MenuMaster gm on gf.galMenuID = gm.MenuMasterID " & _
              " Where gf.UserID = " & CURRENT_USER_ID & "  Order By gm.OBJECTLEVEL , gm.MenuName "

        Dim ds As DataSet
        Dim objchildNode As TreeNode
        objchildNode = New TreeNode
        ds = New DataSet
        ds = New DataSet

        ds = Connection.comman_cls_obj.Return_DataSet(sql)

        Dim dt As DataTable = ds.Tables(0)
        Dim dr As DataRow

        For Each dr In dt.Rows
            Dim childTitle As String = dr("MenuName")
            Dim childNode As TreeNode
            childNode = New TreeNode(childTitle)
            favTreeNode.Nodes.Add(childNode)
            childNode.Tag = dr("galMenuID")
        Next

    End Sub
    ''' <summary>
    ''' Adds the query grid's two columns at the indexes given by grdEnumQury; clrBack is left at
    ''' its default Color value.
    ''' </summary>
    Private Sub GridSettings()
        Dim clrBack As Color
        comman_cls_obj.AddGridCol(grdQry, grdEnumQury.WindowName, "Form Name", 120, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, clrBack)
        comman_cls_obj.AddGridCol(grdQry, grdEnumQury.Read, "read", 120, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.MiddleLeft, clrBack)
    End Sub
    Private Sub ShowQryGridData()

    End Sub
    Private Sub grdQry_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdQry.CellDoubleClick

    End Sub
    Private Sub cmdRefreshQueryGrid_Click(sender As Object, e As EventArgs) Handles cmdRefreshQueryGrid.Click
        ShowQryGridData()
    End Sub
    Private Sub getTodayThought()

    End Sub
    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick
        ' Fires once Load enables the timer and shows the current date and time.
        txtDateTime.Text = Date.Now()
    End Sub
    Private Sub txtNotes_LostFocus(sender As Object, e As EventArgs)

    End Sub
    Private Sub btnUpdate_Click(sender As Object, e As EventArgs)
        ' Sets the flag so a later close of this window skips the confirmation prompt.
        tempClosing = 1
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\Updator.exe") Then
            Process.Start(Application.StartupPath & "\Updator.exe")
        Else
            MsgBox("Updator file not available", MsgBoxStyle.Information)
        End If
    End Sub
    Private Sub txtMenuSearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMenuSearch.KeyPress
        ' Backspace (character 8) does not trigger a search.
        If Asc(e.KeyChar) <> 8 Then
            ' KeyPress fires before the text box changes, so a printable key is inserted by hand
            ' and marked handled. This lets the query below see the text including the new
            ' character.
            If Not Char.IsControl(e.KeyChar) Then txtMenuSearch.SelectedText = e.KeyChar.ToString : e.Handled = True
            Dim ds As DataSet = Nothing
            Try
                ' Searches only the user's permitted menus that are not top-level; the helper
                ' appends the MenuName filter built from the text box.
                sql = " Select gm.MenuName ,um.MenuMasterID From UserManagement um left outer join MenuMaster gm on um.MenuMasterID = gm.MenuMasterID " & _
             " Where um.UserID = " & CURRENT_USER_ID & " and um.DisplayAllow = 'Y' and gm.ParentID <> 0  "
                sql = sql & comman_cls_obj.getWildCardSQLTextBox("MenuName", txtMenuSearch)
                ds = New DataSet
                ds = Connection.comman_cls_obj.Return_DataSet(sql)
                ' When nothing matches, the list keeps its previous contents.
                If ds.Tables(0).Rows.Count <> 0 Then
                    lstMenuSearch.DataSource = ds.Tables(0)
                    lstMenuSearch.DisplayMember = "MenuName"
                    lstMenuSearch.ValueMember = "MenuMasterID"
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub
    Private Sub txtMenuSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMenuSearch.KeyDown
        ' Up or Down moves focus from the search box into the result list.
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            lstMenuSearch.Focus()
        End If
    End Sub
    Private Sub lstMenuSearch_Click(sender As Object, e As EventArgs) Handles lstMenuSearch.Click
        ' Val gives 0 when nothing is selected, so no form is opened; BUSY and FREE wrap the open.
        If Val(lstMenuSearch.SelectedValue) = 0 Then Exit Sub
        comman_cls_obj.BUSY()
        Open_Form(lstMenuSearch.SelectedValue)
        comman_cls_obj.FREE()
    End Sub
    Private Sub lstMenuSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles lstMenuSearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            comman_cls_obj.BUSY()
            If Val(lstMenuSearch.SelectedValue) <> 0 Then Open_Form(lstMenuSearch.SelectedValue)
            comman_cls_obj.FREE()
        End If
    End Sub
    ''' <summary>
    ''' A right click in the list always offers adding, and tempFocus makes Favorites_Click use the
    ''' list's selected value.
    ''' </summary>
    Private Sub lstMenuSearch_MouseDown(sender As Object, e As MouseEventArgs) Handles lstMenuSearch.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            tempFocus = "ListBox"
            cmdFavorites.Text = "Add to Favorites"
            cmsFavorites.Show(System.Windows.Forms.Control.MousePosition.X, System.Windows.Forms.Control.MousePosition.Y)
        End If
    End Sub
    Private Sub trvMenu_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles trvMenu.AfterSelect
    End Sub
    ''' <summary>
    ''' Copies Update.exe from the user's update path only when no local copy exists, then starts
    ''' it. It puts that update path on the clipboard and closes this window. If the exit prompt is
    ''' declined, the window stays open while the updater is already running.
    ''' </summary>
    Private Sub cmdUpdateVersion_Click(sender As Object, e As EventArgs) Handles cmdUpdateVersion.Click
        If Not File.Exists(Application.StartupPath & "\Update.exe") Then
            File.Copy(CURRENT_USER_FILE_UPDATE_PATH & "\Update.exe", Application.StartupPath & "\Update.exe", True)

            Process.Start(Application.StartupPath & "\Update.exe")
            Clipboard.Clear()
            Clipboard.SetText(CURRENT_USER_FILE_UPDATE_PATH)
            Close()
        Else
            Process.Start(Application.StartupPath & "\Update.exe")
            Clipboard.Clear()
            Clipboard.SetText(CURRENT_USER_FILE_UPDATE_PATH)
            Close()
        End If
    End Sub
End Class
