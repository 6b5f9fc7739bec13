''' <summary>
''' Maintains records in the ChartedAccountantMaster table from a single form. A search fills the
''' grid, and double-clicking a row loads that record into the text boxes. Save then inserts or
''' updates depending on whether txtID holds a non-zero number. The permission labels coloured at
''' load gate add, edit and delete, and a LightCoral label blocks the action. txtID is the state
''' that ties loading, saving, deleting and clearing together, while Save and Delete each open conn,
''' work inside a transaction, then commit or roll back and close it.
''' </summary>
Public Class frmChartedAccountant
    ''' <summary>
    ''' sql and ds are shared by EditVoucher, isDuplicateItemName and ShowData, and each call
    ''' overwrites them, so they only ever hold the latest query and its result.
    ''' </summary>
    Dim sql As String
    Dim ds As DataSet
    ''' <summary>
    ''' Set False on load and True each time the form is activated.
    ''' </summary>
    Dim canShowInfo As Boolean
    ''' <summary>
    ''' Trans and cmd live at form level and are replaced on every Save; Delete declares its own
    ''' local transaction and command instead.
    ''' </summary>
    Dim Trans As SqlClient.SqlTransaction = Nothing
    Dim cmd As New SqlClient.SqlCommand
    ''' <summary>
    ''' Each enum value doubles as a grid column index because GridSettings adds the columns in this
    ''' exact order; ShowData and grd_CellDoubleClick index cells by these values, so reordering
    ''' either side mixes up the columns.
    ''' </summary>
    Private Enum grdEnum
        Sno
        Name
        EmailID
        PhoneNo
        MembershipNo
        FirmRegistrationNo
        ID
    End Enum

    Private Sub GridSettings()
        Dim mColor As Color
        comman_cls_obj.AddGridCol(grd, grdEnum.Sno.ToString, "#", 30, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, mColor)
        comman_cls_obj.AddGridCol(grd, grdEnum.Name.ToString, "Name", 200, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, mColor)
        comman_cls_obj.AddGridCol(grd, grdEnum.EmailID.ToString, "Email-ID", 150, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, mColor)
        comman_cls_obj.AddGridCol(grd, grdEnum.PhoneNo.ToString, "PhoneNO", 150, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, mColor)
        comman_cls_obj.AddGridCol(grd, grdEnum.MembershipNo.ToString, "Membership No", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, mColor)
        comman_cls_obj.AddGridCol(grd, grdEnum.FirmRegistrationNo.ToString, "Firm Registration No", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, mColor)
        comman_cls_obj.AddGridCol(grd, grdEnum.ID.ToString, "ID", 30, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, mColor)
        ' Rows are cleared before the stored grid settings and the standard style are applied.
        grd.Rows.Clear()
        comman_cls_obj.GetGridSettings(Me, grd)
        Grid_Standered_Setting(Me, grd, GridRowStyleColor.Reports)
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Clear_Fields()
    End Sub
    ''' <summary>
    ''' Only the editable fields are emptied; the entered/modified boxes filled by EditVoucher keep
    ''' their text. Emptying txtID makes the next Save an insert.
    ''' </summary>
    Private Sub Clear_Fields()
        txtID.Clear()
        txtName.Clear()
        txtLocalAddress.Clear()
        txtCity.Clear()
        txtEmailID.Clear()
        txtPhoneNo.Clear()
        txtMemberShipNo.Clear()
        txtFRN.Clear()
    End Sub

    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        ' FormPermissions colours lblDelete at load; LightCoral means the user may not delete.
        If lblDelete.ForeColor = Color.LightCoral Then
            MsgBox(RESTRICTED_MESSAGE_DELETE, MsgBoxStyle.Critical)
            Return
        End If
        ' Val gives 0 for empty or non-numeric text, so a form with no loaded record stops here.
        If Val(txtID.Text) <= 0 Then
            MsgBox("Please Select record for delete.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Return
        End If

        If MsgBox("Are you sure to Delete this Record ?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim sqlTrans As SqlClient.SqlTransaction = Nothing
        Dim cmd As New SqlClient.SqlCommand
        cmd = New SqlClient.SqlCommand
        ' The connection is opened only if closed, and the Finally block closes it on every path.
        If conn.State = ConnectionState.Closed Then conn.Open()
        Try
            sqlTrans = conn.BeginTransaction
            cmd.Transaction = sqlTrans
            cmd.Connection = conn
            cmd.Parameters.AddWithValue("@SNo", Val(txtID.Text))
            comman_cls_obj.ExecuteNonQuery_Conn(cmd, "DELETE FROM ChartedAccountantMaster WHERE SNo = @SNo")
            sqlTrans.Commit()
            MsgBox("Data Deleted Sucessfully", MsgBoxStyle.Information)
            Clear_Fields()
        Catch ex As Exception
            MsgBox(ex.Message)
            ' A transaction's Connection becomes Nothing after commit or rollback, so this guard
            ' avoids rolling back one that is already finished.
            If sqlTrans IsNot Nothing AndAlso sqlTrans.Connection IsNot Nothing Then sqlTrans.Rollback()
        Finally
            conn.Close()
            cmd.Dispose()
        End Try
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        If MsgBox("Doy you want to Exit?", MsgBoxStyle.Exclamation + vbYesNo, "Exit") = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        If lblAdd.ForeColor = Color.LightCoral Then
            MsgBox(RESTRICTED_MESSAGE_ADD, MsgBoxStyle.Critical)
            Return : Exit Sub
        End If
        ' Clearing the fields starts a new entry, because Save treats a zero ID as an insert.
        If MsgBox("Do you want to Add New Agent?", MsgBoxStyle.Exclamation + vbYesNo, "New Entry") = MsgBoxResult.Yes Then
            Clear_Fields()
        End If
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Dim strSql As String = ""
        cmd = New SqlClient.SqlCommand
        If conn.State = ConnectionState.Closed Then conn.Open()
        Try

            ' Validation runs before BeginTransaction, so a failed check leaves no transaction
            ' open; Exit Sub still passes through Finally, which closes conn.
            If isValid() = False Then
                comman_cls_obj.FREE()
                Exit Sub
            End If

            Trans = conn.BeginTransaction
            cmd.Transaction = Trans
            cmd.Connection = conn
            ' Example: txtID "12" updates the row where SNO = 12, while an empty txtID gives Val 0
            ' and takes the insert branch.
            If Val(txtID.Text) <> 0 Then
                ' Text values pass through SqlText before being quoted. The server date comes
                ' through cmd, which already carries the connection and transaction, and is
                ' written as MM/dd/yyyy.
                strSql = " Update ChartedAccountantMaster Set Name  = '" & SqlText(txtName.Text) & "', Address = '" & SqlText(txtLocalAddress.Text) & "', City = '" & SqlText(txtCity.Text) & "', EmailID= '" & SqlText(txtEmailID.Text) & "', PhoneNo = '" & SqlText(txtPhoneNo.Text) & "', MembershipNo = '" & SqlText(txtMemberShipNo.Text) & "', FirmRegistrationNo = '" & SqlText(txtFRN.Text) & "', LastModifiedByUserID = '" & CURRENT_USER_ID & "', LastModifiedON = '" & comman_cls_obj.get_ServerDate_Conn(cmd).ToString("MM/dd/yyyy") & "' Where SNO = " & Val(txtID.Text) & ""
                comman_cls_obj.ExecuteNonQuery_Conn(cmd, strSql)
            Else
                ' A new row gets the current user and server date for both the entered and
                ' last-modified columns; the date is fetched once for each.
                strSql = "Insert into ChartedAccountantMaster (Name,Address, City, EmailID, PhoneNo, MembershipNo, FirmRegistrationNo, EnterByUserID,EnteredON,LastModifiedByUserID,LastModifiedON) Values ('" & SqlText(txtName.Text) & "','" & SqlText(txtLocalAddress.Text) & "','" & SqlText(txtCity.Text) & "','" & SqlText(txtEmailID.Text) & "','" & SqlText(txtPhoneNo.Text) & "','" & SqlText(txtMemberShipNo.Text) & "','" & SqlText(txtFRN.Text) & "','" & CURRENT_USER_ID & "','" & comman_cls_obj.get_ServerDate_Conn(cmd).ToString("MM/dd/yyyy") & "','" & CURRENT_USER_ID & "','" & comman_cls_obj.get_ServerDate_Conn(cmd).ToString("MM/dd/yyyy") & "')"
                comman_cls_obj.ExecuteNonQuery_Conn(cmd, strSql)
                Dim vNewItemID As Long = 0
                vNewItemID = comman_cls_obj.GET_MAX_ID_CMD("ChartedAccountantMaster", "SNO", "", cmd)
            End If
            Trans.Commit()
            MsgBox("Data Saved Sucessfully", MsgBoxStyle.Information)
            Clear_Fields()
        Catch ex As Exception
            ' Because Trans is a form field, it may still hold a transaction from an earlier Save
            ' if BeginTransaction fails. That older one's Connection is Nothing, so the guard
            ' skips it.
            If Trans IsNot Nothing AndAlso Trans.Connection IsNot Nothing Then Trans.Rollback()
            MsgBox(ex.Message)
        Finally
            conn.Close()
            cmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Doubles every single quote so the text can sit inside a quoted SQL literal, e.g. O'Neil
    ''' becomes O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal vText As String) As String
        Return Replace(vText, "'", "''")
    End Function

    ''' <summary>
    ''' Checks run in a fixed order: first the permission for the current mode (edit when txtID &gt;
    ''' 0, otherwise add), then a required name, then the duplicate check. The first failure shows a
    ''' message and returns False.
    ''' </summary>
    Private Function isValid() As Boolean
        If Val(txtID.Text) > 0 Then
            If lblEdit.ForeColor = Color.LightCoral Then
                MsgBox(RESTRICTED_MESSAGE_EDIT, MsgBoxStyle.Critical)
                Return False : Exit Function
            End If
        Else
            If lblAdd.ForeColor = Color.LightCoral Then
                MsgBox(RESTRICTED_MESSAGE_ADD, MsgBoxStyle.Critical)
                Return False : Exit Function
            End If
        End If
        If Trim(txtName.Text) = "" Then
            MsgBox("Please Enter Advocate Name.", MsgBoxStyle.Information, "Details")
            Return False
            Exit Function
        End If
        ' The current ID is passed so that the record being edited is not counted as its own
        ' duplicate. A new record passes 0 and is checked against the stored rows.
        If isDuplicateItemName(Trim(txtName.Text), Val(txtID.Text)) = True Then
            MsgBox("Company Advocate Name cannot be duplicate ...", MsgBoxStyle.Information, "Duplicate")
            txtName.Focus()
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Loads one record by SNo, joining Users twice to get the names of the creating and modifying
    ''' users. If no row matches, Rows(0) throws and the message box shows the error.
    ''' </summary>
    Public Sub EditVoucher(ByVal vItemId As Long)
        Try
            sql = " Select A.* , u.UserName EnterBy, l.UserName ModifiedBy " & _
                    "  From ChartedAccountantMaster  A  left outer join Users        u  on A.EnterByUserID = u.Sno " & _
                    " left outer join Users        l  on A.LastModifiedByUserID = l.Sno " & _
                    " Where A.sno = " & vItemId

            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(sql)
            txtID.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("SNo"), "N")
            txtName.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("Name"), "S")
            txtLocalAddress.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("Address"), "S")
            txtCity.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("City"), "S")
            txtEmailID.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("EmailID"), "S")
            txtPhoneNo.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("PhoneNo"), "S")
            txtMemberShipNo.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("MembershipNo"), "S")
            txtFRN.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("FirmRegistrationNo"), "S")
            '---------Enter by-------
            txtEnterBY.Text = cc.dsvalue(ds, 0, "EnterBy", 0)
            txtEnterBY.Tag = cc.dsvalue(ds, 0, "EnterByUserID", 0)
            ' A date whose year is 2099 is not displayed, and the box keeps whatever text it
            ' already had. A value that cannot convert to a date throws into the Catch.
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

    Private Sub frmItemMaster_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        canShowInfo = True
    End Sub

    ''' <summary>
    ''' Escape closes the form and Enter is turned into Tab, moving focus to the next control.
    ''' </summary>
    Private Sub frmItemMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{tab}")
        End If
    End Sub

    Private Sub cmdUserQuery_Click(sender As Object, e As EventArgs) Handles cmdUserQuery.Click
        comman_cls_obj.ShowUserQueryForm(Me.Name)
    End Sub

    ''' <summary>
    ''' Permission labels are coloured first so that the LightCoral checks in Add, Save and Delete
    ''' see the current rights.
    ''' </summary>
    Private Sub frmItemMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        comman_cls_obj.FormPermissions(Me.Name, lblAdd, lblEdit, lblDelete)
        Me.canShowInfo = False
        GridSettings()
    End Sub

    ''' <summary>
    ''' Returns True when any other row (SNo differs from vSNo) has exactly this name. It starts as
    ''' False, so an error shows a message and reports no duplicate.
    ''' </summary>
    Public Function isDuplicateItemName(ByVal vItemName As String, ByVal vSNo As Long) As Boolean
        isDuplicateItemName = False
        Try
            sql = "SELECT  im.* " & _
               "FROM ChartedAccountantMaster im " & _
               "WHERE im.Name = '" & SqlText(vItemName) & "' " & _
               "AND im.SNO <> " & vSNo

            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(sql)
            If ds.Tables(0).Rows.Count = 0 Then
                isDuplicateItemName = False
            Else
                isDuplicateItemName = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    Private Sub sendSMSAlert(ByVal vAddMode As Boolean)

    End Sub
    ''' <summary>
    ''' RowIndex is -1 when a header is double-clicked, and that case is skipped. The hidden key
    ''' comes from the ID column and is then passed to EditVoucher.
    ''' </summary>
    Private Sub grd_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        If grd.RowCount > 0 AndAlso e.RowIndex >= 0 Then
            txtID.Text = Val(grd.Item(grdEnum.ID, e.RowIndex).Value)
            EditVoucher(Val(txtID.Text))
        End If
    End Sub

    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSCourseName.KeyDown
        If e.KeyCode = Keys.Enter Then
            ShowData()
        End If
    End Sub
    ''' <summary>
    ''' "where 1 = 1" lets each optional filter be appended with "and". The name filter comes from
    ''' the wildcard helper, and the ID filter is added only for a non-zero ID.
    ''' </summary>
    Private Sub ShowData()
        grd.Rows.Clear()
        Try
            sql = "Select A.*  " & _
                 "From ChartedAccountantMaster A " & _
                 " where 1 = 1  "
            sql += comman_cls_obj.getWildCardSQLTextBoxWithCheckBox("A.Name", txtSCourseName, chkWildCard)
            If Val(txtSCourseID.Text) <> 0 Then
                sql += " and A.SNo = " & Val(txtSCourseID.Text)
            End If
            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(sql)
            If ds.Tables(0).Rows.Count <> 0 Then
                With grd
                    .Rows.Clear()
                    For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                        .Rows.Add()
                        ' The # column is a 1-based running count of the results. The database key
                        ' goes to the ID column and is what double-click reads.
                        .Item(grdEnum.Sno, i).Value = i + 1
                        .Item(grdEnum.Name, i).Value = ds.Tables(0).Rows(i).Item("Name")
                        .Item(grdEnum.EmailID, i).Value = ds.Tables(0).Rows(i).Item("EmailID")
                        .Item(grdEnum.PhoneNo, i).Value = ds.Tables(0).Rows(i).Item("PhoneNO")
                        .Item(grdEnum.MembershipNo, i).Value = ds.Tables(0).Rows(i).Item("MembershipNo")
                        .Item(grdEnum.FirmRegistrationNo, i).Value = ds.Tables(0).Rows(i).Item("FirmRegistrationNo")
                        .Item(grdEnum.ID, i).Value = ds.Tables(0).Rows(i).Item("SNo")
                        .Rows(i).Height = 16
                    Next i
                End With
            Else
                MsgBox("There is no data", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
