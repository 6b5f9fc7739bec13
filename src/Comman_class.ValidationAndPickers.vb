' Validates invoice grid rows (GST HSN codes and GSTIN layouts), extracts digits from text,
' reverses bill-wise adjustments for a voucher, and opens modal pick-list forms that write a
' chosen name and id back into a TextBox. The grid validators stop at the first failing row, show
' a message box or only recolour rows, and report through grdRowColorAndFontColor. The HSN check
' runs in stages: code length, then either the job-work prefix or the item-master prefix, then
' existence in GstHsnCode, then the GST rate. The adjustment reversal issues all of its reads,
' updates and deletes through the SqlCommand the caller supplies. Every picker follows one
' sequence: set inputs on the form's default instance, call ShowDialog, copy results out, then
' Dispose.
Partial Public Class Comman_class

    ''' <summary>
    ''' Returns True unless a stage fails. On the first failing row it shows a critical message,
    ''' marks the row in red with white text through grdRowColorAndFontColor, and returns False at
    ''' once, so later rows and stages are not checked. Column arguments are grid column indexes.
    ''' </summary>
    Public Function CheckValid_HSN_Category(ByVal vGRD As DataGridView, ByVal columnNo_ItemID As Integer, ByVal columnNo_HSNCode As Integer, ByVal columnNo_HSN_Perc As Integer, ByVal isJW As Boolean) As Boolean
        CheckValid_HSN_Category = True
        Dim i As Integer, j As Integer
        Dim sql As String = "", itemIds As String, isHsnFound As Boolean
        Dim dt1 As DataSet

        For i = 0 To vGRD.Rows.Count - 1
            ' Val yields 0 for blank or non-numeric cells, so only rows with a positive item id
            ' are checked here.
            If Val(vGRD.Item(columnNo_ItemID, i).Value) > 0 Then
                If Convert.ToString(vGRD.Item(columnNo_HSNCode, i).Value).Trim = "" Then
                    MsgBox("GST-HSNCode Cannot Blank.", MsgBoxStyle.Critical, "Invalid")
                    cc.grdRowColorAndFontColor(vGRD, i, Color.Red, Color.White)
                    CheckValid_HSN_Category = False
                    Exit Function
                ElseIf Val(vGRD.Item(columnNo_HSNCode, i).Value.ToString.Length) < 4 Then
                    MsgBox("GST-HSNCode Digits Cannot Less Than [4]", MsgBoxStyle.Critical, "Invalid")
                    cc.grdRowColorAndFontColor(vGRD, i, Color.Red, Color.White)
                    CheckValid_HSN_Category = False
                    Exit Function
                End If
            End If
        Next

        ' For job work, every item row must start with "9988" and no database lookups run. If all
        ' rows pass, the Exit Function below returns the initial True.
        If isJW = True Then
            For i = 0 To vGRD.Rows.Count - 1
                If Val(vGRD.Item(columnNo_ItemID, i).Value) > 0 Then
                    If vGRD.Item(columnNo_HSNCode, i).Value.ToString.Substring(0, 4) <> "9988" Then
                        MsgBox("In Case of Job Work HSN Code Must be [9988].", MsgBoxStyle.Critical, "Invalid HSN")
                        CheckValid_HSN_Category = False
                        Exit Function
                    End If
                End If
            Next
            Exit Function
        Else

            ' The list starts with "0" so the IN clause is never empty and each id can be appended
            ' after a comma. Item ids 12 and 40 give "0, 12, 40". Val keeps only numeric text in
            ' the SQL.
            itemIds = "0"
            For i = 0 To vGRD.Rows.Count - 1
                If Val(vGRD.Item(columnNo_ItemID, i).Value) > 0 Then
                    itemIds = itemIds & ", " & Val(vGRD.Item(columnNo_ItemID, i).Value)
                End If
            Next
            'Compare GST HSN 
            sql = "select im.itemid, im.HSN_GST, left(im.HSN_GST, 4) hsnCat, hsn.GSTRate " & _
                " from itemMaster im left outer join GstHsnCode hsn on im.HSN_catID_gst = hsn.sno " & _
                " where im.itemid in (" & itemIds & ")"
            ' Returns each listed item's stored HSN and its first four characters as hsnCat. The
            ' left join keeps items that have no GstHsnCode match.
            dt1 = cc.Return_DataSet(sql)
            For i = 0 To vGRD.Rows.Count - 1
                If Val(vGRD.Item(columnNo_ItemID, i).Value) > 0 Then
                    For j = 0 To dt1.Tables(0).Rows.Count - 1
                        ' Only the first four characters must match the item master, so later
                        ' digits may differ. With master "84713010", the invoice value "84719000"
                        ' passes and "85171000" fails. An item missing from the result never
                        ' matches and so passes.
                        If Val(vGRD.Item(columnNo_ItemID, i).Value) = Val(dsvalue(dt1, j, "itemid", 0)) And vGRD.Item(columnNo_HSNCode, i).Value.ToString.Substring(0, 4) <> dsvalue(dt1, j, "hsnCat", 0) Then
                            MsgBox("You Cannot Change First [4] Digits of HSN As Per Asigned in Item Master !" & vbCrLf & vbCrLf & _
                                "HSN in Item Master : " & dsvalue(dt1, j, "HSN_GST", 0) & vbCrLf & vbCrLf & _
                                "HSN in This Invoice : " & vGRD.Item(columnNo_HSNCode, i).Value, MsgBoxStyle.Critical, "Invalid")
                            cc.grdRowColorAndFontColor(vGRD, i, Color.Red, Color.White)
                            CheckValid_HSN_Category = False
                            ' The DataSet is disposed on this early exit because the normal
                            ' disposal below would be skipped.
                            dt1.Dispose()
                            Exit Function
                        End If
                    Next
                End If
            Next
            dt1.Dispose()

            'Compare correct BuiltIn GST HSN Codes
            sql = "select * from GstHsnCode gsn"
            ' The whole GstHsnCode table is loaded once and reused by both the existence check and
            ' the rate check. It is disposed only after the rate loop.
            dt1 = cc.Return_DataSet(sql)
            For i = 0 To vGRD.Rows.Count - 1
                ' Reset for each row so that a match on an earlier row cannot carry over.
                isHsnFound = False
                If Val(vGRD.Item(columnNo_ItemID, i).Value) > 0 Then
                    For j = 0 To dt1.Tables(0).Rows.Count - 1
                        ' This is a linear scan comparing the row's four-character prefix with
                        ' HSN_GSTCode. The first equal entry ends the search.
                        If vGRD.Item(columnNo_HSNCode, i).Value.ToString.Substring(0, 4) = cc.dsvalue(dt1, j, "HSN_GSTCode", 0) Then
                            isHsnFound = True
                            Exit For
                        End If
                    Next
                    If isHsnFound = False Then
                        MsgBox("STOP: Invalid GST-HSNCode : " & vGRD.Item(columnNo_HSNCode, i).Value, MsgBoxStyle.Critical, "Invalid")
                        cc.grdRowColorAndFontColor(vGRD, i, Color.Red, Color.White)
                        CheckValid_HSN_Category = False
                        Exit Function
                    End If
                End If
            Next

            'Check Valid GST% for HSN 
            For j = 0 To dt1.Tables(0).Rows.Count - 1
                For i = 0 To vGRD.Rows.Count - 1
                    ' This stage filters on a non-blank HSN cell rather than on the item id used
                    ' by the earlier stages.
                    If Trim(vGRD.Item(columnNo_HSNCode, i).Value) <> "" Then
                        If vGRD.Item(columnNo_HSNCode, i).Value.ToString.Substring(0, 4) = cc.dsvalue(dt1, j, "HSN_GSTCode", 0) Then
                            ' Both sides go through Val, so "18" and "18.00" are equal. A blank
                            ' percentage counts as 0 and fails against any non-zero rate.
                            If Val(vGRD.Item(columnNo_HSN_Perc, i).Value) <> Val(cc.dsvalue(dt1, j, "GSTRate", 0)) Then
                                MsgBox("STOP: Check GST% for HSN : " & vGRD.Item(columnNo_HSNCode, i).Value.ToString.Substring(0, 4) & vbCrLf & vbCrLf & _
                                    "GST Rate for " & vGRD.Item(columnNo_HSNCode, i).Value.ToString.Substring(0, 4) & " is " & Val(cc.dsvalue(dt1, j, "GSTRate", 0)) & "%" & vbCrLf & vbCrLf & _
                                    "But Wrong entered In This Invoice is : " & Val(vGRD.Item(columnNo_HSN_Perc, i).Value) & "%", MsgBoxStyle.Critical, "Invalid")
                                cc.grdRowColorAndFontColor(vGRD, i, Color.Red, Color.White)
                                CheckValid_HSN_Category = False
                                dt1.Dispose()
                                Exit Function
                            End If
                        End If
                    End If
                Next
            Next
            dt1.Dispose()
        End If
    End Function
    ''' <summary>
    ''' Keeps each character that IsNumeric accepts and drops the rest. For example, "INV/2A-09"
    ''' gives "209", and text with no digits gives an empty string.
    ''' </summary>
    Public Function getNumericFromString(vString As String) As String
        Dim strbld As New System.Text.StringBuilder
        Dim i As Integer

        For i = 0 To vString.Length - 1
            If IsNumeric(vString(i)) Then
                strbld.Append(vString(i))
            End If
        Next
        getNumericFromString = strbld.ToString
    End Function

    ''' <summary>
    ''' Undoes every bill-wise adjustment made by one voucher. It restores the outstanding amounts
    ''' of the vouchers that were settled, then deletes the adjustment rows.
    ''' vAdjustedVoucherMasterID is the master SNo of the voucher whose adjustments are removed.
    ''' </summary>
    Public Sub RemoveBillWiseAdjustments(ByVal vAdjustedVoucherType As String, ByVal vAdjustedVoucherMasterID As Long, vCmd As SqlClient.SqlCommand)
        Dim Sql As String = "", i As Integer

        ' For detail-based voucher types, the subquery expands the master SNo into all of its
        ' DetailIDs, because adjustments are stored against detail rows.
        If vAdjustedVoucherType = "CASH" Then
            Sql = "SELECT * FROM BillWiseAdjustments " & _
                " WHERE AdjustementType = '" & vAdjustedVoucherType & "' " & _
                " AND AdjustedVoucherDetailID IN (SELECT DetailID FROM CashDetails WHERE SNo = " & vAdjustedVoucherMasterID & ")"
        ElseIf vAdjustedVoucherType = "BANK" Then
            Sql = "SELECT * FROM BillWiseAdjustments " & _
                " WHERE AdjustementType = '" & vAdjustedVoucherType & "' " & _
                " AND AdjustedVoucherDetailID IN (SELECT DetailID FROM BankDetails WHERE SNo = " & vAdjustedVoucherMasterID & ")"
        ElseIf vAdjustedVoucherType = "JOURNAL" Then
            Sql = "SELECT * FROM BillWiseAdjustments " & _
                " WHERE AdjustementType = '" & vAdjustedVoucherType & "' " & _
                " AND AdjustedVoucherDetailID IN (SELECT DetailID FROM JournalDetails WHERE SNo = " & vAdjustedVoucherMasterID & ")"
        ElseIf vAdjustedVoucherType = "CASH RECEIPT" Then
            Sql = "SELECT * FROM BillWiseAdjustments " & _
                " WHERE AdjustementType = '" & vAdjustedVoucherType & "' " & _
                " AND AdjustedVoucherDetailID IN (SELECT DetailID FROM CashReceiptDetails WHERE SNo = " & vAdjustedVoucherMasterID & ")"
        ElseIf vAdjustedVoucherType = "DEBIT NOTE" Then
            Sql = "SELECT * FROM BillWiseAdjustments " & _
                " WHERE AdjustementType = '" & vAdjustedVoucherType & "' " & _
                " AND AdjustedVoucherDetailID IN (SELECT DetailID FROM DebitNoteDetails WHERE SNo = " & vAdjustedVoucherMasterID & ")"
        ElseIf vAdjustedVoucherType = "CREDIT NOTE" Then
            Sql = "SELECT * FROM BillWiseAdjustments " & _
                " WHERE AdjustementType = '" & vAdjustedVoucherType & "' " & _
                " AND AdjustedVoucherDetailID IN (SELECT DetailID FROM CreditNoteDetails WHERE SNo = " & vAdjustedVoucherMasterID & ")"
        ElseIf vAdjustedVoucherType = "SALE RETURN" Then
            ' For SALE RETURN the subquery selects SNo from SaleBill, so the match is on the
            ' bill's own SNo.
            Sql = "SELECT * FROM BillWiseAdjustments " & _
                " WHERE AdjustementType = '" & vAdjustedVoucherType & "' " & _
                " AND AdjustedVoucherDetailID IN (SELECT SNo FROM SaleBill WHERE SNo = " & vAdjustedVoucherMasterID & ")"
        ElseIf vAdjustedVoucherType = "PURCHASE" Then
            ' For PURCHASE there is no subquery, and the adjusted id is compared directly with the
            ' master id.
            Sql = "SELECT * FROM BillWiseAdjustments " & _
                " WHERE AdjustementType = '" & vAdjustedVoucherType & "' " & _
                " AND AdjustedVoucherDetailID = " & vAdjustedVoucherMasterID
        End If

        ' The caller's command is reused, so the select, updates and deletes all run on whatever
        ' connection and transaction the caller has set on it.
        vCmd.CommandText = Sql
        vCmd.CommandType = CommandType.Text
        ds = cc.Return_DataSet_Conn(vCmd)
        ' For each adjustment, AdjustedAmt is added back to the Outstanding of the voucher it
        ' settled, chosen by OutstandingVoucherType after ToUpper. A 500 adjustment against a sale
        ' bill with Outstanding 200 brings it back to 700.
        For i = 0 To ds.Tables(0).Rows.Count - 1
            ' SALE and SALE RETURN both update SaleBill by SNo and PURCHASE updates PurchaseBill
            ' by SNo. The other types update their detail tables by DetailID.
            If cc.dsvalue(ds, i, "OutstandingVoucherType", 0).ToString.ToUpper = "SALE" Then
                Sql = "UPDATE SaleBill SET " & _
                    "Outstanding = Outstanding + " & cc.dsvalue(ds, i, "AdjustedAmt", 0) & _
                    " WHERE SNo = " & cc.dsvalue(ds, i, "OutstandingVoucherDetailID", 0)
                cc.Execute_Scalar_Conn(vCmd, Sql)
            ElseIf cc.dsvalue(ds, i, "OutstandingVoucherType", 0).ToString.ToUpper = "CASH" Then
                Sql = "UPDATE CashDetails SET " & _
                    "Outstanding = Outstanding + " & cc.dsvalue(ds, i, "AdjustedAmt", 0) & _
                    " WHERE DetailID = " & cc.dsvalue(ds, i, "OutstandingVoucherDetailID", 0)
                cc.Execute_Scalar_Conn(vCmd, Sql)
            ElseIf cc.dsvalue(ds, i, "OutstandingVoucherType", 0).ToString.ToUpper = "CASH RECEIPT" Then
                Sql = "UPDATE CashReceiptDetails SET " & _
                    "Outstanding = Outstanding + " & cc.dsvalue(ds, i, "AdjustedAmt", 0) & _
                    " WHERE DetailID = " & cc.dsvalue(ds, i, "OutstandingVoucherDetailID", 0)
                cc.Execute_Scalar_Conn(vCmd, Sql)
            ElseIf cc.dsvalue(ds, i, "OutstandingVoucherType", 0).ToString.ToUpper = "BANK" Then
                Sql = "UPDATE BankDetails SET " & _
                    "Outstanding = Outstanding + " & cc.dsvalue(ds, i, "AdjustedAmt", 0) & _
                    " WHERE DetailID = " & cc.dsvalue(ds, i, "OutstandingVoucherDetailID", 0)
                cc.Execute_Scalar_Conn(vCmd, Sql)
            ElseIf cc.dsvalue(ds, i, "OutstandingVoucherType", 0).ToString.ToUpper = "JOURNAL" Then
                Sql = "UPDATE JournalDetails SET " & _
                    "Outstanding = Outstanding + " & cc.dsvalue(ds, i, "AdjustedAmt", 0) & _
                    " WHERE DetailID = " & cc.dsvalue(ds, i, "OutstandingVoucherDetailID", 0)
                cc.Execute_Scalar_Conn(vCmd, Sql)
            ElseIf cc.dsvalue(ds, i, "OutstandingVoucherType", 0).ToString.ToUpper = "DEBIT NOTE" Then
                Sql = "UPDATE DebitNoteDetails SET " & _
                    "Outstanding = Outstanding + " & cc.dsvalue(ds, i, "AdjustedAmt", 0) & _
                    " WHERE DetailID = " & cc.dsvalue(ds, i, "OutstandingVoucherDetailID", 0)
                cc.Execute_Scalar_Conn(vCmd, Sql)
            ElseIf cc.dsvalue(ds, i, "OutstandingVoucherType", 0).ToString.ToUpper = "CREDIT NOTE" Then
                Sql = "UPDATE CreditNoteDetails SET " & _
                    "Outstanding = Outstanding + " & cc.dsvalue(ds, i, "AdjustedAmt", 0) & _
                    " WHERE DetailID = " & cc.dsvalue(ds, i, "OutstandingVoucherDetailID", 0)
                cc.Execute_Scalar_Conn(vCmd, Sql)
            ElseIf cc.dsvalue(ds, i, "OutstandingVoucherType", 0).ToString.ToUpper = "SALE RETURN" Then
                Sql = "UPDATE SaleBill SET " & _
                    "Outstanding = Outstanding + " & cc.dsvalue(ds, i, "AdjustedAmt", 0) & _
                    " WHERE SNo = " & cc.dsvalue(ds, i, "OutstandingVoucherDetailID", 0)
                cc.Execute_Scalar_Conn(vCmd, Sql)
            ElseIf cc.dsvalue(ds, i, "OutstandingVoucherType", 0).ToString.ToUpper = "PURCHASE" Then
                Sql = "UPDATE PurchaseBill SET " & _
                    "Outstanding = Outstanding + " & cc.dsvalue(ds, i, "AdjustedAmt", 0) & _
                    " WHERE SNo = " & cc.dsvalue(ds, i, "OutstandingVoucherDetailID", 0)
                cc.Execute_Scalar_Conn(vCmd, Sql)
            End If

            ' The delete runs for every adjustment row, including rows whose
            ' OutstandingVoucherType matched no branch above, where no balance is changed.
            Sql = "DELETE FROM BillWiseAdjustments WHERE SNo = " & cc.dsvalue(ds, i, "SNo", 0)
            cc.Execute_Scalar_Conn(vCmd, Sql)
        Next
    End Sub

    ''' <summary>
    ''' Checks the layout of each row's GSTIN and colours failing rows blue with white text. It
    ''' shows no message and returns nothing. Only the exact text "UnRegistered" is skipped, because
    ''' the comparison is case-sensitive.
    ''' </summary>
    Public Sub ValidateGSTIN(vGrd As DataGridView, vGST_Column As Int16)
        Dim i As Int16, isflag As Boolean, str As String
        For i = 0 To vGrd.Rows.Count - 1
            isflag = True
            ' A null cell compares as empty text, so it is treated as blank and flagged.
            str = vGrd.Item(vGST_Column, i).Value
            If str <> "UnRegistered" Then
                If Trim(str) = "" Then
                    isflag = False
                ElseIf str.Length <> 15 Then
                    isflag = False
                ElseIf IsNumeric(str.Substring(0, 2).ToString) = False Then
                    isflag = False
                ElseIf IsNumeric(str.Substring(2, 5).ToString) = True Then
                    isflag = False
                ElseIf IsNumeric(str.Substring(7, 4).ToString) = False Then
                    isflag = False
                ElseIf IsNumeric(str.Substring(11, 1).ToString) = True Then
                    isflag = False
                ElseIf IsNumeric(str.Substring(12, 1).ToString) = False Then
                    isflag = False
                End If
                If isflag = False Then
                    cc.grdRowColorAndFontColor(vGrd, i, Color.Blue, Color.White)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Prefills the form's country box with CountryNames before the dialog opens. After it closes,
    ''' propState goes to Text and propID to Tag. Dispose discards the default instance, so the next
    ''' access creates a fresh form with no leftover state.
    ''' </summary>
    Public Sub GALlovState(ByVal LovSelection As frmLOV_State.enmLovType, ByVal ReturnObject As TextBox, ByVal CountryNames As String, ByVal keyChar As Char)
        With frmLOV_State
            .propkeyStrock = keyChar
            .LovSelectionType = LovSelection
            .txtCountry.Text = CountryNames
            .ShowDialog()
            ReturnObject.Text = .propState
            ReturnObject.Tag = .propID
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Same show-and-copy sequence, but with no selection type to set. The user name goes to Text
    ''' and the user id to Tag.
    ''' </summary>
    Public Sub GALlovUsers(ByVal ReturnObject As TextBox, ByVal keyChar As Char)
        With frmLOV_Users
            .propKeyStrock = keyChar
            .ShowDialog()
            ReturnObject.Text = .propUserName
            ReturnObject.Tag = .propUserID
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Sets the selection type before the key character. The department name and id are copied into
    ''' Text and Tag once the dialog closes.
    ''' </summary>
    Public Sub GALlovDepartment(ByVal LovSelection As frmLOV_Department.enmLovType, ByVal ReturnObject As TextBox, ByVal keyChar As Char)
        With frmLOV_Department
            .LovSelectionType = LovSelection
            .propKeyStrock = keyChar
            .ShowDialog()
            ReturnObject.Text = .propDeptName
            ReturnObject.Tag = .propDeptID
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' The FormName TextBox receives the chosen menu name in Text and its id in Tag.
    ''' </summary>
    Public Sub GALLovGalMenus(ByVal FormName As TextBox, ByVal keyChar As Char)
        With frmLOV_GalMenus
            .propKeystrock = keyChar
            .ShowDialog()
            FormName.Text = .propMenuName
            FormName.Tag = .propID
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' The agent name and id are copied into Text and Tag after the modal dialog closes.
    ''' </summary>
    Public Sub GALLovAgent(ByVal LovSelection As frmLOV_Agents.enmLovType, ByVal ReturnObject As TextBox, ByVal keyChar As Char)
        With frmLOV_Agents
            .propKeyStrock = keyChar
            .LovSelectionType = LovSelection
            .ShowDialog()
            ReturnObject.Text = .propAgent
            ReturnObject.Tag = .propID
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' propAssesseName goes to Text and propID to Tag, read after ShowDialog returns.
    ''' </summary>
    Public Sub LovAssesse(ByVal LovSelection As frmLOV_Assesse.enmLovType, ByVal ReturnObject As TextBox, ByVal keyChar As Char)
        With frmLOV_Assesse
            .propKeyStrock = keyChar
            .LovSelectionType = LovSelection
            .ShowDialog()
            ReturnObject.Text = .propAssesseName
            ReturnObject.Tag = .propID
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' The group name and id are copied out after the dialog, and the form is then disposed.
    ''' </summary>
    Public Sub GALLovGroup(ByVal LovSelection As frmLOV_Groups.enmLovType, ByVal ReturnObject As TextBox, ByVal keyChar As Char)
        With frmLOV_Groups
            .propKeyStrock = keyChar
            .LovSelectionType = LovSelection
            .ShowDialog()
            ReturnObject.Text = .propGroupName
            ReturnObject.Tag = .propID
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' propAccountantName goes to Text and propID to Tag.
    ''' </summary>
    Public Sub LovAccountant(ByVal LovSelection As frmLOV_Accountant.enmLovType, ByVal ReturnObject As TextBox, ByVal keyChar As Char)
        With frmLOV_Accountant
            .propKeyStrock = keyChar
            .LovSelectionType = LovSelection
            .ShowDialog()
            ReturnObject.Text = .propAccountantName
            ReturnObject.Tag = .propID
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' The bank name and id are written to the TextBox's Text and Tag.
    ''' </summary>
    Public Sub LovBank(ByVal LovSelection As frmLOV_BankMaster.enmLovType, ByVal ReturnObject As TextBox, ByVal keyChar As Char)
        With frmLOV_BankMaster
            .propKeyStrock = keyChar
            .LovSelectionType = LovSelection
            .ShowDialog()
            ReturnObject.Text = .propBankName
            ReturnObject.Tag = .propID
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' The value is read from propAdvocateName on the frmLOV_Advovates form and written to Text,
    ''' with propID written to Tag.
    ''' </summary>
    Public Sub LovAdvovate(ByVal LovSelection As frmLOV_Advovates.enmLovType, ByVal ReturnObject As TextBox, ByVal keyChar As Char)
        With frmLOV_Advovates
            .propKeyStrock = keyChar
            .LovSelectionType = LovSelection
            .ShowDialog()
            ReturnObject.Text = .propAdvocateName
            ReturnObject.Tag = .propID
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' propCAName goes to Text and propID to Tag after the modal dialog.
    ''' </summary>
    Public Sub LovChartedAccountant(ByVal LovSelection As frmLOV_ChartedAccountant.enmLovType, ByVal ReturnObject As TextBox, ByVal keyChar As Char)
        With frmLOV_ChartedAccountant
            .propKeyStrock = keyChar
            .LovSelectionType = LovSelection
            .ShowDialog()
            ReturnObject.Text = .propCAName
            ReturnObject.Tag = .propID
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' The course name and id are copied into Text and Tag, and the disposed default instance is
    ''' recreated on the next call.
    ''' </summary>
    Public Sub GALLovCourse(ByVal LovSelection As frmLOV_Course.enmLovType, ByVal ReturnObject As TextBox, ByVal keyChar As Char)
        With frmLOV_Course
            .propKeyStrock = keyChar
            .LovSelectionType = LovSelection
            .ShowDialog()
            ReturnObject.Text = .propCourse
            ReturnObject.Tag = .propID
            .Dispose()
        End With
    End Sub

End Class
