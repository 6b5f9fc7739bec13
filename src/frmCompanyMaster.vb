Imports System.Data.SqlClient
''' <summary>
''' Maintains one company record and its list of returns. The form loads a record by id, lets the
''' user edit its fields and return schedule, and writes both back in one database transaction. Load
''' sets permissions, builds the grids and fills the return grid. EditVoucher then fills the fields
''' and reloads the grid for the record's id, while Clear_Fields returns everything to the id-0
''' state. Save runs isValid, calls CompanyMaster_InsertUpdate, then calls
''' CompanyReturnDetails_InsertUpdate once for each ticked grid row. txtID holds the current SNo and
''' decides throughout whether the form is adding (0 or blank) or editing.
''' </summary>
Public Class frmCompanyMaster
    ''' <summary>
    ''' sql and ds are shared by every query method and each call overwrites them. No method can
    ''' rely on ds surviving a call to another one; for example, EditVoucher's ds is replaced when
    ''' it calls fill_FeeSetupGrid.
    ''' </summary>
    Dim sql As String
    Dim ds As DataSet
    Dim canShowInfo As Boolean
    ''' <summary>
    ''' Member order mirrors the order in which GridSettings adds columns to grd, so each value
    ''' doubles as a column index (Sno = 0 through Delete = 11). fill_FeeSetupGrid and cmdSave_Click
    ''' use the same positions as literal numbers, so inserting a member or a column shifts all of
    ''' them.
    ''' </summary>
    Private Enum cols
        Sno
        ReturnName
        Applicable
        DueDate
        ReturnType
        Amount
        ID
        AcknowladgeNo
        AcknowladgeDate
        Remarks
        DetailID
        Delete
    End Enum
    ''' <summary>
    ''' Column positions of grdIncomeExpense, in the order GridSettings adds them; Income = 2 and
    ''' Expense = 4 are the columns CalculateIncomeExpense totals.
    ''' </summary>
    Private Enum colsIE
        Sno
        ParticularsL
        Income
        ParticularsR
        Expense
        ID
    End Enum
    ''' <summary>
    ''' Cancel resets every field and reloads the return grid for id 0 without touching the
    ''' database. Rows already removed with the grid's Delete column stay deleted, because that
    ''' delete runs at once.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Clear_Fields()
    End Sub

    ''' <summary>
    ''' Must run before fill_FeeSetupGrid, which writes cells by position and needs all twelve grd
    ''' columns in place. The ID, Remarks and DetailID columns are given width 0, so they carry keys
    ''' and text without taking space.
    ''' </summary>
    Private Sub GridSettings()
        comman_cls_obj.AddGridCol(grd, cols.Sno.ToString, "SNo", 35, False, DataGridViewColumnSortMode.Automatic, True, False)
        comman_cls_obj.AddGridCol(grd, cols.ReturnName.ToString, "Return Name", 140, False, DataGridViewColumnSortMode.Automatic, True, False)
        comman_cls_obj.AddGridCol(grd, cols.Applicable.ToString, " ", 30, True, DataGridViewColumnSortMode.Automatic, True, True)
        comman_cls_obj.AddGridCol(grd, cols.DueDate.ToString, "DueDate", 80, True, DataGridViewColumnSortMode.Automatic, True, False)
        comman_cls_obj.AddGridCol(grd, cols.ReturnType.ToString, "Retyrn Type", 80, True, DataGridViewColumnSortMode.Automatic, True, False)
        comman_cls_obj.AddGridCol(grd, cols.Amount.ToString, "Amount", 100, False, DataGridViewColumnSortMode.Automatic, True, False)
        comman_cls_obj.AddGridCol(grd, cols.ID.ToString, "ID", 0, True, DataGridViewColumnSortMode.NotSortable, False, False)
        comman_cls_obj.AddGridCol(grd, cols.AcknowladgeNo.ToString, "ACK No", 80, True, DataGridViewColumnSortMode.Automatic, False, False)
        comman_cls_obj.AddGridCol(grd, cols.AcknowladgeDate.ToString, "ACK Date", 80, True, DataGridViewColumnSortMode.Automatic, False, False)
        comman_cls_obj.AddGridCol(grd, cols.Remarks.ToString, "Remarks", 0, True, DataGridViewColumnSortMode.NotSortable, False, False)
        comman_cls_obj.AddGridCol(grd, cols.DetailID.ToString, "DetailID", 0, True, DataGridViewColumnSortMode.NotSortable, False, False)
        ' The Delete column is built through the unqualified AddGridCol with image 5 of
        ' mdiNew.ImageList1; double-clicking this column is handled in grdStatus_CellDoubleClick.
        AddGridCol(grd, cols.Delete.ToString, "Delete", 25, True, DataGridViewColumnSortMode.NotSortable, True, False, DataGridViewContentAlignment.MiddleCenter, FontStyle.Regular, True, mdiNew.ImageList1.Images.Item(5), "")


        ' Leftover rows are cleared and AutoGenerateColumns is turned off, so only the columns
        ' defined above exist before saved settings and report styling are applied.
        grd.Rows.Clear()
        grd.AutoGenerateColumns = False
        comman_cls_obj.GetGridSettings(Me, grd)
        Grid_Standered_Setting(Me, grd, GridRowStyleColor.Reports)


        comman_cls_obj.AddGridCol(grdIncomeExpense, colsIE.Sno.ToString, "SNo", 70, False, DataGridViewColumnSortMode.Automatic, True, False)
        comman_cls_obj.AddGridCol(grdIncomeExpense, colsIE.ParticularsL.ToString, "Income", 150, False, DataGridViewColumnSortMode.Automatic, True, False)
        comman_cls_obj.AddGridCol(grdIncomeExpense, colsIE.Income.ToString, "Amount", 100, False, DataGridViewColumnSortMode.Automatic, True, False)
        comman_cls_obj.AddGridCol(grdIncomeExpense, colsIE.ParticularsR.ToString, "Expense", 150, False, DataGridViewColumnSortMode.Automatic, True, False)
        comman_cls_obj.AddGridCol(grdIncomeExpense, colsIE.Expense.ToString, "Amount", 100, False, DataGridViewColumnSortMode.Automatic, True, False)
        comman_cls_obj.AddGridCol(grdIncomeExpense, colsIE.ID.ToString, "ID", 0, True, DataGridViewColumnSortMode.NotSortable, False, False)



        grdIncomeExpense.Rows.Clear()
        grdIncomeExpense.AutoGenerateColumns = False
        comman_cls_obj.GetGridSettings(Me, grdIncomeExpense)
        Grid_Standered_Setting(Me, grdIncomeExpense, GridRowStyleColor.Reports)
    End Sub
    ''' <summary>
    ''' Rebuilds grd from ReturnTypeMaster left-joined to this company's CompanyReturnDetails, so
    ''' every return type appears even when the company has no detail for it. A row with a saved
    ''' detail (DetailID &gt; 0) shows the company's own due date, type and amount. Otherwise it
    ''' shows the master defaults rDueDate, RType and Fees.
    ''' </summary>
    Private Sub fill_FeeSetupGrid(ByVal vsno As Integer, Optional ByVal ReNew As Boolean = False)
        Dim i As Integer
        Dim LoadedChargingPriceID As Integer = 0
        ' The ISNULL defaults make a missing detail look like DetailID 0, an empty type, an empty
        ' remark and acknowledgement number, and an acknowledgement date of 11/1/2099. An empty
        ' string cast to a SQL Server datetime becomes 1900-01-01, which is why the due date is
        ' compared with that date below.
        sql = " Select rtm.sno ReturnID, RTM.ReturnName, RTM.DueDate rDueDate, RTM.ReturnType RType, RTM.Fees, " & _
        "   isnull(crd.Remarks,'') Remarks,  " & _
        " isnull(crd.SNo,0) DetailID, " & _
        " isnull(crd.Amount,0) Amount, " & _
        "isnull(crd.DueDate,'') Duedate, " & _
        "isnull(crd.ReturnType,'') ReturnType, " & _
        " ISNULL(crd.compID,0) CompID, " & _
        "isnull(crd.AcknowladgeDate,'11/1/2099') AcknowladgeDate, " & _
        " isnull(crd.AcknowladgeNo,'') AcknowladgeNo  " & _
        " from ReturnTypeMaster RTM left Outer Join " & _
        " CompanyReturnDetails crd on rtm.SNo = crd.ReturnTypeID  and crd.compID = " & vsno
        ds = New DataSet
        ds = comman_cls_obj.Return_DataSet(sql)
        grd.Rows.Clear()
        For i = 0 To ds.Tables(0).Rows.Count - 1
            grd.Rows.Add()
            ' The SNo column is a running 1-based position, not a database id; the third row
            ' returned by the query shows 3.
            grd.Item(0, grd.Rows.Count - 1).Value = i + 1
            grd.Item(1, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("ReturnName")
            ' DetailID splits rows into those with a saved company detail (> 0) and those showing
            ' only master defaults (0).
            If ds.Tables(0).Rows(i).Item("DetailID") > 0 Then
                ' A due date equal to 1900-01-01 is shown as an empty cell. This is what the
                ' query's ISNULL yields and what cmdSave_Click writes for a blank due date. Any
                ' other date is shown as dd-MMM-yyyy text.
                grd.Item(3, grd.Rows.Count - 1).Value = IIf(CDate(ds.Tables(0).Rows(i).Item("DueDate")) = CDate("01/01/1900"), "", Format(CDate(ds.Tables(0).Rows(i).Item("DueDate")), "dd-MMM-yyyy"))
                grd.Item(4, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("ReturnType")
                grd.Item(5, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("Amount")
            ElseIf ds.Tables(0).Rows(i).Item("DetailID") = 0 Then
                grd.Item(3, grd.Rows.Count - 1).Value = IIf(CDate(ds.Tables(0).Rows(i).Item("rDueDate")) = CDate("01/01/1900"), "", Format(CDate(ds.Tables(0).Rows(i).Item("rDueDate")), "dd-MMM-yyyy"))
                grd.Item(4, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("RType")
                grd.Item(5, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("Fees")

            End If
            ' ID keeps the ReturnTypeMaster SNo and DetailID keeps the CompanyReturnDetails SNo (0
            ' when none). cmdSave_Click sends these back as @ReturnTypeID and @Sno.
            grd.Item(6, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("ReturnID")
            grd.Item(10, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("DetailID")
            grd.Item(7, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("AcknowladgeNo")
            ' For a return without an acknowledgement, the query supplies 11/1/2099, so this cell
            ' then holds that far-future date rather than an empty value.
            grd.Item(8, grd.Rows.Count - 1).Value = CDate(ds.Tables(0).Rows(i).Item("AcknowladgeDate"))
            grd.Item(9, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i).Item("Remarks")
            ' Applicable is ticked only when the company's own detail has a non-empty ReturnType.
            ' The master RType shown in the type column does not count, so rows without a saved
            ' detail start unticked.
            If Not (comman_cls_obj.dsvalue(ds, i, "ReturnType", 0) = "") Then
                grd.Item(2, grd.Rows.Count - 1).Value = True
            Else
                grd.Item(2, grd.Rows.Count - 1).Value = False
            End If

            ' A non-empty acknowledgement number recolours the due-date cell. grd_CellClick and
            ' grdStatus_CellDoubleClick also use it to refuse toggling Applicable, picking a due
            ' date or deleting that row.
            If grd.Item(7, grd.Rows.Count - 1).Value <> "" Then
                ChangeCellColour(grd, grd.Rows.Count - 1, 3, Color.Red, Color.Wheat, FontStyle.Bold)
            End If
        Next

    End Sub
    ''' <summary>
    ''' Returns the form to the add state. An empty txtID makes Val(txtID.Text) 0, which isValid,
    ''' cmdSave_Click and txtPanNo_TextChanged treat as a new record. The method ends by reloading
    ''' the grid for company 0.
    ''' </summary>
    Private Sub Clear_Fields()
        txtID.Clear()
        txtPersonName.Clear()
        txtCompanyName.Clear()
        cboType.SelectedIndex = -1
        txtLocalAddress.Clear()
        txtFatherName.Clear()
        txtHusbandName.Clear()
        txtPhoneNo.Clear()
        txtEmailID.Clear()
        txtAadharCard.Clear()
        txtPanNo.Clear()
        txtTanNo.Clear()
        txtCity.Clear()
        txtState.Clear()
        txtGSTIN.Clear()
        ' Each lookup keeps its id in GAL_Tag and its shown name in GAL_Text, as EditVoucher fills
        ' them. Clearing the tag makes Val(GAL_Tag) 0, which isValid rejects for the group.
        LovGroup.GAL_Tag = ""
        LovGroup.GAL_Text = ""
        Lov_Accountant1.GAL_Tag = ""
        Lov_Accountant1.GAL_Text = ""
        LovAdvocate1.GAL_Tag = ""
        LovAdvocate1.GAL_Text = ""
        LovChartedAccountant1.GAL_Tag = ""
        LovChartedAccountant1.GAL_Text = ""
        Lov_Banks1.GAL_Tag = ""
        Lov_Banks1.GAL_Text = ""

        txtBankName.Clear()
        txtBankAddress.Clear()
        txtBankIFSCCode.Clear()
        txtBankAccountNo.Clear()
        txtBankAccountType.Clear()
        txtBankUserID.Clear()
        txtBankPassword.Clear()
        ' DOB resets to today rather than to an empty value, and neither gender option stays
        ' selected.
        dtpDOB.Value = Date.Today
        rdoMale.Checked = False
        rdoFeMale.Checked = False
        chkDeActivate.Checked = False
        fill_FeeSetupGrid(0, False)
    End Sub

    ''' <summary>
    ''' Removes the current company and all of its return details in one transaction, after the
    ''' permission, selection and confirmation checks.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' Rights are read from label colours: a LightCoral lblDelete is treated as no delete
        ' right. isValid and cmdAdd_Click check lblEdit and lblAdd the same way.
        If lblDelete.ForeColor = Color.LightCoral Then
            MsgBox(RESTRICTED_MESSAGE_DELETE, MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Val of an empty or non-numeric id is 0, so nothing is deleted until a record has been
        ' loaded.
        If Val(txtID.Text) <= 0 Then
            MsgBox("Please Select record for delete.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If MsgBox("Are you sure to Delete this Record ?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim trans As SqlTransaction = Nothing
        Dim cmd As New SqlCommand
        cmd = New SqlCommand
        If conn.State = ConnectionState.Closed Then conn.Open()
        Try
            trans = conn.BeginTransaction
            cmd.Transaction = trans
            cmd.Connection = conn
            ' Details are deleted first, then the master row, so no CompanyReturnDetails row is
            ' left pointing at a removed company. Both statements share cmd and its transaction,
            ' so a failure in either undoes both.
            sql = "Delete from CompanyReturnDetails Where CompID = " & Val(txtID.Text)
            comman_cls_obj.ExecuteNonQuery_Conn(cmd, sql)
            sql = "Delete from CompanyMaster Where SNo = " & Val(txtID.Text)
            comman_cls_obj.ExecuteNonQuery_Conn(cmd, sql)
            trans.Commit()
            MsgBox("Data Deleted Sucessfully", MsgBoxStyle.Information)
            Clear_Fields()
        Catch ex As Exception
            MsgBox(ex.Message)
            ' After a commit or rollback, SqlTransaction.Connection is Nothing. This guard
            ' therefore skips rolling back a transaction that never started or already finished.
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
        Finally
            ' The connection is closed on every outcome, success or failure.
            conn.Close()
            cmd.Dispose()
        End Try

    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        If MsgBox("Doy you want to Exit?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exit") = MsgBoxResult.Yes Then
            Me.Close()
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Add only clears the form after confirmation; the new row is created when Save runs while
    ''' txtID is empty.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        If lblAdd.ForeColor = Color.LightCoral Then
            MsgBox(RESTRICTED_MESSAGE_ADD, MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim intResp As Integer
        intResp = MsgBox("Do you want to Add New Account?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "New Entry")
        If intResp = vbYes Then
            Clear_Fields()
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' On success, an edited record closes the form and a new one clears it for the next entry. On
    ''' any exception, the message is shown and the whole transaction is rolled back.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim vSno As Integer
        Dim EmpID As Integer
        Dim Gender As String
        Dim DeActivate As Integer
        Try
            If Not isValid() Then
                comman_cls_obj.FREE()
                Exit Sub
            End If
            ' Gender becomes "M" or "F" from the radio buttons; DeActivate is 1 when the box is
            ' ticked and 0 otherwise.
            If rdoMale.Checked Then Gender = "M" Else If rdoFeMale.Checked Then Gender = "F"
            If chkDeActivate.Checked Then DeActivate = 1 Else If Not chkDeActivate.Checked Then DeActivate = 0
            cmd = New SqlCommand
            ' cmd, conn and Trans are not locals of this method. conn is passed to
            ' connectionString before BeginTransaction is called on it, and every later command
            ' uses that transaction.
            comman_cls_obj.connectionString(conn)
            Trans = conn.BeginTransaction()
            cmd.Transaction = Trans
            cmd.Connection = conn
            cmd.CommandText = "CompanyMaster_InsertUpdate"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Clear()
            ' @Sno is the current id, which is 0 for a new company, so the same procedure serves
            ' both add and edit.
            cmd.Parameters.AddWithValue("@Sno", Val(txtID.Text))
            cmd.Parameters.AddWithValue("@GroupID", Val(LovGroup.GAL_Tag))
            cmd.Parameters.AddWithValue("@CAID", Val(LovChartedAccountant1.GAL_Tag))
            cmd.Parameters.AddWithValue("@AdvocateID", Val(LovAdvocate1.GAL_Tag))
            cmd.Parameters.AddWithValue("@AccountantID", Val(Lov_Accountant1.GAL_Tag))
            cmd.Parameters.AddWithValue("@PersonName", Trim(txtPersonName.Text))
            cmd.Parameters.AddWithValue("@CompanyName", Trim(txtCompanyName.Text))

            cmd.Parameters.AddWithValue("@Address", Trim(txtLocalAddress.Text))
            cmd.Parameters.AddWithValue("@City", Trim(txtCity.Text))
            cmd.Parameters.AddWithValue("@State", Trim(txtState.Text))
            cmd.Parameters.AddWithValue("@FatherName", Trim(txtFatherName.Text))
            cmd.Parameters.AddWithValue("@HusbandName", Trim(txtHusbandName.Text))
            cmd.Parameters.AddWithValue("@Phone", Trim(txtPhoneNo.Text))
            cmd.Parameters.AddWithValue("@AdharCardNo", Trim(txtAadharCard.Text))
            cmd.Parameters.AddWithValue("@Pan", Trim(txtPanNo.Text))
            cmd.Parameters.AddWithValue("@Tan", Trim(txtTanNo.Text))
            cmd.Parameters.AddWithValue("@Gstin", Trim(txtGSTIN.Text))
            cmd.Parameters.AddWithValue("@Email", Trim(txtEmailID.Text))
            ' The current user is sent as both creator and last modifier, and Date.Now as both
            ' timestamps, on add and edit alike. Which of these the row keeps is decided inside
            ' CompanyMaster_InsertUpdate.
            cmd.Parameters.AddWithValue("@EnterByUserID", CURRENT_USER_ID)
            cmd.Parameters.AddWithValue("@LastModifiedByUserID", CURRENT_USER_ID)
            cmd.Parameters.AddWithValue("@EnteredON", Date.Now)
            cmd.Parameters.AddWithValue("@LastModifiedON", Date.Now)
            cmd.Parameters.AddWithValue("@BankName", Trim(txtBankName.Text))
            cmd.Parameters.AddWithValue("@BankAddress", Trim(txtBankAddress.Text))
            cmd.Parameters.AddWithValue("@BankIFSCCode", Trim(txtBankIFSCCode.Text))
            cmd.Parameters.AddWithValue("@BankAccountNo", Trim(txtBankAccountNo.Text))
            cmd.Parameters.AddWithValue("@BankAccountType", Trim(txtBankAccountType.Text))
            cmd.Parameters.AddWithValue("@DOB", dtpDOB.Value)
            cmd.Parameters.AddWithValue("@AuditCase", EmpID)
            cmd.Parameters.AddWithValue("@Gender", Gender)
            cmd.Parameters.AddWithValue("@Type", cboType.Text)
            cmd.Parameters.AddWithValue("@BankUserID", Trim(txtBankUserID.Text))
            cmd.Parameters.AddWithValue("@BankPassword", Trim(txtBankPassword.Text))
            cmd.Parameters.AddWithValue("@BankID", Val(Lov_Banks1.GAL_Tag))
            cmd.Parameters.AddWithValue("@DeActivate", DeActivate)

            cmd.Parameters.AddWithValue("@ScopeID", 0)
            cmd.ExecuteNonQuery()

            ' An existing record keeps its id. For a new one, the id comes from GET_MAX_ID_CMD
            ' over CompanyMaster.SNo, called with the same command that carries the open
            ' transaction. The detail rows are tied to that id through @CompID.
            If Val(txtID.Text) > 0 Then
                vSno = Val(txtID.Text)
            Else
                vSno = GET_MAX_ID_CMD("CompanyMaster", "SNo", "", cmd)
            End If
            Dim i As Integer
            For i = 0 To grd.Rows.Count - 1

                ' Only ticked rows are written. Unticking a row does not remove an existing
                ' detail; only the grid's Delete column does that.
                If grd.Item(2, i).Value = True Then
                    cmd.CommandText = "CompanyReturnDetails_InsertUpdate"
                    cmd.CommandType = CommandType.StoredProcedure
                    ' Parameters are cleared on each pass because cmd is reused for the header and
                    ' for every detail call.
                    cmd.Parameters.Clear()
                    ' @Sno is 0 for a row never saved, otherwise the existing detail SNo held in
                    ' the DetailID column.
                    cmd.Parameters.AddWithValue("@Sno", Val(grd.Item(10, i).Value))
                    cmd.Parameters.AddWithValue("@CompID", vSno)
                    cmd.Parameters.AddWithValue("@ReturnName", grd.Item(1, i).Value)
                    ' An empty due-date cell is stored as 1900-01-01, which fill_FeeSetupGrid
                    ' turns back into an empty cell. Otherwise the dd-MMM-yyyy text is parsed with
                    ' CDate.
                    cmd.Parameters.AddWithValue("@DueDate", If(Trim(grd.Item(3, i).Value & "") = "", New Date(1900, 1, 1), CDate(grd.Item(3, i).Value)))
                    cmd.Parameters.AddWithValue("@ReturnType", grd.Item(4, i).Value)
                    cmd.Parameters.AddWithValue("@Amount", grd.Item(5, i).Value)
                    cmd.Parameters.AddWithValue("@ReturnTypeID", grd.Item(6, i).Value)
                    cmd.Parameters.AddWithValue("@Remarks", grd.Item(9, i).Value)
                    cmd.Parameters.AddWithValue("@AcknowladgeNO", grd.Item(7, i).Value)
                    ' Rows never acknowledged still carry the 11/1/2099 value loaded by
                    ' fill_FeeSetupGrid, and that value is what gets written.
                    cmd.Parameters.AddWithValue("@AcknowladgeDate", CDate(grd.Item(8, i).Value))
                    cmd.ExecuteNonQuery()
                End If
            Next

            ' One commit covers the header and every detail call. An exception before this line
            ' rolls all of them back through the Catch.
            Trans.Commit()
            MsgBox("Data Saved Sucessfully.", MsgBoxStyle.Information)
            If Val(txtID.Text) > 0 Then
                Me.Close()
            Else
                Clear_Fields()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            ' Rollback runs only for a transaction that was started and has not already finished.
            If Trans IsNot Nothing AndAlso Trans.Connection IsNot Nothing Then Trans.Rollback()
        End Try
    End Sub
    ''' <summary>
    ''' Checks run in order and stop at the first failure, focusing the offending control. First
    ''' comes the add or edit right, chosen by whether txtID holds an id. Then a selected group, a
    ''' PAN of at least 10 characters, and a GSTIN of at least 15 unless cboType index 3 is chosen.
    ''' Last, the PAN must not be used by any other company.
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
        If Val(LovGroup.GAL_Tag) <= 0 Then
            MsgBox("Please Select group from the list.", MsgBoxStyle.Information)
            LovGroup.Focus()
            Return False
        End If

        If txtPanNo.Text.ToString.Length < 10 Then
            MsgBox("Invalid Pan No.", MsgBoxStyle.Information, "Invalid")
            txtPanNo.Focus()
            Return False
        End If

        If cboType.SelectedIndex <> 3 Then
            If txtGSTIN.Text.ToString.Length < 15 Then
                MsgBox("Invalid GSTIN.", MsgBoxStyle.Information, "Invalid")
                txtGSTIN.Focus()
                Return False
            End If
        End If

        ' Passing the current id excludes the record's own row, so re-saving company 7 with its
        ' unchanged PAN is not a duplicate. The PAN is trimmed here, while the length check above
        ' counts the untrimmed text.
        If isDuplicateItemName(Trim(txtPanNo.Text), Val(txtID.Text)) Then
            MsgBox("Pan No cannot be duplicate ...", MsgBoxStyle.Information, "Duplicate")
            txtPersonName.Focus()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Loads one CompanyMaster row by SNo, with names joined from the group, advocate, CA,
    ''' accountant, bank and user tables. It fills every field, then reloads the return grid for
    ''' that id. An id with no row makes Rows(0) throw, which is caught and shown as a message.
    ''' </summary>
    Public Sub EditVoucher(ByVal ID As Long)
        Try
            sql = " Select CM.*, u.UserName EnterBy, l.UserName ModifiedBy, CGM.Name GroupName, ADVM.Name AdvocateName, CAM.Name CAName ," & _
            " AM.Name AccountantName, BM.Name BankName " & _
            " from CompanyMaster CM " & _
            " left outer join CompanyGroupMaster CGM on CM.GroupID = CGM.SNo " & _
            " left outer join AdvocateMaster ADVM on CM.AdvocateID = ADVM.SNo " & _
            " left outer join ChartedAccountantMaster CAM on CM.CAID = CAM.SNo " & _
            " left outer join AccountantMaster AM on CM.AccountantID = AM.SNo " & _
            " left outer join BankMaster BM on CM.BankID = BM.SNo " & _
            " left outer join Users        u  on CM.EnterByUserID = u.Sno " & _
            " left outer join Users        l  on Cm.LastModifiedByUserID = l.Sno " & _
            " Where CM.SNo = " & ID
            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(sql)

            txtID.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("sno"), "N")
            txtPersonName.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("PersonName"), "S")
            txtCompanyName.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("CompanyName"), "S")
            txtLocalAddress.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("Address"), "S")
            txtCity.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("City"), "S")
            txtState.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("State"), "S")
            txtFatherName.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("FatherName"), "S")
            txtHusbandName.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("HusbandName"), "S")
            txtEmailID.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("Email"), "S")
            txtPhoneNo.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("Phone"), "S")
            txtAadharCard.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("AdharCardNo"), "S")
            txtPanNo.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("Pan"), "S")
            txtTanNo.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("Tan"), "S")
            txtGSTIN.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("GSTIN"), "S")
            txtBankName.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("BankName"), "S")
            txtBankAddress.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("BankAddress"), "S")
            txtBankIFSCCode.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("BAnkIFSCCode"), "S")
            txtBankAccountNo.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("BankAccountNo"), "S")
            txtBankAccountType.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("BankAccountType"), "S")
            cboType.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("Type"), "S")
            dtpDOB.Value = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("DOB"), "D")
            ' Any Gender other than "M", including an empty one, selects the female option.
            If comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("Gender"), "S") = "M" Then
                rdoMale.Checked = True
            Else
                rdoFeMale.Checked = True
            End If
            If Val(ds.Tables(0).Rows(0).Item("DeActivate")) = 1 Then
                chkDeActivate.Checked = True
            Else
                chkDeActivate.Checked = False
            End If

            txtEnterBY.Text = cc.dsvalue(ds, 0, "EnterBy")
            txtEnterBY.Tag = cc.dsvalue(ds, 0, "EnterByUserID")
            ' A year of 2099 is treated as no date and leaves the text box empty.
            If Convert.ToDateTime(cc.dsvalue(ds, 0, "EnteredOn")).Year <> 2099 Then
                txtEnteredOn.Text = cc.dsvalue(ds, 0, "EnteredOn")
            End If

            If Convert.ToDateTime(cc.dsvalue(ds, 0, "LastModifiedOn")).Year <> 2099 Then
                txtModifiedOn.Text = cc.dsvalue(ds, 0, "LastModifiedOn")
            End If
            txtModifiedBy.Text = cc.dsvalue(ds, 0, "ModifiedBy")
            ' Each lookup gets the joined name for display and the raw id in GAL_Tag, which
            ' cmdSave_Click sends back through Val.
            LovGroup.GAL_Text = cc.dsvalue(ds, 0, "GroupName")
            LovGroup.GAL_Tag = cc.dsvalue(ds, 0, "GroupID")
            LovAdvocate1.GAL_Text = cc.dsvalue(ds, 0, "AdvocateName")
            LovAdvocate1.GAL_Tag = cc.dsvalue(ds, 0, "AdvocateID")
            LovChartedAccountant1.GAL_Text = cc.dsvalue(ds, 0, "CAName")
            LovChartedAccountant1.GAL_Tag = cc.dsvalue(ds, 0, "CAID")
            Lov_Accountant1.GAL_Text = cc.dsvalue(ds, 0, "AccountantName")
            Lov_Accountant1.GAL_Tag = cc.dsvalue(ds, 0, "AccountantID")

            txtBankUserID.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("BankUserID"), "S")
            txtBankPassword.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("BankPassword"), "S")
            Lov_Banks1.GAL_Text = cc.dsvalue(ds, 0, "BankName")
            Lov_Banks1.GAL_Tag = cc.dsvalue(ds, 0, "BankID")
            ' Must come after txtID is set, because the grid query reads the company's details by
            ' this id.
            fill_FeeSetupGrid(Val(txtID.Text))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' canShowInfo is False right after Load and becomes True once the form is activated.
    ''' </summary>
    Private Sub frmItemMaster_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        canShowInfo = True
    End Sub

    ''' <summary>
    ''' Escape closes the form. Enter is turned into a Tab keystroke, so it moves focus to the next
    ''' control instead of acting on the current one.
    ''' </summary>
    Private Sub frmItemMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            SendKeys.Send("{tab}")
        End If
    End Sub

    Private Sub cmdUserQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        comman_cls_obj.ShowUserQueryForm(Me.Name)
    End Sub

    ''' <summary>
    ''' Order matters here. FormPermissions colours the labels that the buttons check, and
    ''' GridSettings builds the columns that fill_FeeSetupGrid writes into.
    ''' </summary>
    Private Sub frmItemMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        comman_cls_obj.FormPermissions(Me.Name, lblAdd, lblEdit, lblDelete)
        GridSettings()
        fill_FeeSetupGrid(0)
        canShowInfo = False
    End Sub

    ''' <summary>
    ''' Returns True when another CompanyMaster row already has this PAN; single quotes are doubled
    ''' before the value goes into the SQL literal. Any error is shown and counted as a duplicate,
    ''' so a failed check blocks the save.
    ''' </summary>
    Public Function isDuplicateItemName(ByVal vItemName As String, ByVal vSNo As Long) As Boolean
        isDuplicateItemName = False
        Try
            sql = "SELECT  im.* FROM CompanyMaster im WHERE im.Pan = '" & Replace(vItemName, "'", "''") & "' AND im.sno <> " & vSNo
            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(sql)

            If ds.Tables(0).Rows.Count = 0 Then
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            isDuplicateItemName = True
        End Try
    End Function

    Private Sub sendSMSAlert(ByVal vAddMode As Boolean)
    End Sub
    ''' <summary>
    ''' Lets the user pick a JPG file. A file over 20500 bytes is scaled to exactly 320 by 240
    ''' pixels, whatever its aspect ratio, and saved back over the chosen file.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim lStrArray As String = ""
            Dim sourcebitmap As Bitmap
            Dim destinationBitmap As Bitmap
            Dim MysS As System.IO.FileInfo
            Dim destBitmapWidth As Integer
            Dim destBitmapHeight As Integer
            Dim MyGraphics As Graphics
            OpenFileDialog1.FileName = Application.StartupPath & " \Images "
            OpenFileDialog1.Filter = "Image Files|*.jpg"
            OpenFileDialog1.Title = "Select JPG format Image file only."
            OpenFileDialog1.InitialDirectory = "c:\"
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                MysS = New System.IO.FileInfo(OpenFileDialog1.FileName)
                If MysS.Length > 20500 Then
                    sourcebitmap = New Bitmap(OpenFileDialog1.FileName)
                    destBitmapWidth = 320
                    destBitmapHeight = 240
                    destinationBitmap = New Bitmap(destBitmapWidth, destBitmapHeight)
                    MyGraphics = Graphics.FromImage(destinationBitmap)
                    MyGraphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                    MyGraphics.DrawImage(sourcebitmap, New Rectangle(0, 0, destBitmapWidth, destBitmapHeight), New Rectangle(0, 0, sourcebitmap.Width, sourcebitmap.Height), GraphicsUnit.Pixel)
                    MyGraphics.Dispose()
                    sourcebitmap.Dispose()
                    destinationBitmap.Save(OpenFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                    destinationBitmap.Dispose()
                End If
            End If

            lStrArray = OpenFileDialog1.FileName
            ' A file name equal to "OpenFileDialog1" or empty is treated as no file chosen.
            If lStrArray = "OpenFileDialog1" Or lStrArray = "" Then
                MsgBox("File is not find")
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub MonthlyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonthlyToolStripMenuItem.Click
        grd.Item(4, grd.CurrentRow.Index).Value = "Monthly"
    End Sub

    Private Sub QuarterlyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuarterlyToolStripMenuItem.Click
        grd.Item(4, grd.CurrentRow.Index).Value = "Quarterly"
    End Sub

    Private Sub HalfYearlyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HalfYearlyToolStripMenuItem.Click
        grd.Item(4, grd.CurrentRow.Index).Value = "Half-Yearly"
    End Sub

    Private Sub YearlyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YearlyToolStripMenuItem.Click
        grd.Item(4, grd.CurrentRow.Index).Value = "Yearly"
    End Sub

    Private Sub NAToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NAToolStripMenuItem.Click
        grd.Item(4, grd.CurrentRow.Index).Value = "N.A."
    End Sub

    ''' <summary>
    ''' A single click on Applicable flips it, but only for rows without an acknowledgement number.
    ''' EndEdit commits the new value so later reads of the cell see it. Exceptions are ignored.
    ''' </summary>
    Private Sub grd_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellClick
        Try

            If e.ColumnIndex = cols.Applicable And grd(cols.AcknowladgeNo, e.RowIndex).Value = "" Then
                If grd.Item(cols.Applicable, e.RowIndex).Value = False Then
                    grd.Item(cols.Applicable, e.RowIndex).Value = True
                ElseIf grd.Item(cols.Applicable, e.RowIndex).Value = True Then
                    grd.Item(cols.Applicable, e.RowIndex).Value = False
                End If
                grd.EndEdit()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Both actions here are blocked for rows that have an acknowledgement number.
    ''' </summary>
    Private Sub grdStatus_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        Dim frm As frmDateSelection
        If e.RowIndex < 0 Then Exit Sub
        If e.ColumnIndex = cols.DueDate And grd(cols.AcknowladgeNo, e.RowIndex).Value = "" Then
            frm = frmDateSelection
            frm.ShowDialog()
            ' A SelectedDate of 11/11/2099 is treated as no choice and leaves the cell unchanged.
            If SelectedDate <> CDate("11/11/2099") Then grd.Item(cols.DueDate, e.RowIndex).Value = Format(SelectedDate, "dd-MMM-yyyy")
            frm = Nothing
        ElseIf e.ColumnIndex = cols.Delete And grd(cols.AcknowladgeNo, e.RowIndex).Value = "" Then
            ' The detail is deleted from the database at once, outside any save transaction,
            ' before the row leaves the grid. Cancel therefore does not bring it back.
            comman_cls_obj.ExecuteNonQuery("Delete from CompanyReturnDetails where sno = " & grd.Item(cols.DetailID, e.RowIndex).Value)
            grd.Rows.RemoveAt(e.RowIndex)
        End If
    End Sub

    Private Sub cmdAddCategory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        grd.Rows.Add()
    End Sub

    ''' <summary>
    ''' Sums the income and expense columns and formats each total with "#.00": 1234.5 shows as
    ''' 1234.50, and a zero total shows as .00.
    ''' </summary>
    Sub CalculateIncomeExpense()
        txtTotalIncomes.Text = Format(comman_cls_obj.CalulateGridCol(grdIncomeExpense, colsIE.Income), "#.00")
        txtTotalExpense.Text = Format(comman_cls_obj.CalulateGridCol(grdIncomeExpense, colsIE.Expense), "#.00")

    End Sub


    ''' <summary>
    ''' Totals are recomputed each time an edit in the income and expense grid ends.
    ''' </summary>
    Private Sub grdIncomeExpense_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdIncomeExpense.CellEndEdit
        CalculateIncomeExpense()
    End Sub


    ''' <summary>
    ''' For new records only, GSTIN is rebuilt as "03" followed by the PAN on every keystroke,
    ''' overwriting anything typed there. A 10-character PAN gives 12 characters, still short of the
    ''' 15 that isValid requires.
    ''' </summary>
    Private Sub txtPanNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPanNo.TextChanged
        If Val(txtID.Text) = 0 Then
            txtGSTIN.Text = "03" & txtPanNo.Text
        End If
    End Sub

    ''' <summary>
    ''' The background is red while the box is ticked and white otherwise, so the deactivated state
    ''' stands out.
    ''' </summary>
    Private Sub chkDeActivate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDeActivate.CheckedChanged
        If chkDeActivate.Checked Then
            chkDeActivate.BackColor = Color.Red
        ElseIf Not chkDeActivate.Checked Then
            chkDeActivate.BackColor = Color.White
        End If
    End Sub


End Class
