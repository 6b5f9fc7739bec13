' Reads tax, charge and quantity data from the database and writes it back to bill tables, works
' out account balances from opening entries plus ledger postings, raises a party's credit limit
' while keeping a history of the old limits, and checks date and time cells in a grid. All methods
' share the class-level DataSet field ds, which each query overwrites, so a caller must not rely
' on ds keeping its contents across these calls. SqlInListValues checks every caller-supplied list
' before it is placed inside an SQL IN (...) clause. The tax routine sends its queries through the
' caller's SqlCommand, while the balance and credit-limit routines use the class's own query
' helpers.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Public Class Comman_class

    ''' <summary>
    ''' Returns the list unchanged if it is a comma-separated list of numbers or single-quoted
    ''' strings, and otherwise throws ArgumentException. For example, "'North', 'South'" and "1,
    ''' -2.5" pass, while an unquoted North fails and so does Nothing.
    ''' </summary>
    Private Shared Function SqlInListValues(ByVal vList As String) As String
        Const vItem As String = "(-?\d+(\.\d+)?|'([^']|'')*')"
        ' The pattern is anchored with ^ and $, so the whole string must match. Inside a quoted
        ' item a quote may appear only when doubled, as in 'A''B', so no item can end its quotes
        ' early. Spaces are allowed around each comma.
        If vList Is Nothing OrElse Not Regex.IsMatch(vList, "^\s*" & vItem & "(\s*,\s*" & vItem & ")*\s*$") Then
            Throw New ArgumentException("Invalid list of values.")
        End If
        Return vList
    End Function

    '***************************************INSERT tax in TABLE FOR ALL KINDs of Forms******************
    Public Sub INSERT_TAX_IN_TABLE_FOR_VAT_FORMS(ByVal vInstrumentNo As Long, _
                                                 ByVal vInstrumentType As String, _
                                                 ByVal vTableName As String, _
                                                 ByVal vCmd As SqlCommand)
        ' Adds up a bill's sale-head values by charge name and by tax category, sums its item
        ' quantity from the table that fits vTableName and vInstrumentType, and writes all of
        ' these totals in one UPDATE to the row whose SNo is vInstrumentNo.
        Dim vQry As String
        Dim I As Integer

        Dim vVatAmt As Double
        Dim vCstAmt As Double
        Dim vDscntAmt As Double
        Dim vExciseAmt As Double
        Dim vSrchrgAmt As Double
        Dim vTaxFreeAmt As Double
        Dim vTaxPerc As Double
        Dim vTotalQty As Double
        Dim vTcsAmt As Double

        Dim vBillMakingChargesAmt As Double
        Dim vFreightAmount As Double
        Dim vLoadingWithTax As Double
        Dim vBaleChargesWithTax As Double

        ' FREE in the Finally block is paired with this call, so it runs even when a query throws.
        BUSY()

        Try

            ' Any amount whose head or category has no rows stays 0 and is written as 0. A rerun
            ' therefore overwrites the earlier totals instead of adding to them.
            vVatAmt = 0
            vCstAmt = 0
            vDscntAmt = 0
            vExciseAmt = 0
            vSrchrgAmt = 0
            vTaxFreeAmt = 0
            vTaxPerc = 0
            vTcsAmt = 0

            vBillMakingChargesAmt = 0
            vFreightAmount = 0
            vLoadingWithTax = 0
            vBaleChargesWithTax = 0

            '*********************FOR BALE Making Charges, FREIGHT, LOADING CHARGES FROM SALEHEADs**************************
            vQry = " SELECT SHM.HeadName, SUM(SH.Value) Value " & _
                    "FROM SaleHeads SH, SaleHeadMaster SHM " & _
                    " WHERE SH.HeadID = SHM.SNo " & _
                    " AND SH.Instrumentno = " & vInstrumentNo & _
                    " AND SH.Intrumenttype = '" & Replace(vInstrumentType, "'", "''") & "' " & _
                    " AND SHM.HeadName IN ('Freight', 'Bale making charges', 'Loading charges', 'BALE CHARGES') " & _
                    " GROUP BY SHM.HeadName"

            ' Every query is sent through the caller's vCmd, so it uses that command's connection
            ' and any transaction set on it.
            ds = New DataSet
            vCmd.CommandText = vQry
            vCmd.CommandType = CommandType.Text
            ds = Return_DataSet_Conn(vCmd)


            ' Rows are grouped by HeadName, so each matching head sets its variable once. UCase
            ' makes the match ignore case, so 'Freight' and 'FREIGHT' both fill vFreightAmount.
            If ds.Tables(0).Rows.Count <> 0 Then
                For I = 0 To ds.Tables(0).Rows.Count - 1
                    If UCase(dsvalue(ds, I, "HeadName", 0)) = "FREIGHT" Then vFreightAmount = dsvalue(ds, I, "Value", 0)
                    If UCase(dsvalue(ds, I, "HeadName", 0)) = "BALE MAKING CHARGES" Then vBillMakingChargesAmt = dsvalue(ds, I, "Value", 0)
                    If UCase(dsvalue(ds, I, "HeadName", 0)) = "LOADING CHARGES" Then vLoadingWithTax = dsvalue(ds, I, "Value", 0)
                    If UCase(dsvalue(ds, I, "HeadName", 0)) = "BALE CHARGES" Then vBaleChargesWithTax = dsvalue(ds, I, "Value", 0)
                Next I
            End If

            '*********************FOR VAT ARR, EXCICE ARR, CST ARR, SURCHARGE ARR FROM SALEHEADs**************************
            vQry = " SELECT TC.CatName TaxCategory, SHM.DefaultValue, SUM(SH.Value) Value " & _
                    "FROM SaleHeads SH, SaleHeadMaster SHM, TaxCategories TC " & _
                    " WHERE SH.HeadID = SHM.SNo " & _
            " AND SHM.TaxcatID = TC.SNo " & _
                    " AND SH.Instrumentno = " & vInstrumentNo & _
                    " AND SH.Intrumenttype = '" & Replace(vInstrumentType, "'", "''") & "' " & _
                    "GROUP By TC.CatName, SHM.Category, SHM.DefaultValue"
            ' The grouping includes Category and DefaultValue, so one tax category can come back
            ' as several rows. The loop below adds all of them into one total.
            ds = New DataSet
            vCmd.CommandText = vQry
            vCmd.CommandType = CommandType.Text
            ds = Return_DataSet_Conn(vCmd)

            ' VAT INPUT and VAT OUTPUT add into the same VAT total, and the two surcharge
            ' categories add into one surcharge total. Categories that are not listed are ignored.
            For I = 0 To ds.Tables(0).Rows.Count - 1
                If dsvalue(ds, I, "TaxCategory", 0) = "VAT INPUT" Then
                    vVatAmt = Val(vVatAmt) + dsvalue(ds, I, "Value", 0)
                    ' vTaxPerc is overwritten by each VAT or CST row, so it ends up with the
                    ' DefaultValue of the last such row in result order.
                    vTaxPerc = dsvalue(ds, I, "DefaultValue", 0)
                ElseIf dsvalue(ds, I, "TaxCategory", 0) = "VAT OUTPUT" Then
                    vVatAmt = Val(vVatAmt) + dsvalue(ds, I, "Value", 0)
                    vTaxPerc = dsvalue(ds, I, "DefaultValue", 0)
                ElseIf dsvalue(ds, I, "TaxCategory", 0) = "EXCISE" Then
                    vExciseAmt = Val(vExciseAmt) + dsvalue(ds, I, "Value", 0)
                ElseIf dsvalue(ds, I, "TaxCategory", 0) = "CST" Then
                    vCstAmt = Val(vCstAmt) + dsvalue(ds, I, "Value", 0)
                    vTaxPerc = dsvalue(ds, I, "DefaultValue", 0)
                ElseIf dsvalue(ds, I, "TaxCategory", 0) = "J/W TAXFREE" Then
                    vTaxFreeAmt = Val(vTaxFreeAmt) + dsvalue(ds, I, "Value", 0)
                ElseIf dsvalue(ds, I, "TaxCategory", 0) = "INPUT SURCHARGES" Then
                    vSrchrgAmt = Val(vSrchrgAmt) + dsvalue(ds, I, "Value", 0)
                ElseIf dsvalue(ds, I, "TaxCategory", 0) = "OUTPUT SURCHARGES" Then
                    vSrchrgAmt = Val(vSrchrgAmt) + dsvalue(ds, I, "Value", 0)
                ElseIf dsvalue(ds, I, "TaxCategory", 0) = "DISCOUNT" Then
                    vDscntAmt = Val(vDscntAmt) + dsvalue(ds, I, "Value", 0)
                ElseIf dsvalue(ds, I, "TaxCategory", 0) = "TCS" Then
                    vTcsAmt = Val(vTcsAmt) + dsvalue(ds, I, "Value", 0)
                End If
            Next I

            'Code for to update Total QTY in Table...
            vTotalQty = 0

            ' The quantity source depends on the target table. If the table name matches none of
            ' the branches, TotalQty stays 0 but is still written by the UPDATE.
            If UCase(vTableName) = "PURCHASEBILL" Then
                vQry = "SELECT ISNULL(SUM(D.FinalQty), 0) TotalQty " & _
                "FROM  GoodsRecDetails D, GoodsRecMaster M " & _
                "WHERE M.SNo = D.SNo " & _
                "AND M.BillSNo = " & vInstrumentNo

                ds = New DataSet
                vCmd.CommandText = vQry
                vCmd.CommandType = CommandType.Text
                ds = Return_DataSet_Conn(vCmd)

                If ds.Tables(0).Rows.Count <> 0 Then vTotalQty = dsvalue(ds, 0, "TotalQty", 0)

            ElseIf UCase(vTableName) = "DIRECTPURCHASEBILLITEMS" Then
                vQry = "SELECT ISNULL(SUM(D.QTY), 0) TotalQty " & _
                "FROM  DirectPurchaseBillItems D " & _
                "WHERE D.BillID = " & vInstrumentNo

                ds = New DataSet
                vCmd.CommandText = vQry
                vCmd.CommandType = CommandType.Text
                ds = Return_DataSet_Conn(vCmd)

                If ds.Tables(0).Rows.Count <> 0 Then vTotalQty = dsvalue(ds, 0, "TotalQty", 0)
            ElseIf UCase(vTableName) = "SALEBILL" Then
                '*****If sale bill Return from Customer********
                If vInstrumentType = "Sale Return" Then
                    ' For SaleBill the instrument type picks the item table. The match is exact
                    ' and case-sensitive, and any other type falls through to the goods-dispatch
                    ' details.
                    vQry = "SELECT ISNULL(SUM(SRI.QTY), 0) TotalQty " & _
                   "FROM  SaleReturnItems SRI " & _
                   "WHERE SRI.InvoiceSNo = " & vInstrumentNo

                    ds = New DataSet
                    vCmd.CommandText = vQry
                    vCmd.CommandType = CommandType.Text
                    ds = Return_DataSet_Conn(vCmd)

                    If ds.Tables(0).Rows.Count <> 0 Then vTotalQty = dsvalue(ds, 0, "TotalQty", 0)

                ElseIf vInstrumentType = "Purchase Return" Then
                    vQry = "SELECT ISNULL(SUM(PRI.QTY), 0) TotalQty " & _
                    "FROM  PurchaseReturnItems PRI " & _
                    "WHERE PRI.InvoiceSNo = " & vInstrumentNo

                    ds = New DataSet
                    vCmd.CommandText = vQry
                    vCmd.CommandType = CommandType.Text
                    ds = Return_DataSet_Conn(vCmd)

                    If ds.Tables(0).Rows.Count <> 0 Then vTotalQty = dsvalue(ds, 0, "TotalQty", 0)
                ElseIf vInstrumentType = "Sale Bill Fabric" Then
                    vQry = "SELECT ISNULL(SUM(QTY), 0) TotalQty " & _
                                "FROM  FB_SaleBillDetails " & _
                                "WHERE SNo = " & vInstrumentNo

                    ds = New DataSet
                    vCmd.CommandText = vQry
                    vCmd.CommandType = CommandType.Text
                    ds = Return_DataSet_Conn(vCmd)

                    If ds.Tables(0).Rows.Count <> 0 Then vTotalQty = dsvalue(ds, 0, "TotalQty", 0)
                Else
                    ' Dispatch quantities are joined through GoodsDesMaster, so only dispatches
                    ' whose InvoiceSNo is this bill are counted.
                    vQry = "SELECT ISNULL(SUM(D.QTY), 0) TotalQty " & _
                    "FROM  GoodsDesDetails D, GoodsDesMaster M " & _
                    "WHERE M.SNo = D.SNo " & _
                    "AND M.InvoiceSNo = " & vInstrumentNo

                    ds = New DataSet
                    vCmd.CommandText = vQry
                    vCmd.CommandType = CommandType.Text
                    ds = Return_DataSet_Conn(vCmd)

                    If ds.Tables(0).Rows.Count <> 0 Then vTotalQty = dsvalue(ds, 0, "TotalQty", 0)
                End If
            ElseIf UCase(vTableName) = "PURCHASERETURNMASTER" Then
                vQry = "SELECT ISNULL(SUM(QTY), 0) TotalQty " & _
                      "FROM  PurchaseReturnDetails " & _
                      "WHERE SNo = " & vInstrumentNo

                ds = New DataSet
                vCmd.CommandText = vQry
                vCmd.CommandType = CommandType.Text
                ds = Return_DataSet_Conn(vCmd)

                If ds.Tables(0).Rows.Count <> 0 Then vTotalQty = dsvalue(ds, 0, "TotalQty", 0)
            End If

            ' Quantities for direct purchases come from their item table, but the totals are
            ' written to PurchaseBill under the same SNo.
            If UCase(vTableName) = "DIRECTPURCHASEBILLITEMS" Then vTableName = "PurchaseBill"

            '***************************for Updaing Sum values in Taxable table from SaleHeads table******
            vQry = " UPDATE " & vTableName & _
                       " SET VAT = " & vVatAmt & _
                       ",  CST = " & vCstAmt & _
                       ",  EXCISE = " & vExciseAmt & _
                       ",  SURCHARGE = " & vSrchrgAmt & _
                       ",  DISCOUNT = " & vDscntAmt & _
                       ",  TAXFREE = " & vTaxFreeAmt & _
                       ", TAXPERC = " & vTaxPerc & _
                       ",  TotalQty = " & vTotalQty & _
                       ",  TCS = " & vTcsAmt & _
                       ",  BaleMakingCharges = " & vBillMakingChargesAmt & _
                       ",  FreightCharges = " & vFreightAmount & _
                       ",  LoadingCharges = " & vLoadingWithTax & _
                       ",  BaleChargesWithTax = " & vBaleChargesWithTax & _
                       " WHERE SNo = " & vInstrumentNo

            ' The table name is placed straight into the SQL, so vTableName must name a table that
            ' has all of these columns.
            ExecuteNonQuery_Conn(vCmd, vQry)

        Catch ex As Exception
            ' The error is shown to the user and then rethrown, so the caller still sees the
            ' failure and can act on it.
            MsgBox(ex.Message)
            Throw
        Finally
            FREE()
        End Try
    End Sub


    '*****************************get closing balance as on date***************
    Function getClosingBalanceForDateAsON(ByRef vBalanceType As String, _
                                          ByVal vAccID As Integer, _
                                          ByVal vDateAsON As Date, _
                                          ByVal vYearID As Integer, _
                                          Optional ByVal vPlantID As Integer = 0, _
                                          Optional ByVal vPlantGroup As String = "") As Double
        ' Works out the signed balance up to and including vDateAsON for one account in the given
        ' year. It starts from the opening balance and adds ledger debits minus credits. The
        ' result is positive for debit, negative for credit, and 0 if an error is shown.
        Dim vClosingBalance As Double = 0

        Dim vStrQry As String

        Try
            'Code for Opening Balance for the selected Year.....
            vStrQry = "SELECT SUM(O.Debit) Debit, SUM(O.Credit) Credit " & _
                " FROM OpeningBalance O, PlantMaster P " & _
                " WHERE O.AccID = " & vAccID & _
                " AND O.YearID = " & vYearID & _
                " AND O.CompID = " & CURRENT_COMP_ID & _
                " AND O.PlantID = P.SNo"

            ' Plant filters are optional. A vPlantID of 0 or less, or an empty vPlantGroup, leaves
            ' that filter off. The same filters are applied to the ledger query below so both
            ' parts cover the same plants.
            If vPlantID > 0 Then
                vStrQry = vStrQry & " AND O.PlantID =  " & vPlantID
            End If

            If vPlantGroup <> "" Then
                vStrQry = vStrQry & " AND P.PlantGroup in (" & SqlInListValues(vPlantGroup) & ") "
            End If

            ds = New DataSet
            ds = Return_DataSet(vStrQry)

            ' When the opening debit and credit totals are equal, nothing is added to the balance.
            If ds.Tables(0).Rows.Count <> 0 Then
                If Val(dsvalue(ds, 0, "Debit", 0)) > Val(dsvalue(ds, 0, "Credit", 0)) Then
                    vClosingBalance = vClosingBalance + dsvalue(ds, 0, "Debit", 0)
                ElseIf Val(dsvalue(ds, 0, "Debit", 0)) < Val(dsvalue(ds, 0, "Credit", 0)) Then
                    vClosingBalance = vClosingBalance - dsvalue(ds, 0, "Credit", 0)
                End If
            End If

            '2: Debit Balance & Credit Balance Upto Selected Date...
            vStrQry = "SELECT Isnull(SUM(L.Debit)-SUM(L.Credit),0) As OBalance " & _
                " FROM Ledger L, PlantMaster P " & _
                " WHERE L.AccID = " & vAccID & _
                "  AND L.VoucherDate <= '" & Format(vDateAsON, "MM/dd/yyyy") & "' " & _
                " AND L.CompID = " & CURRENT_COMP_ID & _
                " AND L.YearID = " & vYearID & _
                " AND L.PlantID = P.SNo"

            ' The ledger filter uses <= on VoucherDate, so postings on vDateAsON itself are
            ' included. The date is written month-first to match the literal format used in the
            ' query.
            If vPlantID > 0 Then
                vStrQry = vStrQry & " AND L.PlantID =  " & vPlantID
            End If

            If vPlantGroup <> "" Then
                vStrQry = vStrQry & " AND P.PlantGroup in (" & SqlInListValues(vPlantGroup) & ") "
            End If

            ds = New DataSet
            ds = Return_DataSet(vStrQry)

            ' ISNULL in the query gives 0 when there are no postings. For example, an opening
            ' debit of 500 plus an OBalance of -800 gives a closing balance of -300, which is
            ' marked C.
            If ds.Tables(0).Rows.Count <> 0 Then
                vClosingBalance = vClosingBalance + dsvalue(ds, 0, "OBalance", 0)
            End If

            'Code for getting the Closing Balance of the party for Debit and Credit Balance for Selected Year and Checking if blance is in Dr or Cr.....
            If vClosingBalance >= 0 Then
                ' A zero balance is marked D.
                vBalanceType = "D"
            ElseIf vClosingBalance < 0 Then
                vBalanceType = "C"
            End If

            ' If an exception is caught, this assignment is skipped, so the function returns 0 and
            ' vBalanceType keeps whatever value the caller passed in.
            getClosingBalanceForDateAsON = vClosingBalance
        Catch ex As Exception
            ' The error is only shown, not rethrown, so the caller cannot tell a failure from a
            ' zero balance.
            MsgBox(ex.Message)
        End Try
    End Function

    '*********************************GET OPENING BALANCE**************************
    Function getOpeningBalanceForDateAsONMultipleAccounts(ByRef vBalanceType As String, ByVal vAccID As String, _
                                    ByVal vDateAsON As Date, Optional ByVal vPlantGroup As String = "") As Double
        ' Works out the combined balance before vDateAsON for one or more accounts in the current
        ' financial year and company, and returns its size without sign. The direction is passed
        ' back through vBalanceType. There is no Try block, so errors go to the caller.
        Dim vOpeningBalanceWithFinYear As Double = 0
        Dim VSno As Integer
        Dim VStrQry As String

        'Code for Opening Balance for the selected Year.....
        VStrQry = "SELECT O.* FROM OpeningBalance O, PlantMaster PM " & _
        " WHERE O.AccID IN ( " & SqlInListValues(vAccID) & ") " & _
        " AND O.YearID = " & CURRENT_FINYEAR_ID & _
        " AND O.CompID = " & CURRENT_COMP_ID & _
        " AND O.PlantID = PM.SNo "

        If vPlantGroup <> "" Then
            VStrQry = VStrQry & " AND PM.PlantGroup in (" & SqlInListValues(vPlantGroup) & ")"
        End If

        ds = New DataSet
        ds = Return_DataSet(VStrQry)

        ' Each opening row adds Debit minus Credit. For example, rows (300, 0) and (0, 100) give
        ' 200.
        If ds.Tables(0).Rows.Count <> 0 Then
            For VSno = 0 To ds.Tables(0).Rows.Count - 1
                vOpeningBalanceWithFinYear = vOpeningBalanceWithFinYear + dsvalue(ds, VSno, "Debit", 0) - dsvalue(ds, VSno, "Credit", 0)
            Next VSno
        End If

        ''''Closing BALANCE........
        VStrQry = "SELECT SUM(L.Debit)-SUM(L.Credit) As OBalance " & _
            " FROM Ledger L, PlantMaster PM " & _
            " WHERE L.AccID IN (" & SqlInListValues(vAccID) & ") " & _
            " AND L.VoucherDate < '" & Format(vDateAsON, "MM/dd/yyyy") & "' " & _
            " AND L.YearID = " & CURRENT_FINYEAR_ID & _
            " AND L.CompID = " & CURRENT_COMP_ID & _
            " AND L.PlantID = PM.SNo "

        ' Ledger postings use a strict < on VoucherDate, so the opening balance as on a date does
        ' not include that date's own postings.
        If vPlantGroup <> "" Then
            VStrQry = VStrQry & " AND PM.PlantGroup in (" & SqlInListValues(vPlantGroup) & ") "
        End If

        ds = New DataSet
        ds = Return_DataSet(VStrQry)

        If ds.Tables(0).Rows.Count <> 0 Then
            For VSno = 0 To ds.Tables(0).Rows.Count - 1
                ' The aggregate query returns a single row, and Val is applied to its value before
                ' it is added.
                vOpeningBalanceWithFinYear = vOpeningBalanceWithFinYear + Val(dsvalue(ds, VSno, "OBalance", 0))
            Next VSno
        End If

        ' The sign decides D or C before Math.Abs removes it. For example, -300 is returned as 300
        ' with C.
        If vOpeningBalanceWithFinYear >= 0 Then
            vBalanceType = "D"
        ElseIf vOpeningBalanceWithFinYear < 0 Then
            vBalanceType = "C"
        End If

        ds = Nothing
        ' Callers must combine the returned amount with vBalanceType to get the direction of the
        ' balance.
        getOpeningBalanceForDateAsONMultipleAccounts = Math.Abs(vOpeningBalanceWithFinYear)
    End Function

    '************************************Save in Credit Limit History Table********
    Sub SaveAutoIncreaseCreditLimitHistory(ByVal vAccID As Integer, ByVal vCurrentInvoiceAmt As Double, ByVal vAmountWithCurrentInvoice As Double)
        ' Copies the party's current limits into CreditLimitHistory, sets ContactCreditLimit to
        ' vAmountWithCurrentInvoice, and then flags the newest history row for the account as the
        ' latest. Errors are shown and not rethrown.
        Dim vQry As String

        Try
            '*****************************Save Credit History for the Previous Credit Limit####################
            vQry = "SELECT ContactCreditLimit, BasicCreditLimit " & _
                    "FROM Party WHERE AccID = " & vAccID

            ds = New DataSet
            ds = Return_DataSet(vQry)

            ' The history row is written before the Party update, so it keeps the old limits. If
            ' the party has no row, no history row is written, but the update below still runs.
            If ds.Tables(0).Rows.Count <> 0 Then
                vQry = "INSERT INTO CreditLimitHistory " & _
                        "(AccID, PreviousBasicLimit, PreviousCreditLimit, ChangedByUserID, ChangedOn, Reason) " & _
                        "VALUES (" & vAccID & ", " & dsvalue(ds, 0, "BasicCreditLimit", 0) & ", " & _
                        dsvalue(ds, 0, "ContactCreditLimit", 0) & ", " & _
                        ADMIN_USER_ID & ", '" & Format(get_ServerDate(), "MM/dd/yyyy") & "', " & _
                        "'[System entry] By User : " & Replace(CURRENT_USER_NAME, "'", "''") & ",Bill Amount : " & Format(vCurrentInvoiceAmt, "#.00") & "/-')"

                ExecuteNonQuery(vQry)
            End If


            ' Format "#.00" writes two decimals. For example, 1234.5 becomes 1234.50.
            vQry = " UPDATE Party SET ContactCreditLimit = " & Format(vAmountWithCurrentInvoice, "#.00") & _
                    ", LimitChangeReason = '[System entry] By User : " & Replace(CURRENT_USER_NAME, "'", "''") & ", Bill Amount : " & _
                    Format(vCurrentInvoiceAmt, "#.00") & "/-'  WHERE AccID = " & vAccID

            ExecuteNonQuery(vQry)

            '*****************************Mark the latest Credit Limit History entry####################
            vQry = "SELECT MAX(SNo) SN FROM CreditLimitHistory WHERE AccID = " & vAccID
            ' The history row with the highest SNo for this account is taken as the newest one.
            ds = New DataSet
            ds = Return_DataSet(vQry)

            If ds.Tables(0).Rows.Count <> 0 Then
                ' All existing flags are cleared first and then one row is set. Doing it in this
                ' order leaves at most one row per account with LatestEntry = 1.
                vQry = "UPDATE CreditLimitHistory SET LatestEntry = 0 " & _
                            "WHERE AccID = " & vAccID & " AND LatestEntry = 1"
                ExecuteNonQuery(vQry)

                vQry = "UPDATE CreditLimitHistory SET LatestEntry = 1 " & _
                        "WHERE SNo = " & dsvalue(ds, 0, "SN", 0)
                ExecuteNonQuery(vQry)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '**************************CheckValidation for Indian Dates**********************
    Sub CheckValidMaskedDateGridCol(ByVal vGrid As DataGridView, ByVal vCol As String)
        ' Checks the current row's cell in column vCol against Reg_Exp_Date. If it fails, the user
        ' is told, the cell is cleared and it is selected. CurrentRow must not be Nothing.
        If Not Reg_Exp_Date.IsMatch(vGrid(vCol, vGrid.CurrentRow.Index).Value.ToString()) Then
            MsgBox("Please Fill Valid Date", MsgBoxStyle.Information)
            vGrid(vCol, vGrid.CurrentRow.Index).Value = ""
            vGrid(vCol, vGrid.CurrentRow.Index).Selected = True
            Exit Sub
        End If
    End Sub

    '**************************CheckValidation for Time**********************
    Sub CheckValidMaskedTimeGridCol(ByVal vGrid As DataGridView, ByVal vCol As String)
        ' Works the same way as the date check but uses Reg_Exp_Time. A failing cell is cleared to
        ' an empty string and selected.
        If Not Reg_Exp_Time.IsMatch(vGrid(vCol, vGrid.CurrentRow.Index).Value.ToString()) Then
            MsgBox("Please Fill Valid Time", MsgBoxStyle.Information)
            vGrid(vCol, vGrid.CurrentRow.Index).Value = ""
            vGrid(vCol, vGrid.CurrentRow.Index).Selected = True
            Exit Sub
        End If
    End Sub
End Class
