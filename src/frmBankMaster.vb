' Maintains BankMaster records, each holding a bank name, a web site and three tag strings (ID,
' password and login). Users search into the grid with ShowData, double-click a row so EditVoucher
' loads it into the text boxes, then save or delete it. Saving runs stored procedure
' BankMaster_InsertUpdate inside a transaction, and the value in txtID decides whether isValid
' checks Edit or Add permission. Permissions are set once in Load by colouring lblAdd, lblEdit and
' lblDelete, and every action reads those colours back. The shared connection conn is opened and
' closed around each write.
Imports System.Data
Imports System.Data.SqlClient
Public Class frmBankMaster
    ''' <summary>
    ''' sql and ds are reused by EditVoucher, isDuplicateItemName and ShowData, and each call
    ''' overwrites them, so they only ever hold the latest query and its result.
    ''' </summary>
    Dim sql As String
    Dim ds As DataSet
    ''' <summary>
    ''' Set False in Load and True each time the form is activated.
    ''' </summary>
    Dim canShowInfo As Boolean

    ''' <summary>
    ''' cmdSave_Click uses these form-level Trans and cmd; cmdDelete_Click declares locals of the
    ''' same names that hide them.
    ''' </summary>
    Dim Trans As SqlTransaction = Nothing
    Dim cmd As New SqlCommand
    ''' <summary>
    ''' Member values double as column indices, because GridSettings adds the columns in exactly
    ''' this order, so grd.Item(grdEnum.X, row) reaches the matching cell. Reordering members
    ''' without reordering the AddGridCol calls would misplace data.
    ''' </summary>
    Private Enum grdEnum
        Sno
        Name
        Site
        IdTag
        PassTag
        loginTag
        ID

    End Enum

    Private Sub GridSettings()

        Dim FontColor As Color
        ' FontColor is never assigned, so every column receives the default Color value.
        comman_cls_obj.AddGridCol(grd, grdEnum.Sno.ToString, "#", 30, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, FontColor)
        comman_cls_obj.AddGridCol(grd, grdEnum.Name.ToString, "Name", 200, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, FontColor)
        comman_cls_obj.AddGridCol(grd, grdEnum.Site.ToString, "Web Site", 150, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, FontColor)
        comman_cls_obj.AddGridCol(grd, grdEnum.IdTag.ToString, "ID Tag", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, FontColor)
        comman_cls_obj.AddGridCol(grd, grdEnum.PassTag.ToString, "Password Tag", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, FontColor)
        comman_cls_obj.AddGridCol(grd, grdEnum.loginTag.ToString, "Login Tag", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, FontColor)

        ' This column stores each row's SNo, which grd_CellDoubleClick reads to load the record.
        comman_cls_obj.AddGridCol(grd, grdEnum.ID.ToString, "ID", 30, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, FontColor)
        grd.Rows.Clear()
        comman_cls_obj.GetGridSettings(Me, grd)
        Grid_Standered_Setting(Me, grd, GridRowStyleColor.Reports)
    End Sub


    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Clear_Fields()
    End Sub


    Private Sub Clear_Fields()
        txtID.Clear()
        txtBankName.Clear()

        txtSite.Clear()
        txtIDTag.Clear()
        txtPassTag.Clear()
        txtLoginTag.Clear()
    End Sub


    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        ' FormPermissions marks a denied action by colouring its label LightCoral, so the colour
        ' works as the permission flag.
        If lblDelete.ForeColor = Color.LightCoral Then
            MsgBox(RESTRICTED_MESSAGE_DELETE, MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Val gives 0 for empty or non-numeric text, so a record must first be loaded from the
        ' grid.
        If Val(txtID.Text) <= 0 Then
            MsgBox("Please Select record for delete.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If MsgBox("Are you sure to Delete this Record ?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        Dim Trans As SqlTransaction = Nothing
        Dim cmd As New SqlCommand
        cmd = New SqlCommand

        If conn.State = ConnectionState.Closed Then conn.Open()
        Try
            Trans = conn.BeginTransaction
            cmd.Transaction = Trans
            cmd.Connection = conn


            cmd.Parameters.AddWithValue("@SNo", Val(txtID.Text))
            comman_cls_obj.ExecuteNonQuery_Conn(cmd, "DELETE FROM BankMaster WHERE SNo = @SNo")
            Trans.Commit()

            MsgBox("Data Deleted Sucessfully", MsgBoxStyle.Information)
            Clear_Fields()
        Catch ex As Exception
            MsgBox(ex.Message)
            ' A SqlTransaction's Connection becomes Nothing once it has committed or rolled back,
            ' so this avoids a second rollback.
            If Trans IsNot Nothing AndAlso Trans.Connection IsNot Nothing Then Trans.Rollback()
        Finally
            ' The shared connection is closed on every path, so each click opens it afresh.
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
        ' Answering No leaves the fields untouched, so a loaded record stays in edit mode.
        If MsgBox("Do you want to Add New Accountant ?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "New Entry") = MsgBoxResult.Yes Then
            Clear_Fields()
        End If
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Dim o As String = ""
        If conn.State = ConnectionState.Closed Then conn.Open()
        Try
            ' Exit Sub inside Try still runs Finally, so conn is closed and cmd disposed even when
            ' validation fails.
            If Not isValid() Then
                comman_cls_obj.FREE()
                Exit Sub
            End If
            cmd = New SqlCommand

            comman_cls_obj.connectionString(conn)

            comman_cls_obj.connectionString(conn)

            ' The transaction starts after isValid, so the duplicate-name query runs outside it.
            Trans = conn.BeginTransaction
            cmd.Transaction = Trans
            cmd.Connection = conn
            cmd.CommandText = "BankMaster_InsertUpdate"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Clear()
            ' 0 for a new record, otherwise the loaded SNo; this is the same Val(txtID.Text) that
            ' isValid used to choose the Edit or Add check.
            cmd.Parameters.AddWithValue("@Sno", Val(txtID.Text))
            cmd.Parameters.AddWithValue("@Name", txtBankName.Text.Trim)
            cmd.Parameters.AddWithValue("@BankSite", txtSite.Text.Trim)
            cmd.Parameters.AddWithValue("@IDTag", txtIDTag.Text.Trim)
            cmd.Parameters.AddWithValue("@PasswordTag", txtPassTag.Text.Trim)
            cmd.Parameters.AddWithValue("@LoginTag", txtLoginTag.Text.Trim)
            ' Both user IDs and both timestamps are sent on every save; what the procedure keeps
            ' on an update is decided inside it.
            cmd.Parameters.AddWithValue("@EnterByUserID", CURRENT_USER_ID)
            cmd.Parameters.AddWithValue("@LastModifiedByUserID", CURRENT_USER_ID)
            cmd.Parameters.AddWithValue("@EnteredON", Date.Now)
            cmd.Parameters.AddWithValue("@LastModifiedON", Date.Now)

            ' Passed as a plain input of 0, and nothing is read back from it.
            cmd.Parameters.AddWithValue("@ScopeID", 0)
            cmd.ExecuteNonQuery()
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
    ''' The permission check comes first, then the fields in a fixed order, stopping at the first
    ''' failure with a single message. For example, txtID "12" with lblEdit LightCoral returns False
    ''' before any field is examined.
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

        If Trim(txtBankName.Text) = "" Then
            MsgBox("Please Enter Bank Name.", MsgBoxStyle.Information, "Details")
            Return False
        ElseIf isDuplicateItemName(Trim(txtBankName.Text), Val(txtID.Text)) = True Then
            MsgBox("Bank Name cannot be duplicate ...", MsgBoxStyle.Information, "Duplicate")
            txtBankName.Focus()
            Return False
        ElseIf Trim(txtSite.Text) = "" Then
            MsgBox("Please Enter Bank Site.", MsgBoxStyle.Information, "Details")
            Return False
        ElseIf Trim(txtIDTag.Text) = "" Then
            MsgBox("Please Enter ID Tag.", MsgBoxStyle.Information, "Details")
            Return False
        ElseIf Trim(txtPassTag.Text) = "" Then
            MsgBox("Please Enter Pass Tag.", MsgBoxStyle.Information, "Details")
            Return False
        ElseIf Trim(txtLoginTag.Text) = "" Then
            MsgBox("Please Enter login tag.", MsgBoxStyle.Information, "Details")
            Return False
        End If

        Return True

    End Function
    ''' <summary>
    ''' Loads one BankMaster row by SNo and joins Users twice to get the entered-by and modified-by
    ''' names. If no row matches, Rows(0) throws, the catch shows the message, and the boxes filled
    ''' so far keep their values.
    ''' </summary>
    Public Sub EditVoucher(vItemId As Long)
        Try
            sql = " Select A.* , u.UserName EnterBy, l.UserName ModifiedBy  " & _
         " From BankMAster  A " & _
                " left outer join Users        u  on A.EnterByUserID = u.Sno  left outer join Users        l  on A.LastModifiedByUserID = l.Sno " & _
                " Where A.sno = " & vItemId
            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(sql)
            txtID.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("SNo"), "N")
            txtBankName.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("Name"), "S")

            txtSite.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("BankSite"), "S")
            txtIDTag.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("IDTag"), "S")
            txtPassTag.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("PasswordTag"), "S")
            txtLoginTag.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("LoginTag"), "S")
            txtEnterBY.Text = cc.dsvalue(ds, 0, "EnterBy", 0)
            txtEnterBY.Tag = cc.dsvalue(ds, 0, "EnterByUserID", 0)
            ' A date in year 2099 is not displayed, and the box then keeps whatever text it
            ' already had.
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
        canShowInfo = True
    End Sub

    Private Sub frmItemMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes at once, without the confirmation that cmdExit asks for; Enter moves focus
        ' on by sending a Tab.
        If e.KeyCode = Keys.Escape Then
            Close()
        ElseIf e.KeyCode = Keys.Enter Then
            SendKeys.Send("{tab}")
        End If
    End Sub


    Private Sub cmdUserQuery_Click(sender As Object, e As EventArgs) Handles cmdUserQuery.Click
        comman_cls_obj.ShowUserQueryForm(Me.Name)
    End Sub

    Private Sub frmItemMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Must run before any button handler, since they all read these labels' colours.
        comman_cls_obj.FormPermissions(Me.Name, lblAdd, lblEdit, lblDelete)
        canShowInfo = False
        GridSettings()
    End Sub
    Public Function isDuplicateItemName(vItemName As String, vSNo As Long) As Boolean
        Dim tap As Boolean = False
        Try
            ' Single quotes are doubled so the name stays inside the SQL string literal.
            sql = "SELECT  im.* FROM BankMaster im WHERE im.Name = '" & Replace(vItemName, "'", "''") & "' AND im.SNO <> " & vSNo
            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(sql)
            ' Any matching row counts as a duplicate; if the query fails, the message is shown and
            ' False is returned.
            If ds.Tables(0).Rows.Count = 0 Then
                tap = False
            Else
                tap = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
        Return tap
    End Function
    Private Sub grd_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        If grd.RowCount > 0 AndAlso e.RowIndex >= 0 Then
            ' EditVoucher then overwrites txtID with the SNo read from the database.
            txtID.Text = Val(grd.Item(grdEnum.ID, e.RowIndex).Value)
            EditVoucher(Val(txtID.Text))
        End If
    End Sub

    ''' <summary>
    ''' Pressing Enter in the name search box runs the search.
    ''' </summary>
    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSCourseName.KeyDown
        If e.KeyCode = Keys.Enter Then
            ShowData()
        End If
    End Sub
    Private Sub ShowData()
        grd.Rows.Clear()
        Try
            ' "where 1 = 1" lets each optional filter be appended as " and ..." whether or not an
            ' earlier one was added.
            sql = "Select A.* " & _
              " From BankMaster A " & _
              " where 1 = 1  "
            sql = sql & comman_cls_obj.getWildCardSQLTextBoxWithCheckBox("A.Name", txtSCourseName, chkWildCard)

            ' The ID filter applies only when the box holds a nonzero number.
            If Val(txtSCourseID.Text) <> 0 Then
                sql = sql & " and A.SNo = " & Val(txtSCourseID.Text)
            End If
            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(sql)

            If ds.Tables(0).Rows.Count <> 0 Then
                With grd
                    .Rows.Clear()
                    For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                        .Rows.Add()
                        ' A 1-based row counter, so the third row shows 3 whatever its SNo is.
                        .Item(grdEnum.Sno, i).Value = i + 1
                        .Item(grdEnum.Name, i).Value = ds.Tables(0).Rows(i).Item("Name")
                        .Item(grdEnum.Site, i).Value = ds.Tables(0).Rows(i).Item("BankSite")
                        .Item(grdEnum.IdTag, i).Value = ds.Tables(0).Rows(i).Item("IDTag")
                        .Item(grdEnum.PassTag, i).Value = ds.Tables(0).Rows(i).Item("PasswordTag")
                        .Item(grdEnum.loginTag, i).Value = ds.Tables(0).Rows(i).Item("LoginTag")
                        .Item(grdEnum.ID, i).Value = ds.Tables(0).Rows(i).Item("SNo")
                    Next
                End With
            Else
                ' The grid was already cleared at the start, so an empty result leaves it blank.
                MsgBox("There is no data", MsgBoxStyle.Information)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
