''' <summary>
''' Maintains rows of the AccountantMaster table: a search fills the grid, a double-click loads one
''' row into the text boxes, and Save, Delete and Cancel act on the row whose key sits in txtID.
''' txtID is the shared state that picks the mode. Blank or zero means Save inserts, and a positive
''' value means Save updates and Delete removes that row. Load passes lblAdd, lblEdit and lblDelete
''' to FormPermissions, and every write path then refuses to run when the matching label is
''' LightCoral. Writes run in a transaction on conn, which each handler opens if it is closed and
''' closes in its Finally block.
''' </summary>
Public Class frmAccountantMaster

    Private sql As String
    ''' <summary>
    ''' Reused by EditVoucher, isDuplicateItemName and ShowData, and each of them replaces it, so it
    ''' holds only the latest query's result.
    ''' </summary>
    Private ds As DataSet
    Private canShowInfo As Boolean
    ''' <summary>
    ''' Used only by cmdSave_Click; cmdDelete_Click declares its own transaction and command locals
    ''' instead.
    ''' </summary>
    Dim Trans As SqlClient.SqlTransaction = Nothing
    Dim cmd As New SqlClient.SqlCommand

    ''' <summary>
    ''' Columns are added in this order, so each member's position is its column index; ID is column
    ''' 4, which ShowData and grd_CellDoubleClick address by number.
    ''' </summary>
    Private Enum grdEnum
        Sno
        Name
        EmailID
        PhoneNo
        ID

    End Enum
    Private Sub GridSettings()

        Dim grdColumnColor As Color
        comman_cls_obj.AddGridCol(grd, grdEnum.Sno.ToString(), "#", 30, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, grdColumnColor)

        comman_cls_obj.AddGridCol(grd, grdEnum.Name.ToString(), "Name", 200, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, grdColumnColor)
        comman_cls_obj.AddGridCol(grd, grdEnum.EmailID.ToString(), "Email-ID", 150, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, grdColumnColor)

        comman_cls_obj.AddGridCol(grd, grdEnum.PhoneNo.ToString(), "PhoneNO", 150, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, grdColumnColor)
        ' ID carries the row's SNo key, which grd_CellDoubleClick reads back to load the record.
        comman_cls_obj.AddGridCol(grd, grdEnum.ID.ToString(), "ID", 30, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, grdColumnColor)
        grd.Rows.Clear()
        comman_cls_obj.GetGridSettings(Me, grd)
        Grid_Standered_Setting(Me, grd, GridRowStyleColor.Reports)
    End Sub
    

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Clear_Fields()
    End Sub
    ''' <summary>
    ''' Blanking txtID returns the form to insert mode, because Val of empty text is 0 and
    ''' cmdSave_Click then inserts.
    ''' </summary>
    Private Sub Clear_Fields()
        txtID.Clear()
        txtName.Clear()
        txtLocalAddress.Clear()
        txtCity.Clear()
        txtEmailID.Clear()
        txtPhoneNo.Clear()
    End Sub

    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        ' LightCoral on the label is read as the denied state for this action; the colors come
        ' from FormPermissions in Load.
        If lblDelete.ForeColor = Color.LightCoral Then
            MsgBox(RESTRICTED_MESSAGE_DELETE, MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Val gives 0 for blank or non-numeric text, so nothing is deleted until a record has been
        ' loaded.
        If Val(txtID.Text) <= 0 Then
            MsgBox("Please Select record for delete.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If MsgBox("Are you sure to Delete this Record ?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim My_Trans As SqlClient.SqlTransaction = Nothing

        Dim cmd As New SqlClient.SqlCommand
        cmd = New SqlClient.SqlCommand

        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If
        Try
            My_Trans = conn.BeginTransaction()
            cmd.Transaction = My_Trans
            cmd.Connection = conn

            ' The key goes in as a parameter; with txtID holding 12, only the row with SNo 12 is
            ' removed.
            cmd.Parameters.AddWithValue("@SNo", Val(txtID.Text))
            comman_cls_obj.ExecuteNonQuery_Conn(cmd, "DELETE FROM AccountantMaster WHERE SNo = @SNo")
            My_Trans.Commit()
            MsgBox("Data Deleted Sucessfully", MsgBoxStyle.Information)
            Clear_Fields()
        Catch ex As Exception
            MsgBox(ex.Message)
            ' Rolls back only when a transaction began and is still tied to a connection; after a
            ' commit, its Connection is Nothing, so there is nothing to undo.
            If My_Trans IsNot Nothing AndAlso My_Trans.Connection IsNot Nothing Then My_Trans.Rollback()
        Finally
            ' Runs on success and failure alike, so conn is closed again and the next handler
            ' reopens it.
            conn.Close()
            cmd.Dispose()
        End Try
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        If MsgBox("Doy you want to Exit?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "Exit") = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        If lblAdd.ForeColor = Color.LightCoral Then
            MsgBox(RESTRICTED_MESSAGE_ADD, MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Add only clears the boxes after confirmation; the row is written later by cmdSave_Click.
        If MsgBox("Do you want to Add New Accountant ?", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, "New Entry") = MsgBoxResult.Yes Then
            Clear_Fields()
        End If
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Dim sqltext As String = ""
        cmd = New SqlClient.SqlCommand

        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If

        Try
            ' Validation runs after conn is opened, so on failure the Finally block still closes
            ' it and disposes cmd.
            If isValid() = False Then
                comman_cls_obj.FREE()
                Exit Sub
            End If
            Trans = conn.BeginTransaction
            cmd.Transaction = Trans
            cmd.Connection = conn
            ' Worked example: txtID "7" updates row 7, while blank or "0" inserts a new row.
            If Val(txtID.Text) <> 0 Then
                ' Quotes in each value are doubled so text such as O'Neil stays inside its SQL
                ' literal; the server date is read through the transaction-bound cmd and written
                ' month first.
                sqltext = " Update AccountantMaster Set Name  = '" & txtName.Text.Replace("'", "''") & "', Address = '" & txtLocalAddress.Text.Replace("'", "''") & "', City = '" & txtCity.Text.Replace("'", "''") & "', EmailID= '" & txtEmailID.Text.Replace("'", "''") & "', PhoneNo = '" & txtPhoneNo.Text.Replace("'", "''") & "', LastModifiedByUserID = '" & CURRENT_USER_ID & "', LastModifiedON = '" & comman_cls_obj.get_ServerDate_Conn(cmd).ToString("MM/dd/yyyy") & "' Where SNO = " & Val(txtID.Text)
                comman_cls_obj.ExecuteNonQuery_Conn(cmd, sqltext)
            Else
                sqltext = "Insert into AccountantMaster (Name,Address, City, EmailID, PhoneNo, EnterByUserID,EnteredON,LastModifiedByUserID,LastModifiedON) Values ('" & txtName.Text.Replace("'", "''") & "','" & txtLocalAddress.Text.Replace("'", "''") & "','" & txtCity.Text.Replace("'", "''") & "','" & txtEmailID.Text.Replace("'", "''") & "','" & txtPhoneNo.Text.Replace("'", "''") & "','" & CURRENT_USER_ID & "','" & comman_cls_obj.get_ServerDate_Conn(cmd).ToString("MM/dd/yyyy") & "','" & CURRENT_USER_ID & "','" & comman_cls_obj.get_ServerDate_Conn(cmd).ToString("MM/dd/yyyy") & "')"
                comman_cls_obj.ExecuteNonQuery_Conn(cmd, sqltext)
                Dim vNewID As Long = comman_cls_obj.GET_MAX_ID_CMD("AccountantMaster", "SNO", "", cmd)

            End If
            ' Commit happens only after the write succeeds; any exception skips it and reaches the
            ' rollback in the Catch block.
            Trans.Commit()
            MsgBox("Data Saved Sucessfully", MsgBoxStyle.Information)
            Clear_Fields()
        Catch ex As Exception
            If Trans IsNot Nothing AndAlso Trans.Connection IsNot Nothing Then Trans.Rollback()
            MsgBox(ex.Message)
        Finally
            conn.Close()
            cmd.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Checks the permission for the current mode first, Edit when txtID is positive and Add
    ''' otherwise, then requires a non-blank name, then rejects a name that another row already
    ''' holds.
    ''' </summary>
    Private Function isValid() As Boolean
        If Val(txtID.Text) > 0 Then
            If lblEdit.ForeColor = Color.LightCoral Then
                MsgBox(RESTRICTED_MESSAGE_EDIT, MsgBoxStyle.Critical)
                Return False
            End If
        Else
            If lblAdd.ForeColor = Color.LightCoral Then
                MsgBox(RESTRICTED_MESSAGE_ADD, MsgBoxStyle.Critical)
                Return False
            End If
        End If

        ' this is used for the CHECK THE TEXT SHOULD NOT BE NULL
        If Trim(txtName.Text) = "" Then
            MsgBox("Please Enter Advocate Name.", MsgBoxStyle.Information, "Details")

            Return False
            'this is used for checking the duplicate name
        ElseIf isDuplicateItemName(Trim(txtName.Text), Val(txtID.Text)) = True Then
            MsgBox("Company Advocate Name cannot be duplicate ...", MsgBoxStyle.Information, "Duplicate")
            txtName.Focus()
            Return False
        End If
        Return True

    End Function
    ''' <summary>
    ''' Loads one row by SNo along with the user names of its creator and last modifier; if no row
    ''' matches, Rows(0) throws and only the message is shown.
    ''' </summary>
    Public Sub EditVoucher(ByVal vItemId As Long)
        Try
            sql = " Select A.* , u.UserName EnterBy, l.UserName ModifiedBy " & _
                  "  From AccountantMaster  A " & _
                  "  left outer join Users        u  on A.EnterByUserID = u.Sno " & _
                 "  left outer join Users        l  on A.LastModifiedByUserID = l.Sno " & _
                  " Where A.sno = " & vItemId

            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(sql)

            txtID.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("SNo"), "N")
            txtName.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("Name"), "S")
            txtLocalAddress.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("Address"), "S")
            txtCity.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("City"), "S")
            txtEmailID.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("EmailID"), "S")
            txtPhoneNo.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("PhoneNo"), "S")

            txtEnterBY.Text = cc.dsvalue(ds, 0, "EnterBy", 0)
            txtEnterBY.Tag = cc.dsvalue(ds, 0, "EnterByUserID", 0)
            ' A stored date whose year is 2099 is left out of the box; any other date is shown as
            ' read.
            If Convert.ToDateTime(cc.dsvalue(ds, 0, "EnteredOn", 0)).Year <> 2099 Then
                txtEnteredOn.Text = cc.dsvalue(ds, 0, "EnteredOn", 0)
            End If
            If Convert.ToDateTime(cc.dsvalue(ds, 0, "LastModifiedOn", 0)).Year <> 2099 Then
                txtModifiedOn.Text = cc.dsvalue(ds, 0, "LastModifiedOn", 0)
            End If
            txtModifiedBy.Text = cc.dsvalue(ds, 0, "ModifiedBy", 0)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub frmItemMaster_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Set to False in Load and to True each time the form is activated.
        canShowInfo = True
    End Sub
    Private Sub frmItemMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form, and Enter is turned into Tab so focus moves to the next control.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            SendKeys.Send("{tab}")
        End If
    End Sub

    Private Sub cmdUserQuery_Click(sender As Object, e As EventArgs) Handles cmdUserQuery.Click
        comman_cls_obj.ShowUserQueryForm(Me.Name)
    End Sub

    Private Sub frmItemMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        comman_cls_obj.FormPermissions(Me.Name, lblAdd, lblEdit, lblDelete)
        canShowInfo = False
        GridSettings()

    End Sub
    ''' <summary>
    ''' Looks for an exact name match on any row except SNo vSNo; for a new record vSNo is 0, so
    ''' every row is compared.
    ''' </summary>
    Function isDuplicateItemName(ByVal vItemName As String, ByVal vSNo As Long) As Boolean
        ' If the query throws, the message is shown and this initial False is returned, so the
        ' name is treated as unique.
        isDuplicateItemName = False
        Try
            sql = "SELECT  im.*" & _
                  " FROM AccountantMaster im" & _
                  " WHERE im.Name = '" & vItemName.Replace("'", "''") & "'" & _
                  " AND im.SNO <> " & vSNo
            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(sql)
            If ds.Tables(0).Rows.Count = 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    Private Sub sendSMSAlert(ByVal vAddMode As Boolean)

    End Sub
    Private Sub grd_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        ' e.RowIndex is -1 when a header is double-clicked, so only real rows load a record.
        If grd.RowCount > 0 AndAlso e.RowIndex >= 0 Then
            ' Column 4 holds SNo, as filled by ShowData, and it is copied into txtID before the
            ' load.
            txtID.Text = Val(grd.Item(4, e.RowIndex).Value)
            EditVoucher(Val(txtID.Text))
        End If
    End Sub

    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSCourseName.KeyDown
        If e.KeyCode = Keys.Enter Then
            ShowData()
        End If
    End Sub
    Private Sub ShowData()
        ' Cleared first so the grid is empty even when the query fails or finds nothing.
        grd.Rows.Clear()
        Try
            ' Starting with 1 = 1 lets each optional condition be appended with a leading and.
            sql = "Select A.*  From AccountantMaster A " & _
                   " where 1 = 1  "
            ' The name condition is built from the txtSCourseName box and the chkWildCard check
            ' box.
            sql &= comman_cls_obj.getWildCardSQLTextBoxWithCheckBox("A.Name", txtSCourseName, chkWildCard)
            ' A nonzero txtSCourseID narrows the search to that single SNo; zero or blank leaves
            ' it unfiltered.
            If Val(txtSCourseID.Text) <> 0 Then
                sql = sql & " and A.SNo = " & Val(txtSCourseID.Text)
            End If


            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(sql)
            If ds.Tables(0).Rows.Count <> 0 Then
                With grd
                    .Rows.Clear()
                    For ivar As Integer = 0 To ds.Tables(0).Rows.Count - 1
                        .Rows.Add()
                        ' Column 0 numbers rows from 1, so the third result shows 3, whatever its
                        ' SNo.
                        .Item(0, ivar).Value = ivar + 1
                        .Item(1, ivar).Value = ds.Tables(0).Rows(ivar).Item("Name")
                        .Item(2, ivar).Value = ds.Tables(0).Rows(ivar).Item("EmailID")
                        .Item(3, ivar).Value = ds.Tables(0).Rows(ivar).Item("PhoneNO")
                        ' The key is stored in the ID column so a later double-click can load this
                        ' row.
                        .Item(4, ivar).Value = ds.Tables(0).Rows(ivar).Item("SNo")
                        .Rows(ivar).Height = 16
                    Next
                End With
            Else
                MsgBox("There is no data", MsgBoxStyle.Information)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
