' Builds, edits, deletes and prints sale invoices that bill an assesse's pending returns. Picking
' an assesse loads its company record and lists every assesse in the same group. Ticking rows in
' that list fills the fee grid with their returns whose InvoiceID is still 0, and Calculate
' derives subtotal, tax and grand total from that grid. Saving writes the master row, replaces its
' detail rows and stamps each linked CompanyReturnDetails row with the invoice and detail ids in
' one transaction; deleting undoes those links the same way. The ForeColor of three labels carries
' the add, edit and delete rights, with LightCoral meaning denied, and txtInvoiceID tells a new
' invoice (empty or 0) from a saved one.
Imports System.Data.SqlClient
Imports System.Data.DataTable
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Imports ReturnManagement.clsInvoice
Imports CrystalDecisions

Public Class frmSaleInvoice

    ''' <summary>
    ''' Typed table used only as a schema template: cmdPrint copies it into dtPrint so each print
    ''' starts from an empty table with the report's columns.
    ''' </summary>
    Dim objPrint As New DataSetPrinting.SaleInvoicePrintDataTable
    Dim tblRowPrint As DataRow
    Public dtPrint, dtPrintTax As DataTable

    ''' <summary>
    ''' Property holders and data objects for the two invoice tables; cmdSave refills the same
    ''' details property object for every grid row before each Insert_Update call.
    ''' </summary>
    Dim objInvoiceMaster_prp As New clsInvoice.cls_InvoiceMaster_Prp
    Dim objInvoiceMaster As New clsInvoice.cls_InvoiceMaster
    Dim objInvoiceDetails_prp As New clsInvoice.cls_InvoiceDetails_Prp
    Dim objInvoiceDetails As New clsInvoice.cls_InvoiceDetails

    ''' <summary>
    ''' Each value is used as a column index into grd, so the order here must match the order of the
    ''' AddGridCol calls in GridSettings. Everything after Amount is a zero-width id column that
    ''' cmdSave reads back.
    ''' </summary>
    Private Enum cols As Integer
        Sno

        AssesseName
        Pan
        ReturnName
        DueDate
        ReturnType
        Amount
        ReturnTypeID
        ReturnDetailID
        AssesseID
        GroupID
        DetailID
    End Enum

    ''' <summary>
    ''' Sel is 0, which is why grdAssesseList_CellClick tests column index 0 for the tick column; ID
    ''' holds the CompanyMaster sno that is joined into the fee query.
    ''' </summary>
    Private Enum colsAsse As Integer
        Sel

        AssesseName
        Pan
        ID
    End Enum

    ''' <summary>
    ''' Cancel resets the whole form to a fresh, unsaved invoice.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Clear_Fields()
    End Sub

    Private Sub GridSettings()

        Dim col As Color

        ' Columns are appended in enum order, so a column added out of order here would make every
        ' grd.Item(cols.x, ...) read or write the wrong cell.
        comman_cls_obj.AddGridCol(grd, cols.Sno.ToString, "SNo", 35, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, col)
        comman_cls_obj.AddGridCol(grd, cols.AssesseName.ToString, "Assesse Name", 200, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, col)
        comman_cls_obj.AddGridCol(grd, cols.Pan.ToString, "Pan", 140, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, col)
        comman_cls_obj.AddGridCol(grd, cols.ReturnName.ToString, "Return Name", 140, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, col)
        comman_cls_obj.AddGridCol(grd, cols.DueDate.ToString, "DueDate", 80, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, col)
        comman_cls_obj.AddGridCol(grd, cols.ReturnType.ToString, "Retyrn Type", 80, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, col)
        comman_cls_obj.AddGridCol(grd, cols.Amount.ToString, "Amount", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleRight, col)

        ' These id columns are added at width 0; they carry the keys that link a grid row back to
        ' CompanyReturnDetails and CompanyMaster when the invoice is saved.
        comman_cls_obj.AddGridCol(grd, cols.ReturnTypeID.ToString, "ReturnTypeID", 0, True, DataGridViewColumnSortMode.NotSortable, False, False, DataGridViewContentAlignment.BottomLeft, col)
        comman_cls_obj.AddGridCol(grd, cols.ReturnDetailID.ToString, "ReturnDetailID", 0, True, DataGridViewColumnSortMode.NotSortable, False, False, DataGridViewContentAlignment.BottomLeft, col)
        comman_cls_obj.AddGridCol(grd, cols.AssesseID.ToString, "AssesseID", 0, True, DataGridViewColumnSortMode.NotSortable, False, False, DataGridViewContentAlignment.BottomLeft, col)
        comman_cls_obj.AddGridCol(grd, cols.GroupID.ToString, "GroupID", 0, True, DataGridViewColumnSortMode.NotSortable, False, False, DataGridViewContentAlignment.BottomLeft, col)
        comman_cls_obj.AddGridCol(grd, cols.DetailID.ToString, "DetailID", 0, True, DataGridViewColumnSortMode.NotSortable, False, False, DataGridViewContentAlignment.BottomLeft, col)


        ' Rows are cleared before the shared grid styling and saved settings are applied, so the
        ' grid starts empty.
        grd.Rows.Clear()

        Grid_Standered_Setting(Me, grd, GridRowStyleColor.Reports)
        comman_cls_obj.GetGridSettings(Me, grd)


        ' Read-only, so only grdAssesseList_CellClick toggles the tick: under Mono an editable tick is
        ' committed back and toggled again after that handler has read it.
        comman_cls_obj.AddGridCol(grdAssesseList, colsAsse.Sel.ToString, "", 30, True, DataGridViewColumnSortMode.NotSortable, True, True, DataGridViewContentAlignment.BottomLeft, col)
        comman_cls_obj.AddGridCol(grdAssesseList, colsAsse.AssesseName.ToString, "Assesse Name", 150, False, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, col)
        comman_cls_obj.AddGridCol(grdAssesseList, colsAsse.Pan.ToString, "Pan", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, col)
        comman_cls_obj.AddGridCol(grdAssesseList, colsAsse.ID.ToString, "ID", 0, True, DataGridViewColumnSortMode.NotSortable, False, False, DataGridViewContentAlignment.BottomLeft, col)

        grdAssesseList.Rows.Clear()

        Grid_Standered_Setting(Me, grdAssesseList, GridRowStyleColor.Reports)
        comman_cls_obj.GetGridSettings(Me, grdAssesseList)


    End Sub

    ''' <summary>
    ''' vIDs is a comma list of CompanyMaster sno values, such as "12,15", placed as-is inside IN(
    ''' ). An empty string leaves the grid and totals untouched.
    ''' </summary>
    Private Sub fill_FeeSetupGrid(ByVal vIDs As String)
        Dim ds As DataSet
        Dim Strsql As String
        Dim count As Integer
        Dim i As Integer

        If vIDs = "" Then
            Exit Sub
        End If

        count = 0
        ' Only returns with InvoiceID = 0 come back, so a return already billed on a saved invoice
        ' is never offered again. The left join with isnull keeps a return even when its company
        ' row is missing.
        Strsql = " Select Crd.*, isnull(cm.PersonName,'') PersonName, isnull(cm.Pan,'') Pan, Isnull(Cm.GRoupID,0) GroupID " & _
                    " from CompanyReturnDetails crd LEft Outer Join  CompanyMaster CM ON Crd.CompID = CM.Sno" & _
                    " where crd.compID IN( " & vIDs & ")  AND crd.InvoiceID = 0 "
        ds = New DataSet
        ds = comman_cls_obj.Return_DataSet(Strsql)

        ' The grid is rebuilt from scratch on every call, so repeated calls never add the same
        ' return twice.
        grd.Rows.Clear()

        For i = 0 To ds.Tables(0).Rows.Count - 1

            grd.Rows.Add()

            grd.Item(cols.Sno, grd.Rows.Count - 1).Value = i + 1
            grd.Item(cols.AssesseName, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i)("PersonName")
            grd.Item(cols.Pan, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i)("Pan")
            grd.Item(cols.ReturnName, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i)("ReturnName")
            ' A due date of 01/01/1900 is shown as a blank cell; cmdSave turns a blank cell back
            ' into 01/01/1900, so the value survives a load and save unchanged.
            grd.Item(cols.DueDate, grd.Rows.Count - 1).Value = IIf(CDate(ds.Tables(0).Rows(i)("DueDate")) = CDate("01/01/1900"), "", Format(CDate(ds.Tables(0).Rows(i)("DueDate")), "dd-MMM-yyyy"))
            grd.Item(cols.ReturnType, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i)("ReturnType")
            grd.Item(cols.Amount, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i)("Amount")
            grd.Item(cols.ReturnTypeID, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i)("ReturnTypeID")
            ' The return row's own Sno goes into the hidden ReturnDetailID column. cmdSave uses it
            ' to stamp that exact CompanyReturnDetails row with the new invoice ids. DetailID
            ' stays empty until the invoice is saved.
            grd.Item(cols.ReturnDetailID, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i)("Sno")
            grd.Item(cols.AssesseID, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i)("CompID")
            grd.Item(cols.GroupID, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i)("GroupID")

        Next

        ' Totals are recomputed from the freshly filled rows, so they always match the grid after
        ' a reload.
        Calculate()

    End Sub

    ''' <summary>
    ''' Sums the Amount column through Val, so a blank or non-numeric cell counts as 0. For example,
    ''' amounts 500 and 750.5 give a subtotal of 1250.50.
    ''' </summary>
    Private Sub Calculate()
        Dim i As Integer

        txtSubTotal.Clear()
        ' The tax percent is cleared as well, so after a recalculation tax is computed at zero
        ' percent until the user types a rate again, which txtTaxPerc_TextChanged picks up.
        txtTaxPerc.Clear()
        txtTaxAmount.Clear()
        txtGrandTotal.Clear()

        For i = 0 To grd.Rows.Count - 1
            txtSubTotal.Text = Format(Val(txtSubTotal.Text) + Val(grd.Item(cols.Amount, i).Value), "#.00")
        Next

        ' Tax is subtotal times percent over 100, and the grand total adds it back; for example,
        ' 1000 at 18 gives 180.00 and 1180.00.
        txtTaxAmount.Text = Format((Val(txtSubTotal.Text) * Val(txtTaxPerc.Text)) / 100, "#.00")
        txtGrandTotal.Text = Format(Val(txtSubTotal.Text) + Val(txtTaxAmount.Text), "#.00")

    End Sub

    ''' <summary>
    ''' Returns the form to new-invoice mode. Clearing txtInvoiceID matters most, because isValid,
    ''' cmdDelete, cmdSave and cmdPrint all read it to tell a saved invoice from a new one.
    ''' </summary>
    Private Sub Clear_Fields()
        txtCompID.Clear()
        txtPersonName.Clear()
        txtCompanyName.Clear()
        cboType.SelectedIndex = -1
        txtLocalAddress.Clear()
        txtPanNo.Clear()
        txtTanNo.Clear()

        txtInvoiceNo.Clear()
        txtInvoiceID.Clear()

        ' The integer 0 becomes the string "0", which is not empty, so the fee query runs with IN(
        ' 0 ) after the grid has been cleared, and the totals are then recalculated.
        fill_FeeSetupGrid(0)
        ' A fresh invoice number is proposed through get_MaxID; isValid still checks it for
        ' duplicates before any save.
        txtInvoiceNo.Text = comman_cls_obj.get_MaxID("InvoiceMaster", "InvoiceNo", "")
        txtInvoiceNo.Focus()
    End Sub

    Private Sub cmdDelete_Click(sender As System.Object, e As System.EventArgs) Handles cmdDelete.Click
        Dim strSql As String
        Dim cmd As SqlCommand
        Dim ds As DataSet

        ' A LightCoral delete label is how the permission loader marks the delete right as denied.
        If lblDelete.ForeColor = Color.LightCoral Then
            MsgBox(RESTRICTED_MESSAGE_DELETE, MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' A record counts as selected once txtInvoiceID holds a saved invoice id. The rows removed
        ' are those keyed by txtInvoiceID.
        If Val(txtInvoiceID.Text) <= 0 Then
            MsgBox("Please Select record for delete.", MsgBoxStyle.Information)
            Exit Sub
        End If

        If MsgBox("Are you sure to Delete this Record ?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim Trans As SqlTransaction = Nothing
        cmd = New SqlCommand
        cmd = New SqlCommand

        ' The shared connection is opened only if it is closed, and the Finally block closes it
        ' again whether the delete succeeds or fails.
        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If

        Try
            Trans = conn.BeginTransaction()

            cmd.Transaction = Trans
            cmd.Connection = conn

            ' The linked return rows are set back to InvoiceID 0, then lines are deleted before the
            ' master row. All are keyed by the invoice SNo and run in one transaction, so either all
            ' go or none does.
            strSql = " Update CompanyReturnDetails Set InvoiceDetailID = 0 , InvoiceID = 0 WHERE InvoiceID = " & Val(txtInvoiceID.Text)
            comman_cls_obj.ExecuteNonQuery_Conn(cmd, strSql)

            strSql = "Delete from InvoiceDetails Where SNo = " & Val(txtInvoiceID.Text)
            comman_cls_obj.ExecuteNonQuery_Conn(cmd, strSql)

            strSql = "Delete from InvoiceMaster Where SNo = " & Val(txtInvoiceID.Text)
            comman_cls_obj.ExecuteNonQuery_Conn(cmd, strSql)

            Trans.Commit()

            MsgBox("Data Deleted Sucessfully", MsgBoxStyle.Information)
            Clear_Fields()

        Catch ex As Exception
            MsgBox(ex.Message)
            ' Once a transaction has been committed, its Connection becomes Nothing. This check
            ' therefore skips the rollback when the error came after the commit, for example from
            ' Clear_Fields.
            If Trans IsNot Nothing AndAlso Trans.Connection IsNot Nothing Then Trans.Rollback()
        Finally
            conn.Close()
            cmd.Dispose()
        End Try

    End Sub

    Private Sub cmdExit_Click(sender As System.Object, e As System.EventArgs) Handles cmdExit.Click
        If MsgBox("Doy you want to Exit?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exit") = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Add asks for confirmation first, because Clear_Fields throws away any unsaved grid and
    ''' header values.
    ''' </summary>
    Private Sub cmdAdd_Click(sender As System.Object, e As System.EventArgs) Handles cmdAdd.Click
        If lblAdd.ForeColor = Color.LightCoral Then
            MsgBox(RESTRICTED_MESSAGE_ADD, MsgBoxStyle.Critical)
        Else
            If MsgBox("Do you want to Add New Invoice?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "New Invoice") = MsgBoxResult.Yes Then
                Clear_Fields()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the form as one invoice inside a transaction. The master row is written first, then
    ''' any old lines and return links are removed, then one detail row is inserted and linked for
    ''' each grid row. Any exception rolls back every step.
    ''' </summary>
    Private Sub cmdSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdSave.Click
        Dim vInvoiceID, vInvoiceDetailID As Integer
        Dim i As Integer

        Try

            ' isValid checks the add or edit right and a duplicate invoice number;
            ' comman_cls_obj.FREE is called before leaving without writing anything.
            If Not isValid() Then
                comman_cls_obj.FREE()
                Exit Sub
            End If

            cmd = New SqlCommand
            comman_cls_obj.connectionString(conn)
            Trans = conn.BeginTransaction()
            cmd.Transaction = Trans
            cmd.Connection = conn

            ' pSNo is the current invoice id, or 0 for a new invoice. pCompID comes from the
            ' assesse picker's tag and pGroupID from the tag NewInvoice or EditVoucher put on
            ' txtgroupName.
            With objInvoiceMaster_prp
                .pInvoiceNo = Val(txtInvoiceNo.Text)
                .pInvoiceDate = dtpInvoiceDate.Value
                .pSNo = Val(txtInvoiceID.Text)
                .pCompID = Lov_Assesse1.GAL_Tag
                .pGroupID = Val(txtgroupName.Tag)

                .pSubTotal = Val(txtSubTotal.Text)
                .pTaxPerc = Val(txtTaxPerc.Text)
                .pTaxAmt = Val(txtTaxAmount.Text)
                .pGrandTotal = Val(txtGrandTotal.Text)

                .pEnterByUserID = CURRENT_USER_ID
                ' The server date is read through the same command, so it runs on the
                ' transaction's connection.
                .pEnteredON = comman_cls_obj.get_ServerDate_Conn(cmd)
                .pLastModifiedByUserID = CURRENT_USER_ID
                .pLastModifiedON = comman_cls_obj.get_ServerDate_Conn(cmd)
            End With

            ' vInvoiceID is passed to Insert_Update for the master row; when a saved invoice is
            ' being edited, the next lines override it with txtInvoiceID.
            objInvoiceMaster.Insert_Update(vInvoiceID, objInvoiceMaster_prp, cmd, "InvoiceMaster_InsertUpdate")

            If Val(txtInvoiceID.Text) > 0 Then
                vInvoiceID = Val(txtInvoiceID.Text)
            End If

            ' Removing the invoice's existing lines and setting its returns back to InvoiceID 0
            ' before reinserting makes a re-save replace the lines, not add to them. A return
            ' dropped from the grid is therefore released for future invoices.
            ExecuteWithCommand("Delete from InvoiceDetails Where SNO = " & vInvoiceID, cmd)
            ExecuteWithCommand(" Update CompanyReturnDetails Set InvoiceDetailID = 0 , InvoiceID = 0 WHERE InvoiceID = " & vInvoiceID, cmd)

            'SAVE DETAILS GRID
            For i = 0 To grd.Rows.Count - 1


                With objInvoiceDetails_prp
                    .pSNo = vInvoiceID
                    .pCompID = Val(grd.Item(cols.AssesseID, i).Value)
                    .pGroupID = Val(grd.Item(cols.GroupID, i).Value)
                    .pReturnTypeID = Val(grd.Item(cols.ReturnTypeID, i).Value)
                    .pReturnDetailSno = Val(grd.Item(cols.ReturnDetailID, i).Value)
                    ' A blank due date cell is written back as 01/01/1900, matching how the grid
                    ' shows that date on load.
                    .pDueDate = If(CStr(grd.Item(cols.DueDate, i).Value) = "", CDate("01/01/1900"), CDate(grd.Item(cols.DueDate, i).Value))
                    .pAmount = Val(grd.Item(cols.Amount, i).Value)
                    ' DetailID is always sent as 0 here, because every line was deleted above and
                    ' is inserted again.
                    .pDetailID = 0
                End With

                objInvoiceDetails.Insert_Update(vInvoiceDetailID, objInvoiceDetails_prp, cmd, "InvoiceDetails_InsertUpdate")

                ' The new detail id is written into the hidden column and into the matching
                ' CompanyReturnDetails row below, which links that return to this invoice and
                ' line.
                grd.Item(cols.DetailID, i).Value = vInvoiceDetailID

                ExecuteWithCommand(" Update CompanyReturnDetails Set InvoiceDetailID = " & vInvoiceDetailID & ", " & _
                                   " InvoiceID = " & vInvoiceID & _
                                   " WHERE SNo = " & Val(grd.Item(cols.ReturnDetailID, i).Value), cmd)

            Next

            Trans.Commit()

            MsgBox("Data Saved Sucessfully.", MsgBoxStyle.Information)

            ' txtCompID is set once an assesse has been loaded by NewInvoice or EditVoucher. In
            ' that case the form closes after saving; otherwise it is reset for the next invoice.
            If Val(txtCompID.Text) > 0 Then
                Me.Close()
            Else
                Clear_Fields()
            End If

        Catch ex As Exception
            ' The same Connection check as in delete skips a rollback when the transaction has
            ' already completed.
            If Trans IsNot Nothing AndAlso Trans.Connection IsNot Nothing Then Trans.Rollback()

            MsgBox(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Which right is checked depends on txtInvoiceID. With a saved invoice loaded
    ''' the edit right is required; otherwise the add right is required.
    ''' </summary>
    Private Function isValid() As Boolean
        ' An invoice id above 0 means a saved invoice is being changed.
        If Val(txtInvoiceID.Text) > 0 Then
            If lblEdit.ForeColor = Color.LightCoral Then

                MsgBox(RESTRICTED_MESSAGE_EDIT, MsgBoxStyle.Critical)
                isValid = False
                Exit Function
            End If
        Else
            If lblAdd.ForeColor = Color.LightCoral Then
                MsgBox(RESTRICTED_MESSAGE_ADD, MsgBoxStyle.Critical)
                isValid = False
                Exit Function
            End If
        End If

        'CHECK DUPLICATE invoice no
        If isDuplicateInvoiceNo(Val(txtInvoiceNo.Text), Val(txtInvoiceID.Text)) = True Then
            MsgBox("Invoice No cannot be duplicate ...", MsgBoxStyle.Information, "Duplicate")
            isValid = False
            txtPersonName.Focus()
            Exit Function
        End If

        isValid = True

    End Function

    ''' <summary>
    ''' Loads the chosen assesse's company record into the header fields, then lists every assesse
    ''' in that company's group for ticking. If no row matches, reading Rows(0) throws and the Catch
    ''' shows the message.
    ''' </summary>
    Public Sub NewInvoice(ByVal vCompID As Integer)
        Dim ds As DataSet
        Dim Strsql As String

        Try

            Strsql = " Select CM.*, isnull(CGM.Name,'') GroupName " & _
                     " from CompanyMaster CM left outer join CompanyGroupMaster CGM on CM.GroupID = CGM.SNo " & _
                     " Where CM.SNo = " & vCompID

            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(Strsql)

            'COMPANY MASTER
            txtCompID.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("sno"), "N")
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
            ' The group id is kept in the Tag so both the assesse list below and cmdSave can use
            ' it without another lookup.
            txtgroupName.Tag = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("GroupID"), "N")

            ShowAssesseList(Val(txtgroupName.Tag))

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lists every CompanyMaster row in the given group, each starting unticked. The fee grid stays
    ''' as it is until a row is ticked in grdAssesseList_CellClick.
    ''' </summary>
    Private Sub ShowAssesseList(ByVal vGroupID As Integer)
        Dim strSql As String
        Dim ds As DataSet
        Dim i As Integer

        strSql = " Select cm.sno, cm.PersonName, CM.Pan" & _
                 " from CompanyMaster cm " & _
                 " Where cm.GroupID = " & vGroupID

        ds = New DataSet
        ds = comman_cls_obj.Return_DataSet(strSql)

        grdAssesseList.Rows.Clear()

        For i = 0 To ds.Tables(0).Rows.Count - 1

            grdAssesseList.Rows.Add()

            grdAssesseList.Item(colsAsse.Sel, i).Value = False
            grdAssesseList.Item(colsAsse.AssesseName, i).Value = comman_cls_obj.dsvalue(ds, i, "PersonName", 0)
            grdAssesseList.Item(colsAsse.Pan, i).Value = comman_cls_obj.dsvalue(ds, i, "Pan", 0)
            ' The hidden ID column keeps the CompanyMaster sno that grdAssesseList_CellClick joins
            ' into the fee query.
            grdAssesseList.Item(colsAsse.ID, i).Value = comman_cls_obj.dsvalue(ds, i, "SNo", 0)

        Next


    End Sub

    ''' <summary>
    ''' Reloads a saved invoice: the master query fills the header and totals, then the detail query
    ''' rebuilds grd. Calculate is not called, so the totals shown are those stored on the invoice.
    ''' </summary>
    Public Sub EditVoucher(ByVal vID As Integer)
        Dim Strsql As String
        Dim ds As DataSet
        Dim i As Integer

        Try
            Strsql = " Select IM.SNO INvoiceID, IM.INvoiceNo, IM.InvoiceDate, IM.SubTotal, IM.TaxPerc, IM.TaxAmt, IM.GRandTotal," & _
                     "IM.EnteredOn, IM.LastModifiedOn,   " & _
                     "CM.SNO CompID, CM.PersonName, CM.CompanyName, CM.Address, Cm.City, CM.State, CM.Pan," & _
                     "CM.Tan,CM.GSTIN, CM.Type,CM.GroupID, isnull(CGM.Name,'') GroupName , " & _
                     " u.UserName EnterBy, l.UserName ModifiedBy " & _
                     " from InvoiceMaster IM Left outer Join CompanyMaster CM ON IM.CompID = CM.SNO " & _
                     "                       left outer join CompanyGroupMaster CGM on CM.GroupID = CGM.SNo " & _
                     " left outer join Users        u  on im.EnterByUserID = u.Sno " & _
                     " left outer join Users        l  on im.LastModifiedByUserID = l.Sno " & _
                     " Where IM.SNo = " & vID
            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(Strsql)

            ' Header fields are filled only when the invoice exists; the detail query below still
            ' runs and simply returns no rows for an unknown id.
            If ds.Tables(0).Rows.Count > 0 Then

                'Invoice Details
                txtInvoiceNo.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("InvoiceNo"), "N")
                ' Setting txtInvoiceID switches the form into edit mode for isValid, cmdSave,
                ' cmdDelete and cmdPrint.
                txtInvoiceID.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("InvoiceID"), "N")

                dtpInvoiceDate.Value = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("InvoiceDate"), "D")
                txtSubTotal.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("SubTotal"), "N")
                txtTaxPerc.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("TaxPerc"), "N")
                txtTaxAmount.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("TaxAmt"), "N")
                txtGrandTotal.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("GrandTotal"), "N")

                'COMPANY MASTER
                Lov_Assesse1.GAL_Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("PersonName"), "S")
                ' The picker's tag is set to the company id because cmdSave reads pCompID from it.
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
                txtgroupName.Tag = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("GroupID"), "N")

                txtEnterBY.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("EnterBy"), "S")
                txtModifiedBy.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("ModifiedBy"), "S")
                txtEnteredOn.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("EnteredOn"), "D")
                txtModifiedOn.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("LastModifiedOn"), "D")
            End If

            ' Detail rows are matched on ID.SNo, the invoice id that cmdSave stores on every line.
            Strsql = " Select ID.CompID, ID.GroupID, ID.ReturnTypeID, ID.ReturnDetailSno, ID.DueDate, ID.Amount, ID.DetailID, RTM.ReturnName, RTM.ReturnType, " & _
                     " CM.PersonName, CM.Pan, isnull(CGM.Name,'') GroupName " & _
                     " from InvoiceDetails ID Left outer Join CompanyMaster CM ON ID.CompID = CM.SNO " & _
                     "                       left outer join CompanyGroupMaster CGM on CM.GroupID = CGM.SNo " & _
                     "                       left outer join ReturnTypeMaster RTM on ID.ReturnTypeID = RTM.SNo " & _
                     " Where ID.SNo = " & vID

            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(Strsql)


            grd.Rows.Clear()
            For i = 0 To ds.Tables(0).Rows.Count - 1

                grd.Rows.Add()

                grd.Item(cols.Sno, grd.Rows.Count - 1).Value = i + 1
                grd.Item(cols.AssesseName, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i)("PersonName")
                grd.Item(cols.Pan, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i)("Pan")
                grd.Item(cols.ReturnName, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i)("ReturnName")
                grd.Item(cols.DueDate, grd.Rows.Count - 1).Value = IIf(CDate(ds.Tables(0).Rows(i)("DueDate")) = CDate("01/01/1900"), "", Format(CDate(ds.Tables(0).Rows(i)("DueDate")), "dd-MMM-yyyy"))
                grd.Item(cols.ReturnType, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i)("ReturnType")
                grd.Item(cols.Amount, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i)("Amount")
                grd.Item(cols.ReturnTypeID, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i)("ReturnTypeID")
                ' ReturnDetailSno and DetailID are restored into the hidden columns, so a later
                ' save relinks the same CompanyReturnDetails rows.
                grd.Item(cols.ReturnDetailID, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i)("ReturnDetailSno")
                grd.Item(cols.AssesseID, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i)("CompID")
                grd.Item(cols.GroupID, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i)("GroupID")
                grd.Item(cols.DetailID, grd.Rows.Count - 1).Value = ds.Tables(0).Rows(i)("DetailID")

            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub frmItemMaster_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        canShowInfo = True
    End Sub

    ''' <summary>
    ''' Escape closes the form, and Enter is turned into Tab so it moves focus to the next control.
    ''' </summary>
    Private Sub frmItemMaster_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            SendKeys.Send("{tab}")
        End If
    End Sub

    Private Sub cmdUserQuery_Click(sender As System.Object, e As System.EventArgs)
        comman_cls_obj.ShowUserQueryForm(Me.Name)
    End Sub

    Dim canShowInfo As Boolean
    Private Sub frmItemMaster_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' The add, edit and delete labels are coloured by permission here; the button handlers and
        ' isValid later read those colours.
        comman_cls_obj.FormPermissions(Me.Name, lblAdd, lblEdit, lblDelete)

        GridSettings()

        ' The same "0" call as in Clear_Fields, so the form opens with an empty fee grid and
        ' recomputed totals.
        fill_FeeSetupGrid(0)

        canShowInfo = False
    End Sub

    ''' <summary>
    ''' Returns True when another InvoiceMaster row with a different sno already uses this invoice
    ''' number. If the query fails, the message is shown and False is returned.
    ''' </summary>
    Public Function isDuplicateInvoiceNo(ByVal vInvoiceNo As Long, ByVal vSNo As Long) As Boolean
        Dim Strsql As String
        Dim ds As DataSet

        isDuplicateInvoiceNo = False

        Try

            Strsql = "SELECT  im.* FROM InvoiceMaster im WHERE im.InvoiceNo = " & vInvoiceNo & " AND im.sno <> " & vSNo
            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(Strsql)
            If ds.Tables(0).Rows.Count = 0 Then
                isDuplicateInvoiceNo = False
            Else
                isDuplicateInvoiceNo = True
            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Function

    Private Sub sendSMSAlert(ByVal vAddMode As Boolean)
        Return

    End Sub

    Private Sub btnBrowse_Click(sender As System.Object, e As System.EventArgs)
        Try

            Dim ImageName As String = ""

            OpenFileDialog1.FileName = Application.StartupPath + " \Images "
            OpenFileDialog1.Filter = "Image Files|*.jpg"
            OpenFileDialog1.Title = "Select JPG format Image file only."
            OpenFileDialog1.InitialDirectory = "c:\"
            OpenFileDialog1.ShowDialog()

            If OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Dim fileIfo As New FileInfo(OpenFileDialog1.FileName)
                ' A chosen file over 20500 bytes is redrawn at 320 by 240 with bicubic
                ' interpolation and saved as JPEG over the original file.
                If fileIfo.Length > (20000 + 500) Then
                    'reduce size
                    Dim bm As New Bitmap(OpenFileDialog1.FileName)

                    Dim width = 320
                    Dim height = 240

                    Dim scaledImg As New Bitmap(width, height)
                    Dim Graph As Graphics = Graphics.FromImage(scaledImg)
                    Graph.InterpolationMode = InterpolationMode.HighQualityBicubic
                    Graph.DrawImage(bm, New Rectangle(0, 0, width, height), New Rectangle(0, 0, bm.Width, bm.Height), GraphicsUnit.Pixel)


                    Graph.Dispose()

                    bm.Dispose()

                    scaledImg.Save(OpenFileDialog1.FileName, Imaging.ImageFormat.Jpeg)

                    scaledImg.Dispose()
                End If
            End If


            ' The file name is read after any resizing, and an empty name or the dialog's name
            ' ends the handler with a message.
            ImageName = OpenFileDialog1.FileName

            If ImageName = "OpenFileDialog1" Or ImageName = "" Then
                MsgBox("File is not find")
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Leaving the assesse picker loads that assesse's company details and group list through
    ''' NewInvoice.
    ''' </summary>
    Private Sub Lov_Assesse1_Validated(sender As Object, e As System.EventArgs) Handles Lov_Assesse1.Validated
        NewInvoice(Val(Lov_Assesse1.GAL_Tag))
    End Sub

    ''' <summary>
    ''' Recomputes only tax and grand total from the current subtotal, so changing the rate never
    ''' re-sums the grid.
    ''' </summary>
    Private Sub txtTaxPerc_TextChanged(sender As Object, e As System.EventArgs) Handles txtTaxPerc.TextChanged
        txtTaxAmount.Text = Format((Val(txtSubTotal.Text) * Val(txtTaxPerc.Text)) / 100, "#.00")
        txtGrandTotal.Text = Format(Val(txtSubTotal.Text) + Val(txtTaxAmount.Text), "#.00")
    End Sub

    ''' <summary>
    ''' The tick is toggled by hand on column 0, then EndEdit commits it before the ticks are read.
    ''' Ticked ids are joined with commas; for example, rows with ids 12 and 15 give "12,15" once
    ''' the trailing comma is cut. With nothing ticked, the fee grid is emptied and
    ''' fill_FeeSetupGrid is not called, so the totals are recalculated here.
    ''' </summary>
    Private Sub grdAssesseList_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdAssesseList.CellClick

        Dim vAllIDs As String
        Dim i As Integer

        If e.ColumnIndex = 0 AndAlso e.RowIndex >= 0 Then

            If grdAssesseList.Item(0, e.RowIndex).Value = False Then
                grdAssesseList.Item(0, e.RowIndex).Value = True
            ElseIf grdAssesseList.Item(0, e.RowIndex).Value = True Then
                grdAssesseList.Item(0, e.RowIndex).Value = False
            End If

            grdAssesseList.EndEdit()

            vAllIDs = ""

            If e.ColumnIndex = 0 Then
                For i = 0 To grdAssesseList.Rows.Count - 1
                    If grdAssesseList.Item(0, i).Value = True Then
                        vAllIDs = vAllIDs & "" & grdAssesseList.Item(colsAsse.ID, i).Value & ","
                    End If
                Next
            End If

            ' The fee grid is cleared and the totals zeroed before the ids are checked, so
            ' unticking the last row leaves an empty grid.
            grd.Rows.Clear()
            Calculate()

            If vAllIDs = "" Then Exit Sub
            'exclude last comma
            vAllIDs = vAllIDs.ToString.Substring(0, vAllIDs.ToString.Length - 1)

            fill_FeeSetupGrid(vAllIDs)

        End If

    End Sub

    ''' <summary>
    ''' Prints only a saved invoice. One report row is built for each invoice line, with the master
    ''' totals and customer details repeated on every row and the current company's details taken
    ''' from global values.
    ''' </summary>
    Private Sub cmdPrint_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrint.Click

        Dim i As Integer
        Dim ds As DataSet
        Dim strSql As String
        Dim rptDocument As String

        ' An id of 0 means nothing is saved yet, so there is nothing to print.
        If Val(txtInvoiceID.Text) = 0 Then Exit Sub

        dtPrint = objPrint.Copy

        ' Lines are matched on ID.SNo, the invoice id, and joined to their master, return type and
        ' company rows so each report row is complete.
        strSql = " Select im.sno, im.invoiceno, IM.InvoiceDate, IM.CompID, IM.GroupID, IM.SubTotal, im.TaxPerc, IM.TaxAmt, IM.GrandTotal, " & _
                 " ID.returnTypeID, rtm.returnName,rtm.ReturnType,  ID.DueDate, ID.Amount, CM.PersonName, CM.CompanyName AccName, CM.GSTIN AccGSTin,  CM.PAN AccPan, CM.Address AccAddress, CM.CIty AccCity, CM.State AccState, CM.Phone AccPhone , CM.Email AccEmail" & _
                 " from invoicedetails id left outer join invoicemaster im on id.sno = im.sno  " & _
                 " left outer join ReturnTypeMaster RTM on id.returnTypeID = rtm.SNo " & _
                 " left outer join CompanyMaster CM on ID.CompID = CM.Sno" & _
                 " Where ID.SNo = " & Val(txtInvoiceID.Text)
        ds = New DataSet
        ds = comman_cls_obj.Return_DataSet(strSql)

        For i = 0 To ds.Tables(0).Rows.Count - 1

            tblRowPrint = dtPrint.NewRow

            tblRowPrint(objPrint.SNoColumn.ColumnName) = comman_cls_obj.dsvalue(ds, i, "SNo", 0)
            tblRowPrint(objPrint.InvoiceNoColumn.ColumnName) = comman_cls_obj.dsvalue(ds, i, "InvoiceNo", 0)
            tblRowPrint(objPrint.InvoiceDateColumn.ColumnName) = comman_cls_obj.dsvalue(ds, i, "InvoiceDate", 0)

            tblRowPrint(objPrint.SubTotalColumn.ColumnName) = comman_cls_obj.dsvalue(ds, i, "SubTotal", 0)
            tblRowPrint(objPrint.taxPercColumn.ColumnName) = comman_cls_obj.dsvalue(ds, i, "TaxPerc", 0)
            tblRowPrint(objPrint.TaxAmountColumn.ColumnName) = comman_cls_obj.dsvalue(ds, i, "TaxAmt", 0)
            tblRowPrint(objPrint.GrandTotalColumn.ColumnName) = comman_cls_obj.dsvalue(ds, i, "GrandTotal", 0)

            tblRowPrint(objPrint.RetunNameColumn.ColumnName) = comman_cls_obj.dsvalue(ds, i, "ReturnName", 0)
            tblRowPrint(objPrint.ReturnTypeColumn.ColumnName) = comman_cls_obj.dsvalue(ds, i, "ReturnType", 0)
            tblRowPrint(objPrint.DueDateColumn.ColumnName) = comman_cls_obj.dsvalue(ds, i, "DueDate", 0)
            tblRowPrint(objPrint.AmountColumn.ColumnName) = comman_cls_obj.dsvalue(ds, i, "Amount", 0)

            tblRowPrint(objPrint.AccNameColumn.ColumnName) = comman_cls_obj.dsvalue(ds, i, "AccName", 0)
            tblRowPrint(objPrint.AccAddressColumn.ColumnName) = comman_cls_obj.dsvalue(ds, i, "AccAddress", 0)
            tblRowPrint(objPrint.AccEmailColumn.ColumnName) = comman_cls_obj.dsvalue(ds, i, "AccEmail", 0)
            tblRowPrint(objPrint.AccPhoneNoColumn.ColumnName) = comman_cls_obj.dsvalue(ds, i, "AccPhone", 0)
            tblRowPrint(objPrint.AccPANColumn.ColumnName) = comman_cls_obj.dsvalue(ds, i, "AccPAN", 0)
            tblRowPrint(objPrint.AccGSTINColumn.ColumnName) = comman_cls_obj.dsvalue(ds, i, "AccGSTIN", 0)

            tblRowPrint(objPrint.CompNameColumn.ColumnName) = CURRENT_COMP_NAME
            tblRowPrint(objPrint.CompAddressColumn.ColumnName) = CURRENT_COMP_ADDRESS
            tblRowPrint(objPrint.CompGSTINColumn.ColumnName) = CURRENT_COMP_GSTIN
            tblRowPrint(objPrint.CompPanColumn.ColumnName) = CURRENT_COMP_PAN_NO

            dtPrint.Rows.Add(tblRowPrint)

        Next

        ' The report file is read from the Reports folder under the application's startup folder,
        ' and the output name gets the current date and time appended.
        rptDocument = System.Windows.Forms.Application.StartupPath & "\Reports\rptInvoice.rpt"

        ShowReportWithDataSet(rptDocument, dtPrint, "Invoice" & GetCurrentDateTimeWithoutSpace(), "", Nothing)

    End Sub

End Class
