' Creates, loads, updates and deletes receipt vouchers in the ReceiptMaster table. EditVoucher
' fills the form from one ReceiptMaster row joined to its company, group and user names.
' cmdSave_Click copies the fields into objReceiptMaster_prp and passes them, with a command inside
' a transaction, to objReceiptMaster.Insert_Update under the "ReceiptMaster_InsertUpdate" name.
' Add, edit and delete rights are read from the fore colour of lblAdd, lblEdit and lblDelete,
' which are handed to FormPermissions on load. txtVoucherID holds the SNo of the loaded row, and
' txtCompID decides whether a save counts as an edit or an add.
Imports System.Data.SqlClient

Public Class frmReceiptVoucher

    ''' <summary>
    ''' One property holder is reused for every save; each save overwrites all the fields it sets
    ''' before calling Insert_Update.
    ''' </summary>
    Dim objReceiptMaster_prp As New clsReceiptVoucher.cls_ReceiptVoucher_Prp
    Dim objReceiptMaster As New clsReceiptVoucher.cls_ReceiptVoucher

    ''' <summary>
    ''' Set False on load and True on every activation of the form.
    ''' </summary>
    Private canShowInfo As Boolean

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Clear_Fields()
    End Sub
    ''' <summary>
    ''' Resets the party fields and txtVoucherID, so the next save sends SNo 0 (Val of empty text is
    ''' 0). Amounts, narration, group, city, state and GSTIN are left as they are.
    ''' </summary>
    Private Sub Clear_Fields()
        txtCompID.Clear()
        txtPersonName.Clear()
        txtCompanyName.Clear()
        ' An index of -1 removes the selection so no type shows.
        cboType.SelectedIndex = -1
        txtLocalAddress.Clear()
        txtPanNo.Clear()
        txtTanNo.Clear()

        txtVoucherNo.Clear()
        txtVoucherID.Clear()

        ' Puts a fresh voucher number from get_MaxID over ReceiptMaster.VoucherNo in place of the
        ' one just cleared.
        txtVoucherNo.Text = comman_cls_obj.get_MaxID("ReceiptMaster", "VoucherNo", "")
        txtVoucherNo.Focus()
    End Sub
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

        ' A LightCoral colour on the label is what marks the delete right as withheld.
        If lblDelete.ForeColor = Color.LightCoral Then
            MsgBox(RESTRICTED_MESSAGE_DELETE, vbCritical)
            Exit Sub
        End If

        ' Only EditVoucher fills txtCompID, so a value above zero means a voucher is loaded; empty
        ' text gives Val 0 and stops here.
        If Val(txtCompID.Text) <= 0 Then
            MsgBox("Please Select record for delete.", vbInformation)
            Exit Sub
        End If

        If MsgBox("Are you sure to Delete this Record ?", vbYesNo) = vbNo Then Exit Sub
        Dim trans As SqlClient.SqlTransaction = Nothing
        Dim cmd As New SqlCommand
        Dim strTempsql As String
        cmd = New SqlCommand

        ' The shared connection is opened only if it is closed; the Finally block closes it on
        ' every path.
        If conn.State = ConnectionState.Closed Then conn.Open()
        Try
            ' The single DELETE runs inside a transaction, so a failure before Commit can be
            ' rolled back.
            trans = conn.BeginTransaction
            cmd.Transaction = trans
            cmd.Connection = conn

            ' The row to delete is the loaded voucher, keyed by txtVoucherID.
            strTempsql = "Delete from ReceiptMaster Where SNo = " & Val(txtVoucherID.Text)
            comman_cls_obj.ExecuteNonQuery_Conn(cmd, strTempsql)

            trans.Commit()
            MsgBox("Data Deleted Sucessfully", MsgBoxStyle.Information)
            Clear_Fields()

        Catch ex As Exception
            MsgBox(ex.Message)
            ' Rollback runs only while the transaction is still bound to a connection, because a
            ' committed or completed transaction has no Connection.
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
        Finally
            conn.Close()
            cmd.Dispose()
        End Try
    End Sub


    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click

        ' MsgBox returns the chosen button, which is compared with vbYes; any other answer keeps
        ' the form open.
        Dim tempPrompt As Integer = MsgBox("Doy you want to Exit?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Exit")
        If tempPrompt = vbYes Then
            Me.Close()
        End If
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        If lblAdd.ForeColor = Color.LightCoral Then
            MsgBox(RESTRICTED_MESSAGE_ADD, vbCritical)
            Exit Sub
        End If

        If MsgBox("Do you want to Add New Voucher?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "New Voucher") = vbYes Then
            Clear_Fields()
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim iID As Integer
        Dim Ty As Integer

        Try

            ' isValid has already shown its own message, so FREE is called and the save stops.
            If isValid() = False Then
                comman_cls_obj.FREE()
                Exit Sub
            End If

            cmd = New SqlCommand
            ' The connection is prepared before BeginTransaction, and the command is bound to
            ' both, so Insert_Update and the server date reads run inside the same transaction.
            comman_cls_obj.connectionString(conn)
            Trans = conn.BeginTransaction
            cmd.Transaction = Trans
            cmd.Connection = conn

            With objReceiptMaster_prp
                .pVoucherNo = Val(txtVoucherNo.Text)
                .pVoucherDate = dtpVoucherDate.Value
                ' 0 for a new voucher and the loaded SNo for an edit; Insert_Update gets this
                ' value to tell the two cases apart.
                .pSNo = Val(txtVoucherID.Text)
                .pCompID = Lov_Assesse1.GAL_Tag
                .pGroupID = Val(txtgroupName.Tag)

                ' Stored as "C" for cash and "B" otherwise; EditVoucher reads "B" back into
                ' optBank.
                .pType = IIf(optCash.Checked = True, "C", "B")
                .pCashAmount = Val(txtCashAmount.Text)
                ' The cheque number goes through Val, so only the leading number is kept; for
                ' example "00123A" is saved as 123.
                .pChequeNo = Val(txtChequeNo.Text)
                .pChequeDate = dtpChequeDate.Value
                .pChequeAmount = Val(txtChequeAmount.Text)
                .pNarration = txtNarration.Text

                .pEnterByUserID = CURRENT_USER_ID
                ' Both timestamps come from the server clock through the same command and are set
                ' on every save.
                .pEnteredON = comman_cls_obj.get_ServerDate_Conn(cmd)
                .pLastModifiedByUserID = CURRENT_USER_ID
                .pLastModifiedON = comman_cls_obj.get_ServerDate_Conn(cmd)
            End With

            ' Commit is reached only if this call returns without throwing; any exception jumps to
            ' the rollback below.
            objReceiptMaster.Insert_Update(Ty, objReceiptMaster_prp, cmd, "ReceiptMaster_InsertUpdate")

            If Val(txtVoucherID.Text) > 0 Then iID = Val(txtVoucherID.Text)

            Trans.Commit()

            MsgBox("Data Saved Sucessfully.", vbInformation)

            ' A form that had a loaded voucher closes after saving; a new entry is cleared so the
            ' next voucher can be typed.
            If Val(txtCompID.Text) > 0 Then
                Me.Close()
            Else
                Clear_Fields()
            End If


        Catch ex As Exception
            If Trans IsNot Nothing AndAlso Trans.Connection IsNot Nothing Then Trans.Rollback()
            MsgBox(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Checks the edit right when a voucher is loaded and the add right otherwise, then checks that
    ''' the voucher number is unique.
    ''' </summary>
    Private Function isValid() As Boolean

        If Val(txtCompID.Text) > 0 Then
            If lblEdit.ForeColor = Color.LightCoral Then
                MsgBox(RESTRICTED_MESSAGE_EDIT, vbCritical)
                Return False
            End If
        Else
            If lblAdd.ForeColor = Color.LightCoral Then
                MsgBox(RESTRICTED_MESSAGE_ADD, vbCritical)
                Return False
            End If
        End If


        ' Passing the current SNo leaves the row being edited out of the search, so saving a
        ' loaded voucher again with the same number passes; for a new voucher, SNo 0 is passed.
        If isDuplicateInvoiceNo(Val(txtVoucherNo.Text), Val(txtVoucherID.Text)) Then
            MsgBox("Vocher No cannot be duplicate ...", vbInformation, "Duplicate")
            isValid = False
            txtPersonName.Focus()
            Exit Function
        End If

        Return True
    End Function

    ''' <summary>
    ''' Loads the voucher with SNo vID. The left joins let a voucher with no matching company, group
    ''' or user still load, and those columns come through as nulls. The query aliases (InvoiceID,
    ''' InvoiceNo, InvoiceDate, VoucherType) are the names the Item lookups below use.
    ''' </summary>
    Public Sub EditVoucher(ByVal vID As Integer)


        Try
            Dim strQuery As String

            strQuery = " Select IM.SNO INvoiceID, IM.VoucherNo INvoiceNo, IM.VoucherDate InvoiceDate, IM.Type VoucherType, IM.CashAmount, IM.ChequeNo, IM.ChequeDate, IM.ChequeAmount, IM.Narration," &
                       "IM.EnteredOn, IM.LastModifiedOn, " &
                         "  CM.SNO CompID, CM.PersonName, CM.CompanyName, CM.Address, Cm.City, CM.State, CM.Pan,CM.Tan,CM.GSTIN, " &
                       "CM.Type,CM.GroupID, isnull(CGM.Name,'') GroupName , " &
                       " u.UserName EnterBy, l.UserName ModifiedBy " &
                       " from ReceiptMaster IM Left outer Join CompanyMaster CM ON IM.CompID = CM.SNO " &
                       "                       left outer join CompanyGroupMaster CGM on CM.GroupID = CGM.SNo " &
                       " left outer join Users        u  on im.EnterByUserID = u.Sno " &
                       " left outer join Users        l  on im.LastModifiedByUserID = l.Sno " &
                       " Where IM.SNo = " & vID
            Dim ds As New DataSet
            ds = comman_cls_obj.Return_DataSet(strQuery)
            ' If no row matches, every field keeps its current value.
            If ds.Tables(0).Rows.Count > 0 Then

                txtVoucherNo.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("InvoiceNo"), "N")
                txtVoucherID.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("InvoiceID"), "N")
                dtpVoucherDate.Value = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("InvoiceDate"), "D")
                ' The option buttons are set before the amounts below, because their
                ' CheckedChanged handlers clear the other group's controls. Setting them later
                ' would erase the loaded cash or cheque values. Any type other than "B" shows as
                ' cash.
                optBank.Checked = (comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("VoucherType"), "S") = "B")
                optCash.Checked = Not optBank.Checked
                txtCashAmount.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("CashAmount"), "N")
                txtChequeNo.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("ChequeNo"), "S")
                dtpChequeDate.Value = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("ChequeDate"), "D")
                txtChequeAmount.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("ChequeAmount"), "N")
                txtNarration.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("Narration"), "S")

                Lov_Assesse1.GAL_Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("PersonName"), "S")
                ' The tag holds the company SNo that the save writes to pCompID.
                Lov_Assesse1.GAL_Tag = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("CompID"), "N")

                txtCompID.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("CompID"), "N")
                txtPersonName.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("PersonName"), "S")
                txtCompanyName.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("CompanyName"), "S")

                txtLocalAddress.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("Address"), "S")
                txtCity.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("City"), "S")
                txtState.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("State"), "S")
                txtPanNo.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("Pan"), "S")

                txtTanNo.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("Tan"), "S")
                txtGSTIN.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("GSTIN"), "S")
                cboType.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("Type"), "S")

                txtgroupName.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("GroupName"), "S")
                ' The Tag carries GroupID, which the save reads back with Val into pGroupID.
                txtgroupName.Tag = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("GroupID"), "N")
                txtEnterBY.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("EnterBy"), "S")
                txtModifiedBy.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("ModifiedBy"), "S")
                txtEnteredOn.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("EnteredOn"), "D")
                txtModifiedOn.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("LastModifiedOn"), "D")
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub frmItemMaster_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        canShowInfo = True
    End Sub
    ''' <summary>
    ''' Escape closes the form; Enter sends a Tab keystroke, so it moves focus to the next control.
    ''' </summary>
    Private Sub frmItemMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{tab}")
        End If
    End Sub
    Private Sub cmdUserQuery_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Opens the user query form for this form's name.
        comman_cls_obj.ShowUserQueryForm(Me.Name)
    End Sub
    Private Sub frmItemMaster_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The three labels given here are the ones whose colour later gates add, edit and delete.
        comman_cls_obj.FormPermissions(Me.Name, lblAdd, lblEdit, lblDelete)
        canShowInfo = False
    End Sub

    ''' <summary>
    ''' Returns True when another row already has the voucher number. If the query throws, the error
    ''' is shown and False is returned.
    ''' </summary>
    Public Function isDuplicateInvoiceNo(ByVal vInvoiceNo As Long, ByVal vSNo As Long) As Boolean

        isDuplicateInvoiceNo = False

        Try
            Dim strQuery As String
            ' The numbers are put into the SQL text directly; a row whose sno equals vSNo is not
            ' counted.
            strQuery = "SELECT  im.* FROM ReceiptMaster im WHERE im.VoucherNo = " & vInvoiceNo & " AND im.sno <> " & vSNo
            Dim ds As New DataSet
            ds = comman_cls_obj.Return_DataSet(strQuery)
            If ds.Tables(0).Rows.Count = 0 Then
                isDuplicateInvoiceNo = False
            Else
                isDuplicateInvoiceNo = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Whichever option ends up checked enables its group, disables the other and clears the other
    ''' group's controls. Switching modes therefore empties the values of the mode just left.
    ''' </summary>
    Private Sub optCash_CheckedChanged(sender As Object, e As EventArgs) Handles optCash.CheckedChanged
        If optCash.Checked = True Then
            grpCash.Enabled = True
            grpBank.Enabled = False
            comman_cls_obj.clear_all(grpBank.Controls)
        ElseIf optBank.Checked = True Then
            grpCash.Enabled = False
            grpBank.Enabled = True
            comman_cls_obj.clear_all(grpCash.Controls)
        End If
    End Sub

    ''' <summary>
    ''' Same logic as optCash_CheckedChanged, because a switch raises CheckedChanged on both
    ''' buttons; either event leaves the same final state.
    ''' </summary>
    Private Sub optBank_CheckedChanged(sender As Object, e As EventArgs) Handles optBank.CheckedChanged
        If optCash.Checked = True Then
            grpCash.Enabled = True
            grpBank.Enabled = False
            comman_cls_obj.clear_all(grpBank.Controls)
        ElseIf optBank.Checked = True Then
            grpCash.Enabled = False
            grpBank.Enabled = True
            comman_cls_obj.clear_all(grpCash.Controls)
        End If
    End Sub
End Class
