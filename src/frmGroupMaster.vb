' Maintains CompanyGroupMaster records from a Windows form: a search fills the grid, a
' double-click loads one row into the edit fields, and Save or Delete writes the change back. The
' number in txtID sets the mode. Zero or blank means a new record, and a positive value means the
' row with that SNo. Permissions come from the foreground colour of lblAdd, lblEdit and lblDelete,
' which FormPermissions sets at load; LightCoral blocks the action. Save and Delete open the
' shared connection if it is closed, work inside a transaction, and close the connection again in
' Finally.
Option Explicit On
Imports System.Data
Imports System.Data.SqlClient
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Windows.Forms

Public Class frmGroupMaster
    Dim sql As String
    Dim ds As DataSet
    Dim canShowInfo As Boolean
    Dim Trans As SqlTransaction = Nothing
    Dim cmd As New SqlCommand

    ''' <summary>
    ''' The names become the grid column names, and their values 0, 1 and 2 are the column indexes
    ''' that ShowData and the double-click handler use, so the order must match the AddGridCol
    ''' calls.
    ''' </summary>
    Private Enum grdEnum
        Sno
        Name
        ID
    End Enum

    Private Sub GridSettings()

        comman_cls_obj.AddGridCol(Me.grd, grdEnum.Sno.ToString, "#", 30, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, Nothing)
        comman_cls_obj.AddGridCol(Me.grd, grdEnum.Name.ToString, "Name", 200, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(Me.grd, grdEnum.ID.ToString, "ID", 30, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, Nothing)

        ' Rows are cleared after the columns exist and before the saved settings and standard
        ' style are applied to the grid.
        Me.grd.Rows.Clear()
        comman_cls_obj.GetGridSettings(Me, Me.grd)
        Grid_Standered_Setting(Me, Me.grd, GridRowStyleColor.Reports)

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Clear_Fields()
    End Sub

    Private Sub Clear_Fields()
        Me.txtID.Clear()
        Me.txtName.Clear()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

        ' LightCoral means FormPermissions denied delete rights for this form.
        If Me.lblDelete.ForeColor = Color.LightCoral Then
            MsgBox(RESTRICTED_MESSAGE_DELETE, vbCritical)
            Exit Sub
        End If

        ' Val gives 0 for blank or non-numeric text, so no record is loaded.
        If Val(CStr(Me.txtID.Text)) <= 0 Then
            MsgBox("Please Select record for delete.", vbInformation)
            Exit Sub
        End If

        If MsgBox("Are you sure to Delete this Record ?", MsgBoxStyle.YesNo) = vbNo Then
            Exit Sub
        End If

        Dim myTrans As SqlTransaction = Nothing
        Dim mycmd = New SqlCommand

        mycmd = New SqlCommand
        ' Finally closes conn afterwards even if it was already open before this handler ran.
        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If
        Try

            myTrans = conn.BeginTransaction()
            mycmd.Transaction = myTrans
            mycmd.Connection = conn

            mycmd.Parameters.AddWithValue("@SNo", Val(txtID.Text))
            comman_cls_obj.ExecuteNonQuery_Conn(mycmd, "DELETE FROM CompanyGroupMaster WHERE SNo = @SNo")
            myTrans.Commit()

            MsgBox("Data Deleted Sucessfully", MsgBoxStyle.Information)
            Clear_Fields()

        Catch ex As Exception
            MsgBox(ex.Message)
            ' A SqlTransaction's Connection becomes Nothing once it is committed or rolled back,
            ' so this only rolls back a transaction that began and is still open.
            If myTrans IsNot Nothing AndAlso myTrans.Connection IsNot Nothing Then myTrans.Rollback()
        Finally
            conn.Close()
            mycmd.Dispose()
        End Try
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        If MsgBox("Doy you want to Exit?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Exit") = MsgBoxResult.Yes Then Me.Close()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        If Me.lblAdd.ForeColor = Color.LightCoral Then
            MsgBox(RESTRICTED_MESSAGE_ADD, vbCritical)
            Exit Sub
        End If
        If MsgBox("Do you want to Add New Agent?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "New Entry") = MsgBoxResult.Yes Then
            Clear_Fields()
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim sSQL As String = ""
        ' The class-level cmd is replaced on each save and disposed in Finally.
        cmd = New SqlCommand

        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If

        Try
            ' Exit Sub here still runs Finally, so the connection opened above is closed even when
            ' validation fails.
            If Not isValid() Then
                comman_cls_obj.FREE()
                Exit Sub
            End If

            Trans = conn.BeginTransaction()
            cmd.Transaction = Trans
            cmd.Connection = conn

            ' For example, txtID "12" produces an update of SNO 12, while "" or "0" produces an
            ' insert.
            If Val(Me.txtID.Text) <> 0 Then  ''''========== Edit

                ' Doubling single quotes keeps a name such as O'Hara inside the SQL literal. The
                ' date comes from the server through cmd, which is already bound to the
                ' transaction, so the client clock is not used.
                sSQL = " Update CompanyGroupMaster Set " _
                & "Name  = '" & Replace(txtName.Text, "'", "''") & "'," _
                & " LastModifiedByUserID = '" & CStr(CURRENT_USER_ID) & "'," _
                & " LastModifiedON = '" & comman_cls_obj.get_ServerDate_Conn(cmd).ToString("MM/dd/yyyy") & "'" _
                & " Where SNO = " & Val(Me.txtID.Text)
                comman_cls_obj.ExecuteNonQuery_Conn(cmd, sSQL)

            Else ''''==============================  Add

                ' A new row records the same user and server date as both creator and last
                ' modifier.
                sSQL = "Insert into CompanyGroupMaster (" _
                & "Name," _
                & "EnterByUserID," _
                & "EnteredON," _
                & "LastModifiedByUserID," _
                & "LastModifiedON" _
                & ") Values (" _
                & "'" & Replace(txtName.Text, "'", "''") & "'," _
                & "'" & CStr(CURRENT_USER_ID) & "'," _
                & "'" & comman_cls_obj.get_ServerDate_Conn(cmd).ToString("MM/dd/yyyy") & "'," _
                & "'" & CStr(CURRENT_USER_ID) & "'," _
                & "'" & comman_cls_obj.get_ServerDate_Conn(cmd).ToString("MM/dd/yyyy") & "')"
                comman_cls_obj.ExecuteNonQuery_Conn(cmd, sSQL)

                ' The highest SNO is read through the same transaction-bound command, so it sees
                ' the uncommitted insert.
                Dim id As Long = comman_cls_obj.GET_MAX_ID_CMD("CompanyGroupMaster", "SNO", "", cmd)

            End If

            ' The commit runs only after every statement succeeded; any exception skips it and
            ' falls to the rollback below.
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

    Private Function isValid() As Boolean
        ' The right that is checked follows the mode: an existing record needs edit rights and a
        ' new one needs add rights.
        If Val(Me.txtID.Text) > 0 Then
            If Me.lblEdit.ForeColor = Color.LightCoral Then
                MsgBox(RESTRICTED_MESSAGE_EDIT, vbCritical)
                Return False
            End If
        Else
            If Me.lblAdd.ForeColor = Color.LightCoral Then
                MsgBox(RESTRICTED_MESSAGE_ADD, vbCritical)
                Return False
            End If
        End If

        ' Trim rejects names that are only spaces, and the duplicate check also uses the trimmed
        ' name.
        If Trim(Me.txtName.Text) = "" Then
            MsgBox("Please Enter Company Group Name.", vbInformation, "Details")
            Return False
        Else

            ' The current ID is passed so that a record being edited does not match itself. A new
            ' record passes 0.
            If isDuplicateItemName(Trim(Me.txtName.Text), Val(Me.txtID.Text)) = True Then
                MsgBox("Company Group name cannot be duplicate ...", vbInformation, "Duplicate")
                Me.txtName.Focus()
                Return False
            End If

        End If

        Return True
    End Function

    Public Sub EditVoucher(ByVal vItemId As Long)
        Try
            ' The left joins keep the group row even when either user row is missing, and then the
            ' user name columns are null.
            sql = " Select A.* , u.UserName EnterBy, l.UserName ModifiedBy  " _
                & " From CompanyGroupMaster  A " _
                & " left outer join Users        u  on A.EnterByUserID = u.Sno " _
                & " left outer join Users        l  on A.LastModifiedByUserID = l.Sno " _
                & " Where A.sno = " & vItemId
            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(sql)


            ' If no row matches, Rows(0) throws and the Catch shows the message, leaving the
            ' fields partly filled.
            Me.txtID.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("SNo"), "N")
            Me.txtName.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("Name"), "S")

            Me.txtEnterBY.Text = cc.dsvalue(ds, 0, "EnterBy", 0)
            Me.txtEnterBY.Tag = CStr(cc.dsvalue(ds, 0, "EnterByUserID", 0))
            ' A date whose year is 2099 is not shown, so the text box keeps whatever it held
            ' before. A null value here would make Convert.ToDateTime throw into the Catch.
            If Convert.ToDateTime(cc.dsvalue(ds, 0, "EnteredOn", 0)).Year <> 2099 Then Me.txtEnteredOn.Text = cc.dsvalue(ds, 0, "EnteredOn", 0)
            If Convert.ToDateTime(cc.dsvalue(ds, 0, "LastModifiedOn", 0)).Year <> 2099 Then Me.txtModifiedOn.Text = cc.dsvalue(ds, 0, "LastModifiedOn", 0)
            Me.txtModifiedBy.Text = cc.dsvalue(ds, 0, "ModifiedBy", 0)


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmItemMaster_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        canShowInfo = True
    End Sub

    ''' <summary>
    ''' Enter is turned into a Tab key press so that it moves focus to the next control.
    ''' </summary>
    Private Sub frmItemMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            SendKeys.Send("{tab}")
        End If
    End Sub

    Private Sub cmdUserQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUserQuery.Click
        comman_cls_obj.ShowUserQueryForm(Me.Name)
    End Sub

    Private Sub frmItemMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This must run before any button is used, because every permission check reads the label
        ' colours it sets.
        comman_cls_obj.FormPermissions(Me.Name, lblAdd, lblEdit, lblDelete)
        Me.canShowInfo = False
        GridSettings()
    End Sub

    Public Function isDuplicateItemName(ByVal vItemName As String, ByVal vSNo As Long) As Boolean
        isDuplicateItemName = False
        Try
            ' The match is on the exact name and skips the row whose SNO is vSNo. On an error the
            ' message is shown and False is returned, so the save goes ahead.
            sql = "SELECT  im.* FROM CompanyGroupMaster im WHERE im.Name = '" & Replace(vItemName, "'", "''") & "' AND im.SNO <> " & vSNo
            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(sql)
            ' Any matching row, however many there are, counts as a duplicate.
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

    Private Sub grd_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        ' RowIndex is -1 for the header row, so header double-clicks are ignored.
        If grd.RowCount > 0 AndAlso e.RowIndex >= 0 Then
            ' The SNo stored in the ID column becomes txtID, which switches Save into update mode
            ' for this row.
            Me.txtID.Text = Val(grd.Item(grdEnum.ID, e.RowIndex).Value)
            EditVoucher(Val(txtID.Text))
        End If
    End Sub

    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSCourseName.KeyDown
        If e.KeyCode = Keys.Enter Then
            ShowData()
        End If
    End Sub

    Private Sub ShowData()
        Me.grd.Rows.Clear()
        Try
            sql = "Select A.* " _
            & " From CompanyGroupMaster A " _
            & " where 1 = 1  "
            ' "where 1 = 1" lets each filter be appended as an " and" clause without checking
            ' whether it is the first condition.
            sql = sql + comman_cls_obj.getWildCardSQLTextBoxWithCheckBox("A.Name", txtSCourseName, chkWildCard)

            ' The ID filter is added only for a nonzero number, so a blank ID field searches by
            ' name alone.
            If Val(txtSCourseID.Text) <> 0 Then sql = sql + " and A.SNo = " + CStr(Val(txtSCourseID.Text))

            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(sql)

            If ds.Tables(0).Rows.Count <> 0 Then
                With grd
                    .Rows.Clear()
                    For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                        .Rows.Add()
                        ' Column 0 shows a 1-based row number, and column 2 holds the SNo that the
                        ' double-click handler reads.
                        .Item(0, i).Value = i + 1
                        .Item(1, i).Value = ds.Tables(0).Rows(i).Item("Name")
                        .Item(2, i).Value = ds.Tables(0).Rows(i).Item("SNo")
                        .Rows(i).Height = 16
                    Next
                End With

            Else
                ' When nothing matches, the grid stays empty because it was cleared at the start.
                MsgBox("There is no data", MsgBoxStyle.Information)
            End If

        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
