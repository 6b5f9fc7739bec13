Imports ReturnManagement.Connection
Imports ReturnManagement.users

Public Class frmUserMaster

    ''' <summary>
    ''' Reused by CopyUserSettings and EditVoucher for the query text they build before running it.
    ''' </summary>
    Dim sql As String
    Dim ds As DataSet
    ''' <summary>
    ''' Carries the field values that objUsers.Insert_Update writes for either stored procedure
    ''' name.
    ''' </summary>
    Dim objUsers_prp As New cls_users_Prp
    Dim objUsers As New cls_users
    ''' <summary>
    ''' Grid column positions start at zero, so Sno is column 0 and CB is column 3.
    ''' </summary>
    Private Enum grdEnumCompany
        Sno
        CompName
        CompId
        CB
    End Enum
    Private Enum grdEnumPlant
        Sno
        PlantName
        Location
        PlantId
        CB
        LocationID
    End Enum
    Private Enum grdEnumSession
        Sno
        SessionName
        YearId
        CB
    End Enum
    ''' <summary>
    ''' Escape closes the form, and Enter is turned into Tab so that Enter moves focus to the next
    ''' field.
    ''' </summary>
    Private Sub frmUserMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            SendKeys.Send("{tab}")
        End If
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Clear_Fields()

    End Sub
    ''' <summary>
    ''' Empties the header panel, both detail panels and the department lookup.
    ''' </summary>
    Private Sub Clear_Fields()
        comman_cls_obj.clear_all(Me.panelHeader.Controls)
        comman_cls_obj.clear_all(Me.Panel1.Controls)
        comman_cls_obj.clear_all(Me.Panel2.Controls)
        LovDepartment1.GAL_ClearData()

    End Sub
    ''' <summary>
    ''' Sets column vCol to False in every row of the grid; on an empty grid the loop runs 0 To -1
    ''' and does nothing.
    ''' </summary>
    Private Sub ClearGridSelection(ByVal vGrd As DataGridView, ByVal vCol As Integer)

        For i As Integer = 0 To vGrd.Rows.Count - 1
            vGrd.Item(vCol, i).Value = False
        Next

    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click

        If MsgBox("Do you want to Exit?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Exit") = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Checks run in order and stop at the first failure, so only one message is shown at a time.
    ''' </summary>
    Private Function IsValid() As Boolean
        If comman_cls_obj.checkBlankTextBox(txtUserName, "Please Enter UserName") = False Then Return False
        If comman_cls_obj.checkBlankTextBox(txtPassword, "Please Enter Password") = False Then Return False
        If comman_cls_obj.checkBlankTextBox(LovDepartment1.txtDepartment, "Please Select Department") = False Then Return False
        If comman_cls_obj.checkComboSelection(cboUserType, "Please Select UserType") = False Then Return False

        Return True

    End Function
    ''' <summary>
    ''' Replaces the target user's UserManagement rows with copies of the rows of the user picked in
    ''' LovUsers. The delete runs first so that saving again does not duplicate rows. If the source
    ''' user has no rows, the target ends up with none. It uses the caller's command, so it commits
    ''' or rolls back with the user save.
    ''' </summary>
    Private Sub CopyUserSettings(ByVal vUserID As Integer, ByVal vCmd As SqlClient.SqlCommand)
        sql = " Delete From UserManagement Where UserID = " & vUserID
        cc.ExecuteNonQuery_Conn(vCmd, sql)

        sql = " INSERT INTO UserManagement(UserID,FormCaption,AddAllow,EditAllow,EditBeforePrintAllow,DeleteAllow,DeleteBeforePrintAllow" & _
                " ,DisplayAllow,FormName,AllowUserID,MenuMasterID) " & _
                " Select " & vUserID & ",FormCaption,AddAllow,EditAllow,EditBeforePrintAllow,DeleteAllow,DeleteBeforePrintAllow" & _
                " ,DisplayAllow,FormName,AllowUserID,MenuMasterID  From UserManagement Where UserID  = " & Val(LovUsers.GAL_Tag)
        cc.ExecuteNonQuery_Conn(vCmd, sql)


    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim cmd As New SqlClient.SqlCommand
        Dim voucherid As Integer
        Dim myTrans As SqlClient.SqlTransaction = Nothing

        ' The Finally block closes the connection again, including when validation fails.
        If conn.State = ConnectionState.Closed Then conn.Open()

        Try
            If IsValid() = False Then
                comman_cls_obj.FREE()
                Exit Sub
            End If
            ' The insert or update, the new-id lookup and the permission copy all use this one
            ' command, so they succeed or fail together.
            myTrans = conn.BeginTransaction()
            cmd.Transaction = myTrans
            cmd.Connection = conn
            With objUsers_prp

                .pUserName = Trim(txtUserName.Text)
                .pPassword = Trim(txtPassword.Text)
                .pdescription = Trim(txtDescription.Text)
                ' Stored as the user's UserID, which EditVoucher joins back to Users to show who
                ' last modified the record.
                .pUserID = CURRENT_USER_ID

                .pDepID = Val(LovDepartment1.GAL_Tag)
                .pxyz = ""
                If chkDeActivate.Checked = True Then
                    .pDeActivate = 1
                Else
                    .pDeActivate = 0
                End If
                .pLocationID = 0
                .pPasswordExpired = 0
                .pMailID = Trim(txtEmail.Text)
                .pUserFullName = Trim(txtFullName.Text)
                .pContactNo = Trim(txtContactNo.Text)
                .pOnlineMessanger = ""
                .pAppSkinType = ""
                .pIpAddress = Trim(txtIpAddress.Text)
                .pexeVersion = EXE_VERSION
                .pSystemName = ""
                ' Both dates are read from the server through the transaction's command, so each
                ' save resets them to server time.
                .pLastLogonDate = comman_cls_obj.get_ServerDate_Conn(cmd)
                .pNeberoIp = ""
                .pmailFooter = Trim(txtMailFooter.Text)
                .pPasswordChangedDate = comman_cls_obj.get_ServerDate_Conn(cmd)
                .pUserType = cboUserType.Text
                .pTestingAllow = "N"
            End With
            ' A positive serial number means an existing user. For example, "15" runs Users_Update
            ' with voucherid 15. A blank value gives Val 0, which runs Users_Insert and then reads
            ' the highest Sno inside the same transaction as the new id.
            If Val(txtSno.Text) > 0 Then

                objUsers_prp.pSNo = Val(txtSno.Text)
                objUsers.Insert_Update(objUsers_prp, cmd, "Users_Update")
                voucherid = Val(txtSno.Text)
            Else
                objUsers_prp.pSNo = 0
                objUsers.Insert_Update(objUsers_prp, cmd, "Users_Insert")
                voucherid = comman_cls_obj.GET_MAX_ID_CMD("Users", "Sno", "", cmd)
            End If
            ' Permissions are copied only when a source user has been chosen in the lookup.
            If Val(LovUsers.GAL_Tag) > 0 Then CopyUserSettings(voucherid, cmd)

            myTrans.Commit()

            MsgBox("Data Saved Sucessfully.", MsgBoxStyle.Information)
            ' After an edit the form closes; after a new entry it is cleared for the next one.
            If txtSno.Text <> "" Then
                Me.Close()
            Else
                Clear_Fields()
            End If


        Catch ex As Exception
            ' Once a transaction has been committed its Connection is Nothing, so an error after
            ' the commit does not try to roll back.
            If myTrans IsNot Nothing AndAlso myTrans.Connection IsNot Nothing Then myTrans.Rollback()
            MsgBox(ex.Message())
        Finally
            conn.Close()
            cmd.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Clears the form, then loads a single user by serial number. The left joins return the user
    ''' even when the department or modifying user is missing. Filling txtSno makes the next save an
    ''' update.
    ''' </summary>
    Public Sub EditVoucher(ByVal vUserID As Long)
        ds = New DataSet

        Clear_Fields()
        Try


            sql = " Select u.SNo, u.UserfullName, u.UserName, u.Password ,u.description,u.DepId, dm.DepName," & _
                  "u.LocationId,  u.MailID, u.IpAddress, u.ContactNo, u.MailFooter, u.DeActivate, (us.UserName ) ModifiedBy," & _
                  " u.PasswordChangedDate,u.UserType,u.TestingAllow" & _
                  " From Users u left outer join DepartmentMaster dm on dm.ID = u.DepID" & _
                  " left outer join Users			us on us.SNo = u.UserID" & _
                  " Where u.Sno = " & vUserID


            ds = comman_cls_obj.Return_DataSet(sql)

            txtSno.Text = comman_cls_obj.dsvalue(ds, 0, "Sno", 0)
            txtUserName.Text = comman_cls_obj.dsvalue(ds, 0, "UserName", 0)
            txtPassword.Text = comman_cls_obj.dsvalue(ds, 0, "Password", 0)
            txtDescription.Text = comman_cls_obj.dsvalue(ds, 0, "Description", 0)
            LovDepartment1.GAL_Text = comman_cls_obj.dsvalue(ds, 0, "DepName", 0)
            LovDepartment1.GAL_Tag = comman_cls_obj.dsvalue(ds, 0, "DepID", 0)
            txtMailFooter.Text = comman_cls_obj.dsvalue(ds, 0, "MailFooter", 0)
            txtFullName.Text = comman_cls_obj.dsvalue(ds, 0, "UserFullName", 0)
            txtEmail.Text = comman_cls_obj.dsvalue(ds, 0, "MailID", 0)
            txtContactNo.Text = comman_cls_obj.dsvalue(ds, 0, "ContactNo", 0)
            txtIpAddress.Text = comman_cls_obj.dsvalue(ds, 0, "IpAddress", 0)
            cboUserType.Text = comman_cls_obj.dsvalue(ds, 0, "UserType", 0)
            ' A stored DeActivate of 1 ticks the box; any other value leaves it unticked.
            If comman_cls_obj.dsvalue(ds, 0, "DeActivate", 0) = 1 Then
                chkDeActivate.CheckState = CheckState.Checked
            Else
                chkDeActivate.CheckState = CheckState.Unchecked
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    
    ''' <summary>
    ''' Unchecked masks the password with asterisks; checked clears the mask so the password shows
    ''' as typed.
    ''' </summary>
    Private Sub chkShowPass_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowPass.CheckedChanged
        If chkShowPass.CheckState = CheckState.Unchecked Then
            txtPassword.PasswordChar = "*"
        Else
            txtPassword.PasswordChar = ""
        End If
    End Sub

    Private Sub cmdUserQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUserQuery.Click
        comman_cls_obj.ShowUserQueryForm(Me.Name)
    End Sub

    Private Sub GridPermissionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridPermissionsToolStripMenuItem.Click
        comman_cls_obj.GridPermissions(Me)
    End Sub

    ''' <summary>
    ''' Clearing txtSno here means the next save inserts a new user.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Clear_Fields()
    End Sub

    Private Sub cmdCancel_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Clear_Fields()
    End Sub
End Class
