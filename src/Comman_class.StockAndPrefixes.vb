' Builds SQL text for two dye-stock reports, copies grid contents into ADO.NET tables, and looks
' up or checks GST, HSN and document-prefix settings in the database. The two report builders
' assemble five SELECTs, one per source table, and join them with UNION ALL into one string that
' the caller runs; nothing is executed there. Both builders share a date rule keyed on the year of
' mFromDate. The register also shares one item filter, which ItemIdList normalises first. The grid
' copiers and the HSN and prefix checks report problems through message boxes rather than
' exceptions and hand back a default result.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Partial Public Class Comman_class

    ''' <summary>
    ''' Normalises a comma-separated id list before it is pasted into the IN (...) clauses. Each
    ''' piece is trimmed, must parse as a Long, and is written back in canonical form, so " 12, 007
    ''' ,5" becomes "12,7,5". Any piece that fails throws ArgumentException, and no partial list is
    ''' returned. This includes an empty piece, as in "3,,4" or a list with a trailing comma.
    ''' </summary>
    Private Function ItemIdList(ByVal ItemIds As String) As String
        Dim Parts() As String = ItemIds.Split(","c)
        Dim Ids(Parts.Length - 1) As String
        For i As Integer = 0 To Parts.Length - 1
            Dim Id As Long
            If Not Long.TryParse(Parts(i).Trim(), Id) Then
                Throw New ArgumentException("Invalid item id list.", "ItemIds")
            End If
            Ids(i) = Id.ToString()
        Next
        Return String.Join(",", Ids)
    End Function

    ''' <summary>
    ''' Returns, without running it, a UNION ALL query of per-item quantity movements with six
    ''' columns: ItemID, PQty, IssueQty, NRGPQty, AdjExcess and AdjShort. Each of the five sources
    ''' fills only its own quantity column and zeros the rest, so summing by ItemID gives one total
    ''' per column. GroupType "C" keeps group 225 and "D" keeps 224; any other value, including
    ''' empty, keeps both.
    ''' </summary>
    Public Function FuncDyeStockRegister(ByVal mFromDate As Date, ByVal mToDate As Date, ByVal ItemIds As String, ByVal GroupType As String) As String
        ' A Nothing ItemIds compares equal to "" in VB, as an empty one does. Either way it skips
        ' the normalising and every item filter below, leaving all items in the chosen groups.
        If ItemIds <> "" Then
            ItemIds = ItemIdList(ItemIds)
        End If
        ' One string per source. The first SELECT's aliases name the columns of the whole union,
        ' so the later SELECTs only have to match its column count and order.
        Dim MslQry1 As String
        Dim MslQry2 As String
        Dim MslQry3 As String
        Dim MslQry4 As String
        Dim MslQry5 As String
        Dim MStrQuery As String

        ''Goods Receipt

        MslQry1 = " Select D.ItemID , D.AcceptedQty as PQty , 0 as IssueQty , 0 as NRGPQty , 0 as AdjExcess, 0 as AdjShort " & _
                            " from GoodsRecDetails D Left Outer join GoodsRecMaster M on D.SNo = M.SNo Left outer join ItemMaster I on D.ItemID = I.ItemID " & _
                            " Where D.PlantID = 13 "
        If GroupType = "C" Then
            MslQry1 = MslQry1 & " and I.GroupID = 225"
        ElseIf GroupType = "D" Then
            MslQry1 = MslQry1 & " and I.GroupID = 224"
        Else
            MslQry1 = MslQry1 & " and I.GroupID in (224,225) "
        End If

        ' This date rule is repeated in every SELECT of both builders. A from-date in year 1900
        ' selects everything strictly before mToDate, a later year selects mFromDate through
        ' mToDate inclusive, and a year before 1900 adds no date condition at all. Converting with
        ' style 101 and casting back drops the time of day, so a receipt stamped 15:30 on the end
        ' date still falls inside BETWEEN.
        If mFromDate.Year = 1900 Then
            MslQry1 = MslQry1 & " and CAST(convert(varchar(100),M.OrderDate ,101) AS DATETIME) < '" & mToDate.ToString("MM/dd/yyyy") & "'"
        ElseIf mFromDate.Year > 1900 Then
            MslQry1 = MslQry1 & " and CAST(convert(varchar(100),M.OrderDate ,101) AS DATETIME) between '" & mFromDate.ToString("MM/dd/yyyy") & "' and '" & mToDate.ToString("MM/dd/yyyy") & "'"
        End If

        ' By this point ItemIds holds only integers separated by commas, produced by ItemIdList,
        ' so it is appended as it stands.
        If ItemIds <> "" Then
            MslQry1 = MslQry1 & " and D.Itemid in (" & ItemIds & ")"
        End If
        ''Dye Stock Issue
        MslQry2 = " Select D.ItemID , 0, D.Quantity , 0,0,0  from DyeStockIssueDetails D" & _
                            " Left outer join DyeStockIssueMaster M on D.Sno = M.Sno " & _
                            " Left outer join ItemMaster I on D.ItemID = I.ItemID " & _
                            " Where 1=1 "

        ' Unlike the receipt and NRGP parts, issues carry no PlantID condition. The 1=1
        ' placeholder only lets every later clause start with "and".
        If mFromDate.Year = 1900 Then
            MslQry2 = MslQry2 & " and CAST(convert(varchar(100),M.TrDate ,101) AS DATETIME) < '" & mToDate.ToString("MM/dd/yyyy") & "'"
        ElseIf mFromDate.Year > 1900 Then
            MslQry2 = MslQry2 & " and CAST(convert(varchar(100),M.TrDate ,101) AS DATETIME) between '" & mFromDate.ToString("MM/dd/yyyy") & "' and '" & mToDate.ToString("MM/dd/yyyy") & "'"
        End If

        If GroupType = "C" Then
            MslQry2 = MslQry2 & " and I.GroupID = 225"
        ElseIf GroupType = "D" Then
            MslQry2 = MslQry2 & " and I.GroupID = 224"
        Else
            MslQry2 = MslQry2 & " and I.GroupID in (224,225) "
        End If

        If ItemIds <> "" Then
            MslQry2 = MslQry2 & " and D.Itemid in (" & ItemIds & ")"
        End If
        ''NRGP

        MslQry3 = " Select D.ItemID , 0, 0 , D.Qty,0,0  from NRGPDetails D" & _
                            " Left outer join NRGPMaster M on D.SNo = M.SNo " & _
                            " Left outer join ItemMaster I on D.ItemID = I.ItemID " & _
                            " Where D.PlantID = 13 "

        If mFromDate.Year = 1900 Then
            MslQry3 = MslQry3 & " and CAST(convert(varchar(100),M.NRGPDate ,101) AS DATETIME) < '" & mToDate.ToString("MM/dd/yyyy") & "'"
        ElseIf mFromDate.Year > 1900 Then
            MslQry3 = MslQry3 & " and CAST(convert(varchar(100),M.NRGPDate ,101) AS DATETIME) between '" & mFromDate.ToString("MM/dd/yyyy") & "' and '" & mToDate.ToString("MM/dd/yyyy") & "'"
        End If

        If GroupType = "C" Then
            MslQry3 = MslQry3 & " and I.GroupID = 225"
        ElseIf GroupType = "D" Then
            MslQry3 = MslQry3 & " and I.GroupID = 224"
        Else
            MslQry3 = MslQry3 & " and I.GroupID in (224,225) "
        End If

        If ItemIds <> "" Then
            MslQry3 = MslQry3 & " and D.Itemid in (" & ItemIds & ")"
        End If

        ''Adjustment for Excess Qty 
        MslQry4 = " Select D.ItemID , 0,0 , 0 , D.Adjustment ,0 " & _
                    " from DyeHouseAdjustmentStock D " & _
                    " Left outer join ItemMaster I on D.ItemID = I.ItemID " & _
                    " Where AdjustmentType = 'Excess'"

        ' Both adjustment SELECTs read the same table and differ only by AdjustmentType, so a row
        ' with any other type appears in neither. Their dates come from the detail row itself,
        ' since no master table is joined.
        If mFromDate.Year = 1900 Then
            MslQry4 = MslQry4 & " and CAST(convert(varchar(100),D.AdjustmentDate ,101) AS DATETIME) < '" & mToDate.ToString("MM/dd/yyyy") & "'"
        ElseIf mFromDate.Year > 1900 Then
            MslQry4 = MslQry4 & " and CAST(convert(varchar(100),D.AdjustmentDate ,101) AS DATETIME) between '" & mFromDate.ToString("MM/dd/yyyy") & "' and '" & mToDate.ToString("MM/dd/yyyy") & "'"
        End If

        If GroupType = "C" Then
            MslQry4 = MslQry4 & " and I.GroupID = 225"
        ElseIf GroupType = "D" Then
            MslQry4 = MslQry4 & " and I.GroupID = 224"
        Else
            MslQry4 = MslQry4 & " and I.GroupID in (224,225) "
        End If

        If ItemIds <> "" Then
            MslQry4 = MslQry4 & " and D.Itemid in (" & ItemIds & ")"
        End If

        ''Adjustment for Shortage Qty 

        MslQry5 = " Select D.ItemID , 0,0 , 0 , 0, D.Adjustment" & _
                       " from DyeHouseAdjustmentStock D " & _
                        " Left outer join ItemMaster I on D.ItemID = I.ItemID " & _
                        " Where AdjustmentType = 'Shortage' "

        If mFromDate.Year = 1900 Then
            MslQry5 = MslQry5 & " and CAST(convert(varchar(100),D.AdjustmentDate ,101) AS DATETIME) < '" & mToDate.ToString("MM/dd/yyyy") & "'"
        ElseIf mFromDate.Year > 1900 Then
            MslQry5 = MslQry5 & " and CAST(convert(varchar(100),D.AdjustmentDate ,101) AS DATETIME) between '" & mFromDate.ToString("MM/dd/yyyy") & "' and '" & mToDate.ToString("MM/dd/yyyy") & "'"
        End If

        If GroupType = "C" Then
            MslQry5 = MslQry5 & " and I.GroupID = 225"
        ElseIf GroupType = "D" Then
            MslQry5 = MslQry5 & " and I.GroupID = 224"
        Else
            MslQry5 = MslQry5 & " and I.GroupID in (224,225) "
        End If

        If ItemIds <> "" Then
            MslQry5 = MslQry5 & " and D.Itemid in (" & ItemIds & ")"
        End If

        ' UNION ALL keeps identical rows, so two equal movements from the same source both appear
        ' and both count in any sum over the result.
        MStrQuery = MslQry1 & " Union All " & MslQry2 & " Union All " & MslQry3 & " Union All " & MslQry4 & " Union All " & MslQry5
        Return (MStrQuery)

    End Function

    ''' <summary>
    ''' Builds the per-transaction ledger query for one item with seven columns: ItemID, BookType,
    ''' Seq, TrNo, TrDate, RecQty and IssueQty. Each source gets a fixed BookType tag and a Seq rank
    ''' from 1 to 5, so its rows can be told apart and ordered. It uses the same year-1900 date rule
    ''' as the register but has no group filter and no ORDER BY. ItemId is an Integer and goes into
    ''' the text directly.
    ''' </summary>
    Public Function FuncDyeStockLedger(ByVal mFromDate As Date, ByVal mToDate As Date, ByVal ItemId As Integer) As String
        Dim MslQry1 As String
        Dim MslQry2 As String
        Dim MslQry3 As String
        Dim MslQry4 As String
        Dim MslQry5 As String
        Dim MStrQuery As String

        ''Goods Receipt

        MslQry1 = " Select D.ItemID , 'MRN' as BookType, 1 as Seq" & _
                            " , M.OrderNo as TrNo , M.OrderDate as TrDate , D.AcceptedQty as RecQty , 0 as IssueQty" & _
                            " from GoodsRecDetails D Left Outer join GoodsRecMaster M on D.SNo = M.SNo Left outer join ItemMaster I on D.ItemID = I.ItemID " & _
                            " Where D.PlantID = 13 and D.ItemID = " & ItemId

        If mFromDate.Year = 1900 Then
            MslQry1 = MslQry1 & " and CAST(convert(varchar(100),M.OrderDate ,101) AS DATETIME) < '" & mToDate.ToString("MM/dd/yyyy") & "'"
        ElseIf mFromDate.Year > 1900 Then
            MslQry1 = MslQry1 & " and CAST(convert(varchar(100),M.OrderDate ,101) AS DATETIME) between '" & mFromDate.ToString("MM/dd/yyyy") & "' and '" & mToDate.ToString("MM/dd/yyyy") & "'"
        End If

        ''Dye Stock Issue
        MslQry2 = " Select D.ItemID, 'DI' as BookType,2" & _
        ", M.TrsNo , M.TrDate , 0, D.Quantity from DyeStockIssueDetails D Left outer join DyeStockIssueMaster M on D.Sno = M.Sno  Left outer join ItemMaster I on D.ItemID = I.ItemID " & _
                            " Where D.ItemID = " & ItemId

        If mFromDate.Year = 1900 Then
            MslQry2 = MslQry2 & " and CAST(convert(varchar(100),M.TrDate ,101) AS DATETIME) < '" & mToDate.ToString("MM/dd/yyyy") & "'"
        ElseIf mFromDate.Year > 1900 Then
            MslQry2 = MslQry2 & " and CAST(convert(varchar(100),M.TrDate ,101) AS DATETIME) between '" & mFromDate.ToString("MM/dd/yyyy") & "' and '" & mToDate.ToString("MM/dd/yyyy") & "'"
        End If

        ''NRGP

        MslQry3 = " Select D.ItemID, 'NRGP',3" & _
        " , M.NRGPNo , M.NRGPDate, 0 ,D.Qty  from NRGPDetails D" & _
                            " Left outer join NRGPMaster M on D.SNo = M.SNo " & _
                            " Left outer join ItemMaster I on D.ItemID = I.ItemID " & _
                            " Where D.PlantID = 13 and D.ItemID = " & ItemId

        If mFromDate.Year = 1900 Then
            MslQry3 = MslQry3 & " and CAST(convert(varchar(100),M.NRGPDate ,101) AS DATETIME) < '" & mToDate.ToString("MM/dd/yyyy") & "'"
        ElseIf mFromDate.Year > 1900 Then
            MslQry3 = MslQry3 & " and CAST(convert(varchar(100),M.NRGPDate ,101) AS DATETIME) between '" & mFromDate.ToString("MM/dd/yyyy") & "' and '" & mToDate.ToString("MM/dd/yyyy") & "'"
        End If

        ''Adjustment for Excess Qty 
        MslQry4 = " Select D.ItemID , 'AE',4" & _
        " , D.Sno , D.AdjustmentDate , 0 , D.Adjustment" & _
                    " from DyeHouseAdjustmentStock D " & _
                    " Left outer join ItemMaster I on D.ItemID = I.ItemID " & _
                    " Where AdjustmentType = 'Excess' and D.ItemID = " & ItemId

        ' Here an 'Excess' adjustment lands in the seventh column (IssueQty), and the 'Shortage'
        ' part below puts its adjustment in the sixth (RecQty). D.Sno fills the transaction-number
        ' column because this table has no master row.
        If mFromDate.Year = 1900 Then
            MslQry4 = MslQry4 & " and CAST(convert(varchar(100),D.AdjustmentDate ,101) AS DATETIME) < '" & mToDate.ToString("MM/dd/yyyy") & "'"
        ElseIf mFromDate.Year > 1900 Then
            MslQry4 = MslQry4 & " and CAST(convert(varchar(100),D.AdjustmentDate ,101) AS DATETIME) between '" & mFromDate.ToString("MM/dd/yyyy") & "' and '" & mToDate.ToString("MM/dd/yyyy") & "'"
        End If


        ''Adjustment for Shortage Qty 

        MslQry5 = " Select D.ItemID , 'AS',5" & _
        " , D.Sno , D.AdjustmentDate , D.Adjustment , 0 from DyeHouseAdjustmentStock D " & _
                        " Left outer join ItemMaster I on D.ItemID = I.ItemID " & _
                        " Where AdjustmentType = 'Shortage' and D.ItemID = " & ItemId

        If mFromDate.Year = 1900 Then
            MslQry5 = MslQry5 & " and CAST(convert(varchar(100),D.AdjustmentDate ,101) AS DATETIME) < '" & mToDate.ToString("MM/dd/yyyy") & "'"
        ElseIf mFromDate.Year > 1900 Then
            MslQry5 = MslQry5 & " and CAST(convert(varchar(100),D.AdjustmentDate ,101) AS DATETIME) between '" & mFromDate.ToString("MM/dd/yyyy") & "' and '" & mToDate.ToString("MM/dd/yyyy") & "'"
        End If


        ' The first SELECT fixes the column names, so TrNo and TrDate also label the TrsNo,
        ' NRGPNo, Sno and AdjustmentDate values from the later parts.
        MStrQuery = MslQry1 & " Union All " & MslQry2 & " Union All " & MslQry3 & " Union All " & MslQry4 & " Union All " & MslQry5
        Return (MStrQuery)

    End Function

    ''' <summary>
    ''' Copies every grid row into table 0 of a new DataSet, with one column per grid column named
    ''' after its Name. No DataType is given, so each column has the default String type. Rows.Count
    ''' includes the grid's new-row placeholder when the grid shows one, so that row is copied too.
    ''' </summary>
    Public Function GridToDataSet(ByVal vGrid As DataGridView) As DataSet
        ' The function returns Nothing if anything inside the Try fails, and the error is only
        ' shown in a message box. Callers must therefore test the result for Nothing.
        GridToDataSet = Nothing
        Dim DS As New DataSet()
        Dim Col As DataColumn
        Dim Row As DataRow
        Try
            DS.Tables.Add()
            ' Two grid columns with the same Name make Columns.Add throw, which ends in the Catch
            ' and a Nothing result.
            For Each DCol As DataGridViewColumn In vGrid.Columns
                Col = New DataColumn(DCol.Name)
                DS.Tables(0).Columns.Add(Col)
            Next

            ' Cells are copied by DCol.Index, which matches the table's column ordinal because the
            ' columns were added in collection order above.
            For i As Integer = 0 To vGrid.Rows.Count - 1
                Row = DS.Tables(0).Rows.Add()
                For Each DCol As DataGridViewColumn In vGrid.Columns
                    Row(DCol.Index) = vGrid.Rows(i).Cells(DCol.Index).Value
                Next
            Next
            GridToDataSet = DS
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Performs the same copy as GridToDataSet but returns a DataTable that belongs to no DataSet.
    ''' The same rules apply: Nothing on error and String columns.
    ''' </summary>
    Public Function GridToDataTable(ByVal vGrid As DataGridView) As DataTable
        GridToDataTable = Nothing
        Dim DT As New DataTable
        Dim Col As DataColumn
        Dim Row As DataRow
        Try
            For Each DCol As DataGridViewColumn In vGrid.Columns
                Col = New DataColumn(DCol.Name)
                DT.Columns.Add(Col)
            Next

            For i As Integer = 0 To vGrid.Rows.Count - 1
                Row = DT.Rows.Add()

                For Each DCol As DataGridViewColumn In vGrid.Columns
                    Row(DCol.Index) = vGrid.Rows(i).Cells(DCol.Index).Value
                Next
            Next
            GridToDataTable = DT
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Looks up the code by its first four characters only, so "52081190" and "5208" find the same
    ''' row, and returns the sno of the first row returned. The result stays -1 when the code is
    ''' shorter than four characters or no row matches, and each of those cases also shows a
    ''' critical message box. A Nothing vHSN throws on Length.
    ''' </summary>
    Public Function getHSN_ID_gst(ByVal vHSN As String) As Integer
        getHSN_ID_gst = -1

        If vHSN.Length >= 4 Then
            Dim JscQuery As String
            ' Doubling single quotes keeps any quote in the code inside the SQL string literal.
            JscQuery = "select s.* from GstHsnCode s where s.HSN_GSTCode = '" + vHSN.Substring(0, 4).ToString.Replace("'", "''") + "' "
            Dim objData As DataSet
            objData = cc.Return_DataSet(JscQuery)
            If objData.Tables(0).Rows.Count <> 0 Then
                getHSN_ID_gst = cc.dsvalue(objData, 0, "sno", 0)
            Else
                MsgBox("HSN GST Rate(%) Not Registers In DataBase.", MsgBoxStyle.Critical, "Invalid")
            End If
        Else
            MsgBox("Invalid HSN ! HSN Cannot less than 4 digits.", MsgBoxStyle.Critical, "Invalid")
        End If


    End Function

    ''' <summary>
    ''' Returns True unless the location's invoicePrefix for the plant differs from ExistingPrefix;
    ''' in that case it shows a message box and returns False. ISNULL turns a missing location or a
    ''' null prefix into '', so a blank ExistingPrefix passes in that case. ExistingPrefix is
    ''' trimmed before the comparison, but the stored value is not.
    ''' </summary>
    Public Function CheckInvoicePrefix(ByVal PlantID As Integer, ByVal ExistingPrefix As String) As Boolean
        CheckInvoicePrefix = True
        Dim SQRY As String
        SQRY = "Select isnull(L.invoicePrefix,'') as Prefix from PlantMaster P Left outer join LocationMaster L on P.LocationID = L.SNo Where P.sno = " & PlantID
        Dim vRefPrefix As String = comman_cls_obj.Execute_Scalar(SQRY)

        If vRefPrefix <> Trim(ExistingPrefix) Then
            MsgBox("Invoice Prefix is not match with Existing Prefix.Please Verify.", MsgBoxStyle.Critical)
            Return False
        Else
        End If
    End Function

    ''' <summary>
    ''' Performs the same check and return rules as CheckInvoicePrefix, against the location's
    ''' stockTransferPrefix column.
    ''' </summary>
    Public Function CheckStockTransferPrefix(ByVal PlantID As Integer, ByVal ExistingPrefix As String) As Boolean
        CheckStockTransferPrefix = True
        Dim SQRY As String
        SQRY = "Select isnull(L.stockTransferPrefix,'') as Prefix from PlantMaster P Left outer join LocationMaster L on P.LocationID = L.SNo Where P.sno = " & PlantID
        Dim vRefPrefix As String = comman_cls_obj.Execute_Scalar(SQRY)

        If vRefPrefix <> Trim(ExistingPrefix) Then
            MsgBox("Stock Transfer Prefix is not match with Existing Prefix.Please Verify.", MsgBoxStyle.Critical)
            Return False
        Else
        End If
    End Function

    ''' <summary>
    ''' Reads the stockTransferPrefix column and shows the stock transfer message. For the same
    ''' plant and prefix it therefore gives exactly the result of CheckStockTransferPrefix.
    ''' </summary>
    Public Function CheckJobWorkPrefix(ByVal PlantID As Integer, ByVal ExistingPrefix As String) As Boolean
        CheckJobWorkPrefix = True
        Dim SQRY As String
        SQRY = "Select isnull(L.stockTransferPrefix,'') as Prefix from PlantMaster P Left outer join LocationMaster L on P.LocationID = L.SNo Where P.sno = " & PlantID
        Dim vRefPrefix As String = comman_cls_obj.Execute_Scalar(SQRY)

        If vRefPrefix <> Trim(ExistingPrefix) Then
            MsgBox("Stock Transfer Prefix is not match with Existing Prefix.Please Verify.", MsgBoxStyle.Critical)
            Return False
        Else
        End If
    End Function

    ''' <summary>
    ''' Fills vTextBox with the sale account head for a GST rate, putting the account name in Text
    ''' and the account id in Tag. Both come from the first GSTSaleHeadConfig row (lowest sno) whose
    ''' percGST equals vPerc. Country and state are compared case-insensitively: INDIA with PUNJAB
    ''' gives the within-state head, and INDIA with any other state gives the out-of-state head. Any
    ''' other country gives the export head with or without GST, as vGSTforExport selects. For
    ''' example, 18, "India" and "Haryana" yield the out-of-state pair.
    ''' </summary>
    Public Sub getSaleHeadID_GST(ByVal vTextBox As TextBox, ByVal vPerc As Double, ByVal vState As String, ByVal vCountry As String, ByVal vGSTforExport As Boolean, ByVal vRCM As Boolean)
        ' Both properties are cleared first, so a head from an earlier call cannot remain; every
        ' path below sets both again.
        vTextBox.Text = ""
        vTextBox.Tag = ""
        Dim Scm As String = ""
        Scm = "select sh.*, isnull(a.accname,'') withinState_HeadName, isnull(b.accname, '') outofState_HeadName, " & _
        " isnull(c.accname,'') exportWithGST_HeadName, isnull(d.accname, '') exportWithoutGST_HeadName " & _
        " from GSTSaleHeadConfig sh " & _
        " left outer join accounts a on sh.withinStateAccID = a.accid " & _
        " left outer join accounts b on sh.outofStateAccID = b.accid " & _
        " left outer join accounts c on sh.exportWithGSTAccID = c.accid " & _
        " left outer join accounts d on sh.exportWithoutGSTAccID = d.accid " & _
        " where sh.percGST = " & vPerc & " order by sh.sno"

        Dim dsc As DataSet = cc.Return_DataSet(Scm)
        If dsc.Tables(0).Rows.Count > 0 Then
            If vCountry.ToUpper = "INDIA" Then
                If vState.ToUpper = "PUNJAB" Then
                    vTextBox.Text = dsvalue(dsc, 0, "withinState_HeadName", 0)
                    vTextBox.Tag = dsvalue(dsc, 0, "withinStateAccID", 0)

                Else
                    vTextBox.Text = dsvalue(dsc, 0, "outofState_HeadName", 0)
                    vTextBox.Tag = dsvalue(dsc, 0, "outofStateAccID", 0)
                End If
            Else
                If vGSTforExport = True Then
                    vTextBox.Text = dsvalue(dsc, 0, "exportWithGST_HeadName", 0)
                    vTextBox.Tag = dsvalue(dsc, 0, "exportWithGSTAccID", 0)
                Else
                    vTextBox.Text = dsvalue(dsc, 0, "exportWithoutGST_HeadName", 0)
                    vTextBox.Tag = dsvalue(dsc, 0, "exportWithoutGSTAccID", 0)
                End If
            End If

            ' vRCM overrides whichever head was chosen above. The same fixed head is also used
            ' when no configuration row exists for the rate.
            If vRCM = True Then
                vTextBox.Text = "Sale Inter Unit"
                vTextBox.Tag = 36  ' Sale Inter Unit 
            End If
        Else
            vTextBox.Text = "Sale Inter Unit"
            vTextBox.Tag = 36  ' Sale Inter Unit 
        End If
        dsc.Dispose()
    End Sub


End Class
