Imports System.Data.SqlClient

Public Class frmUserManagement
    ''' <summary>
    ''' Property holder filled from one grdMenu row by Menu_Save_Update and passed with cmd to obj's
    ''' Update or Insert. The same instance is reused for every save, so each property is reassigned
    ''' every time, and pSno is set explicitly on both the update and insert paths.
    ''' </summary>
    Dim obj_prp As New galUserManagement.cls_galUserManagement_Prp
    Dim obj As New galUserManagement.cls_galUserManagement
    ''' <summary>
    ''' Shared SQL text that most methods overwrite before use, so its value only matters inside the
    ''' method that just built it.
    ''' </summary>
    Dim sql As String
    Dim m_Action As String
    ''' <summary>
    ''' Recreated at the start of each save and disposed in that save's Finally block; its
    ''' Connection and Transaction are set before any statement runs through it.
    ''' </summary>
    Dim cmd As SqlCommand
    ''' <summary>
    ''' Shared dataset reassigned by PerGrdData, RemoveFavourite, GetMenuWiseUserPerData and
    ''' ShowPerData; MenuGrdData and ShowMenuData declare their own local ds instead.
    ''' </summary>
    Dim ds As New DataSet

    ''' <summary>
    ''' Column indexes for grdMenu. They must follow the order in which MenuGridSettings adds
    ''' columns, because cells are read and written by these numbers. Members 3 to 8 are the six
    ''' permission columns, which ShowMenuData also addresses as literal indexes 3 to 8.
    ''' </summary>
    Private Enum enm_grdMenu
        Sno
        UserID
        FormCaption
        AddAllow
        EditAllow
        EditBeforePrintAllow
        DeleteAllow
        DeleteBeforePrintAllow
        DisplayAllow
        FormName
        AllowUserID
        MenuMasterID
    End Enum

    ''' <summary>
    ''' Column indexes for grdPer, in the order PerGridSettings adds them. PermissionID holds the
    ''' permission's Sno from SpecialPermissionsMaster. ID holds the Sno of the user's
    ''' SpecialPermissionsAllowed row and is empty when the user has no such row.
    ''' </summary>
    Private Enum enm_grdPer
        sno
        FormName
        Tag
        Description
        CB
        PermissionID
        ID
    End Enum

    ''' <summary>
    ''' Column indexes for grdUserWise. UserWiseGridSettings names each column after these members,
    ''' so both the index and the name strings passed to grdCellColor rely on this order.
    ''' </summary>
    Private Enum grdUserEnum
        Sno
        UserName
        FormName
        AddAllow
        EditAllow
        EditBeforePrintAllow
        DeleteAllow
        DeleteBeforePrintAllow
        DisplayAllow
        UserID
    End Enum

    ''' <summary>
    ''' Adds the grdMenu columns in enm_grdMenu order, and each Columns(enum) lookup right after an
    ''' Add relies on that order. Sno, UserID, AllowUserID and MenuMasterID are hidden bookkeeping
    ''' columns. The permission columns are read-only, so their values change only through the Y/N
    ''' keys handled in grdMenu_KeyDown. It is called once, from the form's Load handler.
    ''' </summary>
    Private Sub MenuGridSettings()
        Dim ucolor As System.Drawing.Color

        With Me.grdMenu
            .Columns.Add("Sno", "Sno")
            .Columns(enm_grdMenu.Sno).Visible = False

            .Columns.Add("UserID", "UserID")
            .Columns(enm_grdMenu.UserID).Visible = False

            .Columns.Add("Form Caption", "Form Caption")
            .Columns(enm_grdMenu.FormCaption).Width = 150
            .Columns(enm_grdMenu.FormCaption).ReadOnly = True

            .Columns.Add("AddAllow", "Add")
            .Columns(enm_grdMenu.AddAllow).Width = 100
            .Columns(enm_grdMenu.AddAllow).ReadOnly = True
            .Columns(enm_grdMenu.AddAllow).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


            .Columns.Add("EditAllow", "Edit")
            .Columns(enm_grdMenu.EditAllow).Width = 100
            .Columns(enm_grdMenu.EditAllow).ReadOnly = True
            .Columns(enm_grdMenu.EditAllow).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


            .Columns.Add("EditBeforePrintAllow", "Edit Before Print")
            .Columns(enm_grdMenu.EditBeforePrintAllow).Width = 100
            .Columns(enm_grdMenu.EditBeforePrintAllow).ReadOnly = True
            .Columns(enm_grdMenu.EditBeforePrintAllow).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


            .Columns.Add("DeleteAllow", "Delete")
            .Columns(enm_grdMenu.DeleteAllow).Width = 100
            .Columns(enm_grdMenu.DeleteAllow).ReadOnly = True
            .Columns(enm_grdMenu.DeleteAllow).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


            .Columns.Add("DeleteBeforePrintAllow", "Delete Before Print")
            .Columns(enm_grdMenu.DeleteBeforePrintAllow).Width = 100
            .Columns(enm_grdMenu.DeleteBeforePrintAllow).ReadOnly = True
            .Columns(enm_grdMenu.DeleteBeforePrintAllow).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


            .Columns.Add("SeeAllow", "Display")
            .Columns(enm_grdMenu.DisplayAllow).Width = 100
            .Columns(enm_grdMenu.DisplayAllow).ReadOnly = True
            .Columns(enm_grdMenu.DisplayAllow).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


            ' This column is added through the shared helper rather than Columns.Add, but it must
            ' still land at position enm_grdMenu.FormName, between DisplayAllow and AllowUserID.
            Call comman_cls_obj.AddGridCol(grdMenu, enm_grdMenu.FormName, "Form Name", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, ucolor)

            .Columns.Add("AllowUser_ID", "AllowUserID")
            .Columns(enm_grdMenu.AllowUserID).Visible = False

            .Columns.Add("MenuMasterId", "MenuMasterId")
            .Columns(enm_grdMenu.MenuMasterID).Visible = False
        End With

        'Load User Custom column Settings 
        Call comman_cls_obj.GetGridSettings(Me, grdMenu)


    End Sub

    ''' <summary>
    ''' Rebuilds the grdUserWise columns from scratch. Columns.Clear lets GetMenuWiseUserPerData
    ''' call this on every refresh without stacking duplicate columns.
    ''' </summary>
    Private Sub UserWiseGridSettings()
        Dim ucolor As System.Drawing.Color
        grdUserWise.Columns.Clear()

        Call cc.AddGridCol(grdUserWise, grdUserEnum.Sno.ToString, "#", 35, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, ucolor)
        Call cc.AddGridCol(grdUserWise, grdUserEnum.UserName.ToString, "UserName", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, ucolor)
        Call cc.AddGridCol(grdUserWise, grdUserEnum.FormName.ToString, "FormName", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, ucolor)
        Call cc.AddGridCol(grdUserWise, grdUserEnum.AddAllow.ToString, "AddAllow", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, ucolor)
        Call cc.AddGridCol(grdUserWise, grdUserEnum.EditAllow.ToString, "EditAllow", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, ucolor)
        Call cc.AddGridCol(grdUserWise, grdUserEnum.EditBeforePrintAllow.ToString, "EditBeforePrintAllow", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, ucolor)
        Call cc.AddGridCol(grdUserWise, grdUserEnum.DeleteAllow.ToString, "DeleteAllow", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, ucolor)
        Call cc.AddGridCol(grdUserWise, grdUserEnum.DeleteBeforePrintAllow.ToString, "DeleteBeforePrintAllow", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, ucolor)
        Call cc.AddGridCol(grdUserWise, grdUserEnum.DisplayAllow.ToString, "DisplayAllow", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, ucolor)
        Call cc.AddGridCol(grdUserWise, grdUserEnum.UserID.ToString, "UserID", 50, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, ucolor)

        'Load User Custom column Settings 
        Call comman_cls_obj.GetGridSettings(Me, grdUserWise)
    End Sub
    ''' <summary>
    ''' Builds the grdPer columns once at load, in enm_grdPer order. CB is the check column that
    ''' grdPer_CellClick toggles, and PermissionID and ID carry the keys that Per_Save_Update uses.
    ''' </summary>
    Private Sub PerGridSettings()
        Dim ucolor As System.Drawing.Color

        Call comman_cls_obj.AddGridCol(grdPer, enm_grdPer.sno.ToString, "#", 35, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, ucolor)
        Call comman_cls_obj.AddGridCol(grdPer, enm_grdPer.FormName.ToString, "FormName", 120, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, ucolor)
        Call comman_cls_obj.AddGridCol(grdPer, enm_grdPer.Tag.ToString, "Tag Name", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, ucolor)
        Call comman_cls_obj.AddGridCol(grdPer, enm_grdPer.Description.ToString, "Description", 200, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleLeft, ucolor)
        Call comman_cls_obj.AddGridCol(grdPer, enm_grdPer.CB.ToString, "", 50, True, DataGridViewColumnSortMode.Automatic, True, True, DataGridViewContentAlignment.MiddleCenter, ucolor)
        Call comman_cls_obj.AddGridCol(grdPer, enm_grdPer.PermissionID.ToString, "P ID", 50, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.MiddleCenter, ucolor)
        Call comman_cls_obj.AddGridCol(grdPer, enm_grdPer.ID.ToString, "ID", 50, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.MiddleCenter, ucolor)
        'Load User Custom column Settings 
        Call comman_cls_obj.GetGridSettings(Me, grdPer)
    End Sub

    ''' <summary>
    ''' F5 reruns the Show button for whichever tab it selects; Enter is turned into Tab so data
    ''' entry moves on to the next control.
    ''' </summary>
    Private Sub frmUserManagement_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F5 Then
            cmdShow.PerformClick()
        ElseIf e.KeyCode = Keys.Enter Then
            SendKeys.Send("{tab}")
        End If
    End Sub

    ''' <summary>
    ''' The grid columns must exist before GetGridPermissions runs on those grids. grdUserWise is
    ''' not set up here because GetMenuWiseUserPerData builds it on demand.
    ''' </summary>
    Private Sub frmUserManagement_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call PerGridSettings()
        Call MenuGridSettings()
        Call comman_cls_obj.GetGridPermissions(Me.Name, grdMenu)
        Call comman_cls_obj.GetGridPermissions(Me.Name, grdPer)

    End Sub

    ''' <summary>
    ''' Appends MenuMaster rows depth first. Each child list is sorted by MenuName, and every row is
    ''' followed at once by its own children through the recursive call on its MenuMasterID.
    ''' Example: roots A (id 1) and B (id 2), with C (id 5) under A, give the rows A, C, B.
    ''' Recursion stops at menus with no children, so ParentID links must not form a cycle.
    ''' </summary>
    Private Sub MenuGrdData(pid As Integer)
        ' Local dataset, not the field: otherwise the recursive call would replace the rows this
        ' loop is still walking.
        Dim ds As New DataSet
        sql = "Select * from MenuMaster Where ParentID = " & pid & " Order by MenuName"
        ds = comman_cls_obj.Return_DataSet(sql)
        If ds.Tables(0).Rows.Count > 0 Then
            Dim i As Integer
            For i = 0 To ds.Tables(0).Rows.Count - 1

                ' The row is added before its values, so Rows.Count - 1 below always points at
                ' this new last row.
                grdMenu.Rows.Add()

                ' Only the first level (pid 0) has ParentID 0, so top-level menus get a
                ' highlighted background that sets them apart from submenus.
                If comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(i)("ParentID"), "N") = 0 Then
                    grdMenu.Rows(grdMenu.Rows.Count - 1).DefaultCellStyle.BackColor = SystemColors.GradientActiveCaption
                End If
                ' MenuMasterID is written first because the recursive call at the end of this loop
                ' body reads it back from this cell.
                grdMenu.Item(enm_grdMenu.MenuMasterID, grdMenu.Rows.Count - 1).Value = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(i)("MenuMasterID"), "N")
                grdMenu.Item(enm_grdMenu.FormCaption, grdMenu.Rows.Count - 1).Value = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(i)("MenuName"), "S")
                grdMenu.Item(enm_grdMenu.FormName, grdMenu.Rows.Count - 1).Value = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(i)("ObjectName"), "S")
                ' Every row carries the user chosen in LovUsers, read with Val, so an empty tag
                ' gives 0.
                grdMenu.Item(enm_grdMenu.UserID, grdMenu.Rows.Count - 1).Value = Val(LovUsers.GAL_Tag)
                MenuGrdData(Val(grdMenu.Item(enm_grdMenu.MenuMasterID, grdMenu.Rows.Count - 1).Value))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Lists special permissions from SpecialPermissionsMaster, joined to MenuMaster for the form
    ''' name. The left outer join keeps permissions with no matching menu, which leaves their form
    ''' name empty. The rows are cleared first, so the loop index cnt is also the grid row index. CB
    ''' and ID stay empty here; ShowPerData fills them for the chosen user.
    ''' </summary>
    Private Sub PerGrdData()
        grdPer.Rows.Clear()
        Try

            ' Where 1 = 1 gives the optional filter fragments a WHERE clause to follow, even when
            ' all three search boxes are empty.
            sql = " Select m.MenuName ,p.Description,p.Tag, p.sno  From SpecialPermissionsMaster p left outer join MenuMaster m on p.MenuMasterID = m.MenuMasterID Where 1 = 1 "
            sql = sql & comman_cls_obj.getWildCardSQLTextBox("m.MenuName", LovGalMenusPer.txtFormName)
            sql = sql & comman_cls_obj.getWildCardSQLTextBox("p.Description", txtSDep)
            sql = sql & comman_cls_obj.getWildCardSQLTextBox("p.Tag", txtSTag)
            sql = sql & " Order BY MenuName"
            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(sql)
            If ds.Tables(0).Rows.Count <> 0 Then
                Dim cnt As Integer
                For cnt = 0 To ds.Tables(0).Rows.Count - 1
                    grdPer.Rows.Add()
                    ' Numbering is 1-based for display. PermissionID takes the master row's Sno,
                    ' the key that ShowPerData and Per_Save_Update match on.
                    grdPer.Item(enm_grdPer.sno, cnt).Value = cnt + 1
                    grdPer.Item(enm_grdPer.FormName, cnt).Value = comman_cls_obj.dsvalue(ds, cnt, "MenuName", 0)
                    grdPer.Item(enm_grdPer.Description, cnt).Value = comman_cls_obj.dsvalue(ds, cnt, "Description", 0)
                    grdPer.Item(enm_grdPer.Tag, cnt).Value = comman_cls_obj.dsvalue(ds, cnt, "Tag", 0)
                    grdPer.Item(enm_grdPer.PermissionID, cnt).Value = comman_cls_obj.dsvalue(ds, cnt, "Sno", 0)
                Next
            End If
        Catch ex As Exception
            ' A failed query leaves whatever rows were already added and only shows the message.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Pressing Y or N on one of the six permission cells writes the value, colours the cell (green
    ''' for Y, red for N) and saves that row at once through Menu_Save_Update. Other keys and
    ''' columns are ignored. The six checks are separate Ifs, but only the one matching the current
    ''' column can pass.
    ''' </summary>
    Private Sub grdMenu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdMenu.KeyDown
        If CType(e.KeyCode, Keys) = Keys.Y Or CType(e.KeyCode, Keys) = Keys.N Then
            If CType(sender, DataGridView).CurrentCell.ColumnIndex = enm_grdMenu.AddAllow Then
                If CType(e.KeyCode, Keys) = Keys.Y Then
                    grdMenu.Item(enm_grdMenu.AddAllow, grdMenu.CurrentRow.Index).Value = "Y"
                    grdMenu.Rows(grdMenu.CurrentRow.Index).Cells(enm_grdMenu.AddAllow).Style.ForeColor = Color.Green
                ElseIf CType(e.KeyCode, Keys) = Keys.N Then
                    grdMenu.Item(enm_grdMenu.AddAllow, grdMenu.CurrentRow.Index).Value = "N"
                    grdMenu.Rows(grdMenu.CurrentRow.Index).Cells(enm_grdMenu.AddAllow).Style.ForeColor = Color.Red
                End If
                ' The save reads every permission cell of the row, so the value just written is
                ' stored together with the row's other five rights.
                Call Menu_Save_Update(grdMenu.CurrentRow.Index)
            End If

            If CType(sender, DataGridView).CurrentCell.ColumnIndex = enm_grdMenu.EditAllow Then
                If CType(e.KeyCode, Keys) = Keys.Y Then
                    grdMenu.Item(enm_grdMenu.EditAllow, grdMenu.CurrentRow.Index).Value = "Y"
                    grdMenu.Rows(grdMenu.CurrentRow.Index).Cells(enm_grdMenu.EditAllow).Style.ForeColor = Color.Green
                ElseIf CType(e.KeyCode, Keys) = Keys.N Then
                    grdMenu.Item(enm_grdMenu.EditAllow, grdMenu.CurrentRow.Index).Value = "N"
                    grdMenu.Rows(grdMenu.CurrentRow.Index).Cells(enm_grdMenu.EditAllow).Style.ForeColor = Color.Red
                End If
                Call Menu_Save_Update(grdMenu.CurrentRow.Index)
            End If

            If CType(sender, DataGridView).CurrentCell.ColumnIndex = enm_grdMenu.EditBeforePrintAllow Then
                If CType(e.KeyCode, Keys) = Keys.Y Then
                    grdMenu.Item(enm_grdMenu.EditBeforePrintAllow, grdMenu.CurrentRow.Index).Value = "Y"
                    grdMenu.Rows(grdMenu.CurrentRow.Index).Cells(enm_grdMenu.EditBeforePrintAllow).Style.ForeColor = Color.Green
                ElseIf CType(e.KeyCode, Keys) = Keys.N Then
                    grdMenu.Item(enm_grdMenu.EditBeforePrintAllow, grdMenu.CurrentRow.Index).Value = "N"
                    grdMenu.Rows(grdMenu.CurrentRow.Index).Cells(enm_grdMenu.EditBeforePrintAllow).Style.ForeColor = Color.Red
                End If
                Call Menu_Save_Update(grdMenu.CurrentRow.Index)
            End If

            If CType(sender, DataGridView).CurrentCell.ColumnIndex = enm_grdMenu.DeleteAllow Then
                If CType(e.KeyCode, Keys) = Keys.Y Then
                    grdMenu.Item(enm_grdMenu.DeleteAllow, grdMenu.CurrentRow.Index).Value = "Y"
                    grdMenu.Rows(grdMenu.CurrentRow.Index).Cells(enm_grdMenu.DeleteAllow).Style.ForeColor = Color.Green
                ElseIf CType(e.KeyCode, Keys) = Keys.N Then
                    grdMenu.Item(enm_grdMenu.DeleteAllow, grdMenu.CurrentRow.Index).Value = "N"
                    grdMenu.Rows(grdMenu.CurrentRow.Index).Cells(enm_grdMenu.DeleteAllow).Style.ForeColor = Color.Red
                End If
                Call Menu_Save_Update(grdMenu.CurrentRow.Index)
            End If


            If CType(sender, DataGridView).CurrentCell.ColumnIndex = enm_grdMenu.DeleteBeforePrintAllow Then
                If CType(e.KeyCode, Keys) = Keys.Y Then
                    grdMenu.Item(enm_grdMenu.DeleteBeforePrintAllow, grdMenu.CurrentRow.Index).Value = "Y"
                    grdMenu.Rows(grdMenu.CurrentRow.Index).Cells(enm_grdMenu.DeleteBeforePrintAllow).Style.ForeColor = Color.Green
                ElseIf CType(e.KeyCode, Keys) = Keys.N Then
                    grdMenu.Item(enm_grdMenu.DeleteBeforePrintAllow, grdMenu.CurrentRow.Index).Value = "N"
                    grdMenu.Rows(grdMenu.CurrentRow.Index).Cells(enm_grdMenu.DeleteBeforePrintAllow).Style.ForeColor = Color.Red
                End If
                Call Menu_Save_Update(grdMenu.CurrentRow.Index)
            End If

            If CType(sender, DataGridView).CurrentCell.ColumnIndex = enm_grdMenu.DisplayAllow Then
                If CType(e.KeyCode, Keys) = Keys.Y Then
                    grdMenu.Item(enm_grdMenu.DisplayAllow, grdMenu.CurrentRow.Index).Value = "Y"
                    grdMenu.Rows(grdMenu.CurrentRow.Index).Cells(enm_grdMenu.DisplayAllow).Style.ForeColor = Color.Green
                ElseIf CType(e.KeyCode, Keys) = Keys.N Then
                    grdMenu.Item(enm_grdMenu.DisplayAllow, grdMenu.CurrentRow.Index).Value = "N"
                    grdMenu.Rows(grdMenu.CurrentRow.Index).Cells(enm_grdMenu.DisplayAllow).Style.ForeColor = Color.Red
                    ' Taking Display away also deletes the user's favourite entry for this menu,
                    ' keyed by the row's MenuMasterID and UserID. This runs before the save and
                    ' outside its transaction.
                    RemoveFavourite(Val(grdMenu.Item(enm_grdMenu.MenuMasterID, grdMenu.CurrentRow.Index).Value), Val(grdMenu.Item(enm_grdMenu.UserID, grdMenu.CurrentRow.Index).Value))
                End If
                Call Menu_Save_Update(grdMenu.CurrentRow.Index)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Deletes one user's MenuFavorites entry for one menu; a Select runs first so the Delete is
    ''' issued only when a matching row exists.
    ''' </summary>
    Private Sub RemoveFavourite(vMenuMasterID As Integer, vUserID As Integer)
        sql = " Select * From MenuFavorites Where galMenuId = " & vMenuMasterID & "And UserID = " & vUserID
        ds = New DataSet
        ds = comman_cls_obj.Return_DataSet(sql)
        If ds.Tables(0).Rows.Count <> 0 Then
            sql = " Delete From MenuFavorites Where galMenuId = " & vMenuMasterID & "And UserID = " & vUserID
            comman_cls_obj.ExecuteNonQuery(sql)
        End If
    End Sub

    ''' <summary>
    ''' Writes one grdMenu row to UserManagement inside a transaction. A row with Sno above 0 was
    ''' loaded from the table and is updated; any other row is inserted, and the new Sno is written
    ''' back to the grid. On failure the transaction is rolled back, an error is shown, and the grid
    ''' is reloaded from the database.
    ''' </summary>
    Private Sub Menu_Save_Update(ByVal r As Integer)

        Dim saved As Boolean = False
        Dim tran As SqlTransaction
        tran = Nothing

        cmd = New SqlCommand
        ' conn is opened here only if it is closed, but the Finally block always closes it, so it
        ' ends closed after every save.
        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If
        Try
            tran = conn.BeginTransaction
            cmd.Transaction = tran
            cmd.Connection = conn

            ' pUserID is the user chosen in LovUsers, whose rights are being set; pAllowUserID is
            ' stamped with CURRENT_USER_ID.
            obj_prp.pUserID = Val(LovUsers.GAL_Tag)
            obj_prp.pFormCaption = grdMenu.Item(enm_grdMenu.FormCaption, r).Value
            obj_prp.pAddAllow = grdMenu.Item(enm_grdMenu.AddAllow, r).Value
            obj_prp.pEditAllow = grdMenu.Item(enm_grdMenu.EditAllow, r).Value
            obj_prp.pEditBeforePrintAllow = grdMenu.Item(enm_grdMenu.EditBeforePrintAllow, r).Value
            obj_prp.pDeleteAllow = grdMenu.Item(enm_grdMenu.DeleteAllow, r).Value
            obj_prp.pDeleteBeforePrintAllow = grdMenu.Item(enm_grdMenu.DeleteBeforePrintAllow, r).Value
            obj_prp.pDisplayAllow = grdMenu.Item(enm_grdMenu.DisplayAllow, r).Value
            obj_prp.pFormName = grdMenu.Item(enm_grdMenu.FormName, r).Value
            obj_prp.pAllowUserID = CURRENT_USER_ID

            obj_prp.pMenuMasterID = grdMenu.Item(enm_grdMenu.MenuMasterID, r).Value

            ' ShowMenuData sets Sno only for rows matched to a stored record, so a blank cell
            ' gives Val 0 and sends the row to Insert.
            If Val(grdMenu.Item(enm_grdMenu.Sno, r).Value) > 0 Then
                obj_prp.pSno = grdMenu.Item(enm_grdMenu.Sno, r).Value
                obj.Update(obj_prp, cmd)
            Else
                obj_prp.pSno = 0
                obj.Insert(obj_prp, cmd)
                ' The max Sno is read through cmd, so the query runs inside the same open
                ' transaction and sees the row just inserted. Example: if the insert created Sno
                ' 42 and that is the largest, the cell becomes 42, and the next Y/N press on this
                ' row takes the Update path instead of inserting again.
                grdMenu.Item(enm_grdMenu.Sno, r).Value = comman_cls_obj.get_MaxWithoutIncrement_Conn("UserManagement", "Sno", cmd, "")
            End If

            tran.Commit()
            saved = True
        Catch ex As Exception
            ' After Commit or Rollback, a SqlTransaction's Connection is Nothing, so this test
            ' rolls back only a transaction that is still open. tran stays Nothing when
            ' BeginTransaction itself failed.
            If tran IsNot Nothing AndAlso tran.Connection IsNot Nothing Then tran.Rollback()
            MsgBox("Data not Saved Sucessfully." & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        Finally
            conn.Close()
            cmd.Dispose()
        End Try
        ' On failure ShowMenuData rebuilds every row so the grid matches stored data. The column
        ' is captured before the rebuild, and the cursor returns to the same cell only when row r
        ' still exists.
        If Not saved Then
            Dim c As Integer = grdMenu.CurrentCell.ColumnIndex
            Call ShowMenuData()
            If r < grdMenu.Rows.Count Then
                grdMenu.CurrentCell = grdMenu.Item(c, r)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Focus returns True when the control took focus, so the first tab page in this chain whose
    ''' Focus call succeeds decides what is loaded: one user's menu rights, the special permissions,
    ''' or the per-menu user list.
    ''' </summary>
    Private Sub cmdShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShow.Click
        If TabUserWiseMenuPer.Focus Then
            ShowMenuData()
        ElseIf TabSpecialPer.Focus Then
            ShowPerData()
        ElseIf TabMenuWiseUserPer.Focus Then
            GetMenuWiseUserPerData()
        End If
    End Sub

    ''' <summary>
    ''' Builds the per-menu view. First it adds one row per active user (DeActivate = 0) that passes
    ''' the user-name filter, then it fills rights from the UserManagement rows for the menu picked
    ''' in LovGalMenusUserWise. Users with no row for that menu keep blank rights cells, and saving
    ''' one of them goes through the insert path of UserWiseMenu_Save_Update.
    ''' </summary>
    Private Sub GetMenuWiseUserPerData()
        Call UserWiseGridSettings()
        grdUserWise.Rows.Clear()
        ' The grid is rebuilt and cleared before this check, so without a chosen form the tab is
        ' left empty.
        If LovGalMenusUserWise.GAL_Text = "" Then
            MsgBox("Please Select Form.", MsgBoxStyle.Information)
            LovGalMenusUserWise.Focus()
            Exit Sub
        End If

        Try
            Dim k As Integer
            Dim J As Integer
            sql = " Select * From Users u Where u.DeActivate = 0"
            sql = sql & cc.getWildCardSQLTextBox("UserName", LovUsersUserWise.txtUserName)
            sql = sql & " Order By u.UserName"
            ds = cc.Return_DataSet(sql)
            If ds.Tables(0).Rows.Count <> 0 Then
                For k = 0 To ds.Tables(0).Rows.Count - 1
                    grdUserWise.Rows.Add()
                    ' Row k of the grid matches row k of the result, because the grid was cleared
                    ' just before.
                    grdUserWise.Item(grdUserEnum.Sno, k).Value = k + 1
                    grdUserWise.Item(grdUserEnum.UserName, k).Value = cc.dsvalue(ds, k, "UserName", 0)
                    ' UserID holds the user's Sno; the second query's rows are matched to grid
                    ' rows on this value.
                    grdUserWise.Item(grdUserEnum.UserID, k).Value = cc.dsvalue(ds, k, "Sno", 0)
                Next
            End If


            ' The same user-name filter as the first query, so the returned rows concern the users
            ' already listed.
            sql = " Select g.*,u.UserName From UserManagement g left outer join Users u on g.UserID =u.Sno  Where g.MenuMasterID = " & Val(LovGalMenusUserWise.GAL_Tag)
            sql = sql & cc.getWildCardSQLTextBox("u.UserName", LovUsersUserWise.txtUserName)
            ds = cc.Return_DataSet(sql)
            If ds.Tables(0).Rows.Count <> 0 Then
                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    ' Each UserManagement row is compared with every grid row. A match sets all
                    ' six rights, and any value other than a trimmed "Y" becomes "N" with a red
                    ' cell.
                    For J = 0 To grdUserWise.Rows.Count - 1
                        ' Every grid row gets its FormName from result row 0, whichever user the
                        ' row belongs to.
                        grdUserWise.Item(grdUserEnum.FormName, J).Value = Trim(cc.dsvalue(ds, 0, "FormName", 0))
                        If Val(cc.dsvalue(ds, i, "UserID", 0)) = Val(grdUserWise.Item(grdUserEnum.UserID, J).Value) Then
                            If Trim(cc.dsvalue(ds, i, "AddAllow", 0)) = "Y" Then
                                grdUserWise.Item(grdUserEnum.AddAllow, J).Value = "Y"
                                cc.grdCellColor(grdUserWise, J, grdUserEnum.AddAllow.ToString, Color.White, Color.Green)
                            Else
                                grdUserWise.Item(grdUserEnum.AddAllow, J).Value = "N"
                                cc.grdCellColor(grdUserWise, J, grdUserEnum.AddAllow.ToString, Color.White, Color.Red)
                            End If

                            If Trim(cc.dsvalue(ds, i, "EditAllow", 0)) = "Y" Then
                                grdUserWise.Item(grdUserEnum.EditAllow, J).Value = "Y"
                                cc.grdCellColor(grdUserWise, J, grdUserEnum.EditAllow.ToString, Color.White, Color.Green)
                            Else
                                grdUserWise.Item(grdUserEnum.EditAllow, J).Value = "N"
                                cc.grdCellColor(grdUserWise, J, grdUserEnum.EditAllow.ToString, Color.White, Color.Red)
                            End If

                            If Trim(cc.dsvalue(ds, i, "EditBeforePrintAllow", 0)) = "Y" Then
                                grdUserWise.Item(grdUserEnum.EditBeforePrintAllow, J).Value = "Y"
                                cc.grdCellColor(grdUserWise, J, grdUserEnum.EditBeforePrintAllow.ToString, Color.White, Color.Green)
                            Else
                                grdUserWise.Item(grdUserEnum.EditBeforePrintAllow, J).Value = "N"
                                cc.grdCellColor(grdUserWise, J, grdUserEnum.EditBeforePrintAllow.ToString, Color.White, Color.Red)
                            End If

                            If Trim(cc.dsvalue(ds, i, "DeleteAllow", 0)) = "Y" Then
                                grdUserWise.Item(grdUserEnum.DeleteAllow, J).Value = "Y"
                                cc.grdCellColor(grdUserWise, J, grdUserEnum.DeleteAllow.ToString, Color.White, Color.Green)
                            Else
                                grdUserWise.Item(grdUserEnum.DeleteAllow, J).Value = "N"
                                cc.grdCellColor(grdUserWise, J, grdUserEnum.DeleteAllow.ToString, Color.White, Color.Red)
                            End If

                            If Trim(cc.dsvalue(ds, i, "DeleteBeforePrintAllow", 0)) = "Y" Then
                                grdUserWise.Item(grdUserEnum.DeleteBeforePrintAllow, J).Value = "Y"
                                cc.grdCellColor(grdUserWise, J, grdUserEnum.DeleteBeforePrintAllow.ToString, Color.White, Color.Green)
                            Else
                                grdUserWise.Item(grdUserEnum.DeleteBeforePrintAllow, J).Value = "N"
                                cc.grdCellColor(grdUserWise, J, grdUserEnum.DeleteBeforePrintAllow.ToString, Color.White, Color.Red)
                            End If


                            If Trim(cc.dsvalue(ds, i, "DisplayAllow", 0)) = "Y" Then
                                grdUserWise.Item(grdUserEnum.DisplayAllow, J).Value = "Y"
                                cc.grdCellColor(grdUserWise, J, grdUserEnum.DisplayAllow.ToString, Color.White, Color.Green)
                            Else
                                grdUserWise.Item(grdUserEnum.DisplayAllow, J).Value = "N"
                                cc.grdCellColor(grdUserWise, J, grdUserEnum.DisplayAllow.ToString, Color.White, Color.Red)
                            End If


                        End If

                    Next
                Next

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds grdMenu for the user in LovUsers. It loads the full menu tree through MenuGrdData
    ''' and defaults every right to N in red. Those defaults are then overwritten from the user's
    ''' UserManagement rows, matched on MenuMasterID, and Y cells turn green. Rows with no stored
    ''' record keep an empty Sno.
    ''' </summary>
    Private Sub ShowMenuData()


        Try
            If Trim(LovUsers.GAL_Text) = "" Then
                MsgBox("Please Select User Name First.", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Cleared here rather than in MenuGrdData, because that method appends recursively.
            If grdMenu.Rows.Count > 0 Then
                grdMenu.Rows.Clear()
            End If

            Call MenuGrdData(0)

            If grdMenu.Rows.Count > 0 Then

                ''-----------------show privilages
                sql = "Select * from UserManagement Where 1 = 1 and  UserID = " & Val(LovUsers.GAL_Tag)
                ' Rows arrive in Sno order and each match overwrites the grid row. If a user has
                ' two rows for one menu, the one with the higher Sno decides the shown rights and
                ' the Sno later saved to.
                sql = sql & " Order by Sno "
                Dim ds As New DataSet
                ds = comman_cls_obj.Return_DataSet(sql)
                Dim i As Integer
                For i = 0 To grdMenu.Rows.Count - 1
                    grdMenu.Item(enm_grdMenu.AddAllow, i).Value = "N"
                    grdMenu.Item(enm_grdMenu.EditAllow, i).Value = "N"
                    grdMenu.Item(enm_grdMenu.EditBeforePrintAllow, i).Value = "N"
                    grdMenu.Item(enm_grdMenu.DeleteAllow, i).Value = "N"
                    grdMenu.Item(enm_grdMenu.DeleteBeforePrintAllow, i).Value = "N"
                    grdMenu.Item(enm_grdMenu.DisplayAllow, i).Value = "N"
                    ' AllowUserID defaults to CURRENT_USER_ID and is replaced by the stored value
                    ' when a record matches.
                    grdMenu.Item(enm_grdMenu.AllowUserID, i).Value = CURRENT_USER_ID
                Next

                ' Indexes 3 to 8 are AddAllow through DisplayAllow in enm_grdMenu. The column
                ' default is red, and Y cells get a green cell style below.
                grdMenu.Columns(3).DefaultCellStyle.ForeColor = Color.Red
                grdMenu.Columns(4).DefaultCellStyle.ForeColor = Color.Red
                grdMenu.Columns(5).DefaultCellStyle.ForeColor = Color.Red
                grdMenu.Columns(6).DefaultCellStyle.ForeColor = Color.Red
                grdMenu.Columns(7).DefaultCellStyle.ForeColor = Color.Red
                grdMenu.Columns(8).DefaultCellStyle.ForeColor = Color.Red

                If ds.Tables(0).Rows.Count > 0 Then
                    Dim j As Integer
                    For j = 0 To ds.Tables(0).Rows.Count - 1
                        Dim g As Integer
                        For g = 0 To grdMenu.Rows.Count - 1
                            ' A stored row whose MenuMasterID is not in the loaded tree matches no
                            ' grid row and is skipped.
                            If comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(j)("MenuMasterID"), "N") = grdMenu.Item(enm_grdMenu.MenuMasterID, g).Value Then
                                grdMenu.Item(enm_grdMenu.AddAllow, g).Value = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(j)("AddAllow"), "S")
                                grdMenu.Item(enm_grdMenu.EditAllow, g).Value = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(j)("EditAllow"), "S")
                                grdMenu.Item(enm_grdMenu.EditBeforePrintAllow, g).Value = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(j)("EditBeforePrintAllow"), "S")
                                grdMenu.Item(enm_grdMenu.DeleteAllow, g).Value = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(j)("DeleteAllow"), "S")
                                grdMenu.Item(enm_grdMenu.DeleteBeforePrintAllow, g).Value = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(j)("DeleteBeforePrintAllow"), "S")
                                grdMenu.Item(enm_grdMenu.DisplayAllow, g).Value = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(j)("DisplayAllow"), "S")
                                grdMenu.Item(enm_grdMenu.AllowUserID, g).Value = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(j)("AllowUserID"), "N")
                                grdMenu.Item(enm_grdMenu.Sno, g).Value = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(j)("SNo"), "N")

                            End If
                        Next
                    Next
                End If

                ' Cell styles override the red column default only where the value is exactly "Y".
                For r As Integer = 0 To grdMenu.Rows.Count - 1
                    If grdMenu.Item(enm_grdMenu.AddAllow, r).Value = "Y" Then
                        grdMenu.Rows(r).Cells(3).Style.ForeColor = Color.Green
                    End If
                    If grdMenu.Item(enm_grdMenu.EditAllow, r).Value = "Y" Then
                        grdMenu.Rows(r).Cells(4).Style.ForeColor = Color.Green
                    End If
                    If grdMenu.Item(enm_grdMenu.EditBeforePrintAllow, r).Value = "Y" Then
                        grdMenu.Rows(r).Cells(5).Style.ForeColor = Color.Green
                    End If
                    If grdMenu.Item(enm_grdMenu.DeleteAllow, r).Value = "Y" Then
                        grdMenu.Rows(r).Cells(6).Style.ForeColor = Color.Green
                    End If
                    If grdMenu.Item(enm_grdMenu.DeleteBeforePrintAllow, r).Value = "Y" Then
                        grdMenu.Rows(r).Cells(7).Style.ForeColor = Color.Green
                    End If
                    If grdMenu.Item(enm_grdMenu.DisplayAllow, r).Value = "Y" Then
                        grdMenu.Rows(r).Cells(8).Style.ForeColor = Color.Green
                    End If

                Next
                ' A non-zero LovGalMenus tag narrows the view to rows whose caption equals its
                ' trimmed text. Other rows stay in the grid and are only hidden.
                If Val(LovGalMenus.GAL_Tag) <> 0 Then
                    For r As Integer = 0 To grdMenu.Rows.Count - 1
                        If grdMenu.Item(enm_grdMenu.FormCaption, r).Value <> Trim(LovGalMenus.GAL_Text) Then
                            grdMenu.Rows(r).Visible = False
                        End If

                    Next
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Requires a user in LovUsersPer. It reloads the permission list through PerGrdData, then, for
    ''' each of that user's SpecialPermissionsAllowed rows, ticks the grid row with the same
    ''' PermissionID and stores the allowed row's Sno in ID. Unticked rows keep an empty ID, which
    ''' Per_Save_Update treats as not yet granted.
    ''' </summary>
    Private Sub ShowPerData()
        If LovUsersPer.GAL_Text <> "" Then
            PerGrdData()
            Try
                sql = " Select * From SpecialPermissionsAllowed p Where 1 = 1 and UserID = " & Val(LovUsersPer.GAL_Tag)
                ds = New DataSet
                ds = comman_cls_obj.Return_DataSet(sql)
                If ds.Tables(0).Rows.Count <> 0 Then
                    For c As Integer = 0 To ds.Tables(0).Rows.Count - 1
                        For r As Integer = 0 To grdPer.Rows.Count - 1
                            ' Each allowed row is compared with every grid row. A permission
                            ' filtered out of the grid by the search boxes is simply not ticked.
                            If grdPer.Item(enm_grdPer.PermissionID, r).Value = comman_cls_obj.dsvalue(ds, c, "PermissionID", 0) Then
                                grdPer.Item(enm_grdPer.CB, r).Value = True
                                grdPer.Item(enm_grdPer.ID, r).Value = comman_cls_obj.dsvalue(ds, c, "Sno", 0)
                            End If
                        Next
                    Next
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Else
            MsgBox("Please select User Name First.", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub cmdUserQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUserQuery.Click
        comman_cls_obj.ShowUserQueryForm(Me.Name)
    End Sub

    Private Sub GridPermissionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridPermissionsToolStripMenuItem.Click
        comman_cls_obj.GridPermissions(Me)
    End Sub

    ''' <summary>
    ''' Picking a user loads that user's menu rights straight away.
    ''' </summary>
    Private Sub LovUsers_GAL_Validated() Handles LovUsers.GAL_Validated
        If LovUsers.GAL_Text <> "" Then
            Call ShowMenuData()
        End If

    End Sub

    ''' <summary>
    ''' A click on the check column flips the value in code, EndEdit commits it, and the change is
    ''' saved at once. The header row (RowIndex -1) and other columns are ignored.
    ''' </summary>
    Private Sub grdPer_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdPer.CellClick
        If e.ColumnIndex = enm_grdPer.CB AndAlso e.RowIndex >= 0 Then
            If grdPer.Item(enm_grdPer.CB, e.RowIndex).Value = True Then
                grdPer.Item(enm_grdPer.CB, e.RowIndex).Value = False
            Else
                grdPer.Item(enm_grdPer.CB, e.RowIndex).Value = True
            End If
            grdPer.EndEdit()
            Call Per_Save_Update()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the current grdPer row in step with SpecialPermissionsAllowed. A ticked row with no ID
    ''' inserts a grant, and an unticked row with an ID deletes it. The two remaining combinations
    ''' already match the table and run no statement.
    ''' </summary>
    Private Sub Per_Save_Update()
        Try
            If Val(grdPer.Item(enm_grdPer.ID, grdPer.CurrentRow.Index).Value) = 0 And grdPer.Item(enm_grdPer.CB, grdPer.CurrentRow.Index).Value = True Then
                sql = " Insert into SpecialPermissionsAllowed (UserID,PermissionID)Values(" & Val(LovUsersPer.GAL_Tag) & "," & Val(grdPer.Item(enm_grdPer.PermissionID, grdPer.CurrentRow.Index).Value) & ")"
                comman_cls_obj.ExecuteNonQuery(sql)
                ' The new ID is the largest Sno among this user's grants, read after the insert in
                ' a separate call.
                grdPer.Item(enm_grdPer.ID, grdPer.CurrentRow.Index).Value = comman_cls_obj.get_MaxID_WithoutIncreament("SpecialPermissionsAllowed", "Sno", "Where UserID = " & Val(LovUsersPer.GAL_Tag))

            ElseIf Val(grdPer.Item(enm_grdPer.ID, grdPer.CurrentRow.Index).Value) <> 0 And grdPer.Item(enm_grdPer.CB, grdPer.CurrentRow.Index).Value = False Then
                ' The Delete is keyed on user and PermissionID, not on the stored ID, so it
                ' removes every grant of this permission for the user.
                sql = "Delete From SpecialPermissionsAllowed Where UserID = " & Val(LovUsersPer.GAL_Tag) & " and PermissionID = " & Val(grdPer.Item(enm_grdPer.PermissionID, grdPer.CurrentRow.Index).Value) & ""
                comman_cls_obj.ExecuteNonQuery(sql)
                ' Set to "" rather than 0. Val("") is 0, so a later tick takes the insert path
                ' again.
                grdPer.Item(enm_grdPer.ID, grdPer.CurrentRow.Index).Value = ""
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saving and resetting the layout cover grdMenu and grdPer only; grdUserWise loads its saved
    ''' settings in UserWiseGridSettings but is not included here.
    ''' </summary>
    Private Sub SaveLayoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveLayoutToolStripMenuItem.Click
        Call comman_cls_obj.SaveGridSettings(Me, grdMenu)
        Call comman_cls_obj.SaveGridSettings(Me, grdPer)
    End Sub

    Private Sub ResetLayoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetLayoutToolStripMenuItem.Click
        Call comman_cls_obj.ResetGridColumnsWidth(Me, grdMenu)
        Call comman_cls_obj.ResetGridColumnsWidth(Me, grdPer)
    End Sub

    ''' <summary>
    ''' Enter in either search box reloads the special-permission list with the new filters.
    ''' </summary>
    Private Sub Controls_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSDep.KeyDown, txtSTag.KeyDown

        If e.KeyCode = Keys.Enter Then
            Call ShowPerData()
        End If
    End Sub

    Private Sub LovGalMenusPer_GAL_Validated() Handles LovGalMenusPer.GAL_Validated
        If Trim(LovGalMenusPer.GAL_Text) <> "" Then
            Call ShowPerData()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the user's menu rights, then hides rows without Y in the right picked by the radio
    ''' buttons. rdoAll leaves every row visible, and the Edit and Delete filters check only
    ''' EditAllow and DeleteAllow, not the before-print rights. Nothing happens until a user with a
    ''' non-zero tag is chosen.
    ''' </summary>
    Private Sub RadioControls_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoAll.CheckedChanged, rdoDisplay.CheckedChanged, rdoAdd.CheckedChanged, rdoEdit.CheckedChanged, rdoDelete.CheckedChanged

        If Val(LovUsers.GAL_Tag) <> 0 Then
            grdMenu.Rows.Clear()
            Call ShowMenuData()
            If rdoAdd.Checked Then
                Dim i As Integer
                For i = 0 To grdMenu.Rows.Count - 1
                    If grdMenu.Item(enm_grdMenu.AddAllow, i).Value <> "Y" Then
                        grdMenu.Rows(i).Visible = False
                    End If
                Next
            ElseIf rdoEdit.Checked Then
                Dim i As Integer
                For i = 0 To grdMenu.Rows.Count - 1
                    If grdMenu.Item(enm_grdMenu.EditAllow, i).Value <> "Y" Then
                        grdMenu.Rows(i).Visible = False
                    End If
                Next
            ElseIf rdoDelete.Checked Then
                Dim i As Integer
                For i = 0 To grdMenu.Rows.Count - 1
                    If grdMenu.Item(enm_grdMenu.DeleteAllow, i).Value <> "Y" Then
                        grdMenu.Rows(i).Visible = False
                    End If
                Next
            ElseIf rdoDisplay.Checked Then

                Dim i As Integer
                For i = 0 To grdMenu.Rows.Count - 1
                    If grdMenu.Item(enm_grdMenu.DisplayAllow, i).Value <> "Y" Then
                        grdMenu.Rows(i).Visible = False
                    End If
                Next
            End If

        End If
    End Sub

    ''' <summary>
    ''' Choosing a user on the special-permissions tab loads that user's grants at once.
    ''' </summary>
    Private Sub LovUsersPer_GAL_Validated() Handles LovUsersPer.GAL_Validated
        If Trim(LovUsersPer.GAL_Text) <> "" Then
            Call ShowPerData()
        End If
    End Sub

    ''' <summary>
    ''' Choosing a menu reruns ShowMenuData, which then hides every row with a different caption.
    ''' </summary>
    Private Sub LovGalMenus_GAL_Validated() Handles LovGalMenus.GAL_Validated
        If Trim(LovGalMenus.GAL_Text) <> "" Then
            Call ShowMenuData()
        End If
    End Sub

    ''' <summary>
    ''' Same Y/N handling as grdMenu_KeyDown, but for one user's row under the chosen menu, saved
    ''' through UserWiseMenu_Save_Update. N on Display removes that user's favourite for the menu in
    ''' LovGalMenusUserWise.
    ''' </summary>
    Private Sub grdUserWise_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdUserWise.KeyDown
        If CType(e.KeyCode, Keys) = Keys.Y Or CType(e.KeyCode, Keys) = Keys.N Then
            If CType(sender, DataGridView).CurrentCell.ColumnIndex = grdUserEnum.AddAllow Then
                If CType(e.KeyCode, Keys) = Keys.Y Then
                    grdUserWise.Item(grdUserEnum.AddAllow, grdUserWise.CurrentRow.Index).Value = "Y"
                    grdUserWise.Rows(grdUserWise.CurrentRow.Index).Cells(grdUserEnum.AddAllow).Style.ForeColor = Color.Green
                ElseIf CType(e.KeyCode, Keys) = Keys.N Then
                    grdUserWise.Item(grdUserEnum.AddAllow, grdUserWise.CurrentRow.Index).Value = "N"
                    grdUserWise.Rows(grdUserWise.CurrentRow.Index).Cells(grdUserEnum.AddAllow).Style.ForeColor = Color.Red
                End If
                Call UserWiseMenu_Save_Update(grdUserWise.CurrentRow.Index)
            End If

            If CType(sender, DataGridView).CurrentCell.ColumnIndex = grdUserEnum.EditAllow Then
                If CType(e.KeyCode, Keys) = Keys.Y Then
                    grdUserWise.Item(grdUserEnum.EditAllow, grdUserWise.CurrentRow.Index).Value = "Y"
                    grdUserWise.Rows(grdUserWise.CurrentRow.Index).Cells(grdUserEnum.EditAllow).Style.ForeColor = Color.Green
                ElseIf CType(e.KeyCode, Keys) = Keys.N Then
                    grdUserWise.Item(grdUserEnum.EditAllow, grdUserWise.CurrentRow.Index).Value = "N"
                    grdUserWise.Rows(grdUserWise.CurrentRow.Index).Cells(grdUserEnum.EditAllow).Style.ForeColor = Color.Red
                End If
                Call UserWiseMenu_Save_Update(grdUserWise.CurrentRow.Index)
            End If

            If CType(sender, DataGridView).CurrentCell.ColumnIndex = grdUserEnum.EditBeforePrintAllow Then
                If CType(e.KeyCode, Keys) = Keys.Y Then
                    grdUserWise.Item(grdUserEnum.EditBeforePrintAllow, grdUserWise.CurrentRow.Index).Value = "Y"
                    grdUserWise.Rows(grdUserWise.CurrentRow.Index).Cells(grdUserEnum.EditBeforePrintAllow).Style.ForeColor = Color.Green
                ElseIf CType(e.KeyCode, Keys) = Keys.N Then
                    grdUserWise.Item(grdUserEnum.EditBeforePrintAllow, grdUserWise.CurrentRow.Index).Value = "N"
                    grdUserWise.Rows(grdUserWise.CurrentRow.Index).Cells(grdUserEnum.EditBeforePrintAllow).Style.ForeColor = Color.Red
                End If
                Call UserWiseMenu_Save_Update(grdUserWise.CurrentRow.Index)
            End If

            If CType(sender, DataGridView).CurrentCell.ColumnIndex = grdUserEnum.DeleteAllow Then
                If CType(e.KeyCode, Keys) = Keys.Y Then
                    grdUserWise.Item(grdUserEnum.DeleteAllow, grdUserWise.CurrentRow.Index).Value = "Y"
                    grdUserWise.Rows(grdUserWise.CurrentRow.Index).Cells(grdUserEnum.DeleteAllow).Style.ForeColor = Color.Green
                ElseIf CType(e.KeyCode, Keys) = Keys.N Then
                    grdUserWise.Item(grdUserEnum.DeleteAllow, grdUserWise.CurrentRow.Index).Value = "N"
                    grdUserWise.Rows(grdUserWise.CurrentRow.Index).Cells(grdUserEnum.DeleteAllow).Style.ForeColor = Color.Red
                End If
                Call UserWiseMenu_Save_Update(grdUserWise.CurrentRow.Index)
            End If


            If CType(sender, DataGridView).CurrentCell.ColumnIndex = grdUserEnum.DeleteBeforePrintAllow Then
                If CType(e.KeyCode, Keys) = Keys.Y Then
                    grdUserWise.Item(grdUserEnum.DeleteBeforePrintAllow, grdUserWise.CurrentRow.Index).Value = "Y"
                    grdUserWise.Rows(grdUserWise.CurrentRow.Index).Cells(grdUserEnum.DeleteBeforePrintAllow).Style.ForeColor = Color.Green
                ElseIf CType(e.KeyCode, Keys) = Keys.N Then
                    grdUserWise.Item(grdUserEnum.DeleteBeforePrintAllow, grdUserWise.CurrentRow.Index).Value = "N"
                    grdUserWise.Rows(grdUserWise.CurrentRow.Index).Cells(grdUserEnum.DeleteBeforePrintAllow).Style.ForeColor = Color.Red
                End If
                Call UserWiseMenu_Save_Update(grdUserWise.CurrentRow.Index)
            End If

            If CType(sender, DataGridView).CurrentCell.ColumnIndex = grdUserEnum.DisplayAllow Then
                If CType(e.KeyCode, Keys) = Keys.Y Then
                    grdUserWise.Item(grdUserEnum.DisplayAllow, grdUserWise.CurrentRow.Index).Value = "Y"
                    grdUserWise.Rows(grdUserWise.CurrentRow.Index).Cells(grdUserEnum.DisplayAllow).Style.ForeColor = Color.Green
                ElseIf CType(e.KeyCode, Keys) = Keys.N Then
                    grdUserWise.Item(grdUserEnum.DisplayAllow, grdUserWise.CurrentRow.Index).Value = "N"
                    grdUserWise.Rows(grdUserWise.CurrentRow.Index).Cells(grdUserEnum.DisplayAllow).Style.ForeColor = Color.Red
                    RemoveFavourite(Val(LovGalMenusUserWise.GAL_Tag), Val(grdUserWise.Item(grdUserEnum.UserID, grdUserWise.CurrentRow.Index).Value))
                End If
                Call UserWiseMenu_Save_Update(grdUserWise.CurrentRow.Index)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Saves one grdUserWise row as an upsert inside a transaction. An Update keyed on UserID and
    ''' the chosen menu runs first, and only when it affects no rows is a UserManagement record
    ''' inserted. Example: a user with no record presses Y on Add. The Update returns 0, so a row is
    ''' inserted with AddAllow 'Y' and the other blank cells written as empty strings, because a
    ''' Nothing value concatenates as "".
    ''' </summary>
    Private Sub UserWiseMenu_Save_Update(ByVal r As Integer)
        Dim k As Integer
        Dim saved As Boolean = False
        Dim tran As SqlTransaction
        tran = Nothing

        cmd = New SqlCommand
        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If
        Try
            tran = conn.BeginTransaction
            cmd.Transaction = tran
            cmd.Connection = conn

            ' Values go in exactly as the cells hold them, so blank cells are written as '' here
            ' too.
            sql = " Update UserManagement Set AddAllow = '" & grdUserWise.Item(grdUserEnum.AddAllow, r).Value & "' ," & _
            " EditAllow = '" & grdUserWise.Item(grdUserEnum.EditAllow, r).Value & "' ," & _
            " EditBeforePrintAllow = '" & grdUserWise.Item(grdUserEnum.EditBeforePrintAllow, r).Value & "' ," & _
            " DeleteAllow = '" & grdUserWise.Item(grdUserEnum.DeleteAllow, r).Value & "' ," & _
            " DeleteBeforePrintAllow = '" & grdUserWise.Item(grdUserEnum.DeleteBeforePrintAllow, r).Value & "' ," & _
            " DisplayAllow = '" & grdUserWise.Item(grdUserEnum.DisplayAllow, r).Value & "'" & _
            " Where UserID = " & Val(grdUserWise.Item(grdUserEnum.UserID, r).Value) & " and MenuMasterID = " & Val(LovGalMenusUserWise.GAL_Tag) & ""

            ' The returned row count chooses between update and insert. When several rows match,
            ' all of them are updated.
            k = cc.ExecuteNonQuery_Conn(cmd, sql)
            If k = 0 Then
                ' FormCaption comes from the menu picker's text and FormName from the grid cell,
                ' both with single quotes doubled; AllowUserID is stamped with CURRENT_USER_ID.
                sql = " INSERT INTO UserManagement " & _
            " (" & _
            "UserID" & _
            ",FormCaption" & _
            ",AddAllow" & _
            ",EditAllow" & _
            ",EditBeforePrintAllow" & _
            ",DeleteAllow" & _
            ",DeleteBeforePrintAllow" & _
            ",DisplayAllow" & _
            ",  FormName" & _
            ",AllowUserID" & _
            ",MenuMasterID" & _
            ") " & _
            " VALUES " & _
            "(" & Val(grdUserWise.Item(grdUserEnum.UserID, r).Value) & _
            ",'" & Replace(Trim(LovGalMenusUserWise.GAL_Text), "'", "''") & "', " & _
            " '" & grdUserWise.Item(grdUserEnum.AddAllow, r).Value & "' ," & _
            "'" & grdUserWise.Item(grdUserEnum.EditAllow, r).Value & "' , " & _
            " '" & grdUserWise.Item(grdUserEnum.EditBeforePrintAllow, r).Value & "' ," & _
            "'" & grdUserWise.Item(grdUserEnum.DeleteAllow, r).Value & "' ," & _
            " '" & grdUserWise.Item(grdUserEnum.DeleteBeforePrintAllow, r).Value & "' ," & _
            "'" & grdUserWise.Item(grdUserEnum.DisplayAllow, r).Value & "' ," & _
            " '" & Replace(CStr(grdUserWise.Item(grdUserEnum.FormName, r).Value), "'", "''") & "' ," & _
            CURRENT_USER_ID & _
            "," & Val(LovGalMenusUserWise.GAL_Tag) & _
            ")"
                cc.ExecuteNonQuery_Conn(cmd, sql)
            End If
            ' One commit covers both statements, so the update and the fallback insert succeed or
            ' fail together.
            tran.Commit()
            saved = True
        Catch ex As Exception
            If tran IsNot Nothing AndAlso tran.Connection IsNot Nothing Then tran.Rollback()
            MsgBox("Data not Saved Sucessfully." & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        Finally
            conn.Close()
            cmd.Dispose()
        End Try
        ' On failure the grid is rebuilt from the database so it shows stored values. The column
        ' is captured before GetMenuWiseUserPerData replaces the rows, and the cursor returns only
        ' when row r still exists.
        If Not saved Then
            Dim c As Integer = grdUserWise.CurrentCell.ColumnIndex
            Call GetMenuWiseUserPerData()
            If r < grdUserWise.Rows.Count Then
                grdUserWise.CurrentCell = grdUserWise.Item(c, r)
            End If
        End If

    End Sub
End Class
