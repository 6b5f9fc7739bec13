''' <summary>
''' Lists the companies that have an 'ADVANCE TAX' return record, joined with their group and with
''' this financial year's advance-tax figures, one company per row in grd. Load builds the columns
''' through GridSettings. The Show button, F5, or Enter in the person, company or PAN box runs
''' ShowData, which turns the filter controls into SQL, fills each row, then calls Calculate to work
''' out percentages and quarterly dues from cells already filled. A second grid, grdCols, lists
''' every column with a checkbox that shows or hides it in grd. Double-clicking a PAN cell opens the
''' entry form for that company; menu items save the layout or export to PDF or Excel.
''' </summary>
Public Class frmAdvanceTaxList
    ''' <summary>
    ''' Rebuilt from scratch on each ShowData call and used only there.
    ''' </summary>
    Dim sql As String
    ''' <summary>
    ''' Holds the result of the last ShowData query; only its first table is read.
    ''' </summary>
    Dim ds As DataSet
    ''' <summary>
    ''' The order matters: columns are added in this order, so each value is also a column index.
    ''' Calculate uses raw indexes 6 to 26 and the double-click handler uses 4, and these must stay
    ''' in step with this list. Each name is also the column's Name, which grdCols uses to find
    ''' columns.
    ''' </summary>
    Private Enum grdEnum
        SNo
        GroupName
        PersonName
        CompanyName
        Pan
        CompanyID
        LastYearGP
        LastYearSale
        Last_Gp_Perc
        LastYearNP
        Last_Np_Perc
        CurrentYearGP
        CurrentYearSale
        Current_Gp_Perc
        CurrentYearNP
        Current_Np_Perc
        LastYearAdavnceTax
        CurrentYearAdavnceTax
        Qtr1_15Perc
        Qtr1_Deposite
        Qtr2_45Perc
        Qtr2_Deposite
        Qtr3_75Perc
        Qtr3_Deposite
        Qtr4_100Perc
        Qtr4_Deposite
        Pending
    End Enum

    ''' <summary>
    ''' Adds the columns in enum order, applies the saved layout, then fills grdCols with one row
    ''' per column. grdCols must be filled after GetGridSettings so its checkboxes show the restored
    ''' visibility.
    ''' </summary>
    Private Sub GridSettings()
        Dim RCol As Color
        comman_cls_obj.AddGridCol(grd, grdEnum.SNo.ToString, "#", 30, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, RCol)
        comman_cls_obj.AddGridCol(grd, grdEnum.GroupName.ToString, "Group Name", 80, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, RCol)
        comman_cls_obj.AddGridCol(grd, grdEnum.PersonName.ToString, "Person Name", 120, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, RCol)
        comman_cls_obj.AddGridCol(grd, grdEnum.CompanyName.ToString, "Company Name", 120, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, RCol)
        comman_cls_obj.AddGridCol(grd, grdEnum.Pan.ToString, "PAN", 80, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, RCol)
        comman_cls_obj.AddGridCol(grd, grdEnum.CompanyID.ToString, "CompanyID", 30, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, RCol)
        comman_cls_obj.AddGridCol(grd, grdEnum.LastYearGP.ToString, "Prev. Year Gross Profit", 80, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleRight, RCol)
        comman_cls_obj.AddGridCol(grd, grdEnum.LastYearSale.ToString, "Prev. Year Sale", 80, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleRight, RCol)
        comman_cls_obj.AddGridCol(grd, grdEnum.Last_Gp_Perc.ToString, "Prev. Year GP%", 80, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, RCol)
        comman_cls_obj.AddGridCol(grd, grdEnum.LastYearNP.ToString, "Prev. Year NP", 80, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleRight, RCol)
        comman_cls_obj.AddGridCol(grd, grdEnum.Last_Np_Perc.ToString, "Last Year NP%", 80, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, RCol)
        comman_cls_obj.AddGridCol(grd, grdEnum.CurrentYearGP.ToString, "Current Year Gross Profit", 80, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleRight, RCol)
        comman_cls_obj.AddGridCol(grd, grdEnum.CurrentYearSale.ToString, "Current Year Sale", 80, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleRight, RCol)
        comman_cls_obj.AddGridCol(grd, grdEnum.Current_Gp_Perc.ToString, "Current Year GP%", 80, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, RCol)
        comman_cls_obj.AddGridCol(grd, grdEnum.CurrentYearNP.ToString, "Current Year NP", 80, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleRight, RCol)
        comman_cls_obj.AddGridCol(grd, grdEnum.Current_Np_Perc.ToString, "Current Year NP%", 80, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, RCol)
        comman_cls_obj.AddGridCol(grd, grdEnum.LastYearAdavnceTax.ToString, "Prev. Year ADV.Tax", 80, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleRight, RCol)
        comman_cls_obj.AddGridCol(grd, grdEnum.CurrentYearAdavnceTax.ToString, "Current Year Adv. Tax ", 80, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleRight, RCol)
        comman_cls_obj.AddGridCol(grd, grdEnum.Qtr1_15Perc.ToString, "QTR 1 (15%)", 80, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleRight, RCol)
        comman_cls_obj.AddGridCol(grd, grdEnum.Qtr1_Deposite.ToString, "QTR 1 Deposit", 80, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleRight, RCol)

        comman_cls_obj.AddGridCol(grd, grdEnum.Qtr2_45Perc.ToString, "QTR 2 (45%)", 80, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleRight, RCol)
        comman_cls_obj.AddGridCol(grd, grdEnum.Qtr2_Deposite.ToString, "QTR 2 Deposit", 80, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleRight, RCol)
        comman_cls_obj.AddGridCol(grd, grdEnum.Qtr3_75Perc.ToString, "QTR 3 (75%)", 80, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleRight, RCol)
        comman_cls_obj.AddGridCol(grd, grdEnum.Qtr3_Deposite.ToString, "QTR 3 Deposit", 80, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleRight, RCol)
        comman_cls_obj.AddGridCol(grd, grdEnum.Qtr4_100Perc.ToString, "QTR 4 (100%)", 80, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleRight, RCol)
        comman_cls_obj.AddGridCol(grd, grdEnum.Qtr4_Deposite.ToString, "QTR 4 Deposit", 80, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleRight, RCol)
        ' Pending is the only column given a colour. RCol is never assigned, so every other column
        ' gets the default Color value.
        comman_cls_obj.AddGridCol(grd, grdEnum.Pending.ToString, "Pending", 80, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleRight, Color.Moccasin)

        grd.Rows.Clear()
        ' Restores the layout that the Save Layout menu stores through SaveGridSettings.
        comman_cls_obj.GetGridSettings(Me, grd)

        ' In grdCols, cell 0 holds the visible flag and cell 1 holds the grd column name. Both
        ' handlers below depend on that layout.
        comman_cls_obj.AddGridCol(grdCols, "Add", "", 30, False, DataGridViewColumnSortMode.Automatic, True, True, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grdCols, "Columns", "Column List", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)

        grdCols.Rows.Clear()
        comman_cls_obj.GetGridSettings(Me, grdCols)
        ' After Rows.Add, the index Rows.Count - 2 is the row just added, which sits above the
        ' grid's trailing new-row line.
        For Each gridVal As grdEnum In [Enum].GetValues(GetType(grdEnum))
            grdCols.Rows.Add()
            grdCols.Item(0, grdCols.Rows.Count - 2).Value = IIf(grd.Columns(gridVal.ToString).Visible = True, True, False)
            grdCols.Item(1, grdCols.Rows.Count - 2).Value = gridVal.ToString
        Next
        Grid_Standered_Setting(Me, grd, GridRowStyleColor.Reports)
        Grid_Standered_Setting(Me, grdCols, GridRowStyleColor.Reports)
    End Sub
    ''' <summary>
    ''' The grid is cleared before the Try, so a failed or empty query leaves it empty. Any
    ''' exception inside the Try only shows its message.
    ''' </summary>
    Private Sub ShowData()
        grd.Rows.Clear()
        Try

            ' Starts from CompanyReturnDetails rows for 'ADVANCE TAX' and left-joins the company,
            ' its group and the AdvanceTaxDetails row for CURRENT_FINYEAR_ID. isnull turns missing
            ' figures into 0 or '', so a company with no entry this year still appears with zeros.
            ' "where 1 = 1" lets every filter below begin with AND. CM.* supplies PersonName,
            ' CompanyName, SNo and PAN.
            sql = " Select CM.* , CGM.Name GroupName, " & _
                "            isnull(atd.Q1Perc,0) Q1Perc, isnull(atd.Q1Amount,0) Q1Amount,isnull(atd.Q1Deposite,0) Q1Deposite, " & _
                "            isnull(atd.Q1BSRCode,'') Q1BSRCode ,isnull(atd.Q1Date,'') Q1Date," & _
                "            isnull(atd.Q2Perc,0) Q2Perc, isnull(atd.Q2Amount,0) Q2Amount,isnull(atd.Q2Deposite,0) Q2Deposite, " & _
                "            isnull(atd.Q2BSRCode,'') Q2BSRCode,isnull(atd.Q2Date,'') Q2Date," & _
                "            isnull(atd.Q3Perc,0) Q3Perc, isnull(atd.Q3Amount,0) Q3Amount,isnull(atd.Q3Deposite,0) Q3Deposite, " & _
                "            isnull(atd.Q3BSRCode,'') Q3BSRCode ,isnull(atd.Q3Date,'') Q3Date," & _
                "            isnull(atd.Q4Perc,0) Q4Perc, isnull(atd.Q4Amount,0) Q4Amount,isnull(atd.Q4Deposite,0) Q4Deposite, " & _
                "            isnull(atd.Q4BSRCode,'') Q4BSRCode,isnull(atd.Q4Date,'') Q4Date," & _
                "            isnull(atd.Sale,0) sale, isnull(atd.GrossProfit,0) GrossProfit,isnull(atd.NetProfit,0) NetProfit, " & _
                "            isnull(atd.GPPerc,0) GPPerc , isnull(atd.NPPerc,0) NPPerc, isnull(atd.AdvanceTax,0) AdvanceTax ," & _
                "           isnull(atd.SNo,0) AdvanceTax_SNo,  isnull(atd.Pending,0) Pending " & _
                "   from CompanyReturnDetails CRD Left Outer Join CompanyMaster CM  ON CRD.CompID = CM.Sno " & _
                "		  Left outer join CompanyGroupMaster CGM on CM.GroupID  = CGM.SNo " & _
                "		  Left Outer Join AdvanceTaxDetails ATD on CM.SNo = ATD.CompanyID AND ATD.YearID =" & CURRENT_FINYEAR_ID & _
                "		  where 1 = 1   AND CRD.ReturnName ='ADVANCE TAX'  "

            ' Each helper appends a condition built from its text box. chkWildCard is passed to
            ' both name filters but not to the PAN filter.
            sql = sql & comman_cls_obj.getWildCardSQLTextBoxWithCheckBox("CM.PersonName", txtPersonName, chkWildCard)
            sql = sql & comman_cls_obj.getWildCardSQLTextBoxWithCheckBox("cm.CompanyName", txtCompanyName, chkWildCard)
            sql = sql & comman_cls_obj.getWildCardSQLTextBox("CM.PAN", txtPAN)
            ' Index 0 of cboType means no type filter. Single quotes are doubled so the text stays
            ' one SQL literal.
            If cboType.SelectedIndex > 0 Then
                sql = sql & " AND CM.Type ='" & Replace(cboType.Text, "'", "''") & "'"
            End If
            ' Val gives 0 for an empty or non-numeric tag, so no group filter is added; a tag of
            ' "12" adds "and CM.GroupID = 12".
            If Val(LovGroup1.GAL_Tag) > 0 Then
                sql = sql & " and CM.GroupID = " & Val(LovGroup1.GAL_Tag)
            End If
            ' Any non-zero number, negative ones included, narrows the list to that company SNo.
            If Val(txtID.Text) <> 0 Then
                sql = sql & " and CM.SNo = " & Val(txtID.Text)
            End If

            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(sql)
            ' An empty result only shows a message, and the grid stays cleared.
            If Not ds.Tables(0).Rows.Count = 0 Then
                With Me.grd
                    .Rows.Clear()
                    ' The bar runs from 0 to the row count. The guard in the loop stops Value from
                    ' going past Maximum.
                    pb.Value = 0
                    pb.Minimum = 0
                    pb.Maximum = ds.Tables(0).Rows.Count
                    For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                        .Rows.Add()
                        ' Column 0 is a 1-based serial number, not the company key. The key goes
                        ' into the CompanyID column.
                        .Item(0, i).Value = i + 1
                        ' DataRow name lookup ignores case when there is no exact match, so
                        ' "Groupname" and "Sale" find the aliases GroupName and sale.
                        .Item(grdEnum.GroupName, i).Value = ds.Tables(0).Rows(i).Item("Groupname")
                        .Item(grdEnum.PersonName, i).Value = ds.Tables(0).Rows(i).Item("PersonName")
                        .Item(grdEnum.CompanyName, i).Value = ds.Tables(0).Rows(i).Item("CompanyName")
                        .Item(grdEnum.CompanyID, i).Value = ds.Tables(0).Rows(i).Item("SNo")
                        .Item(grdEnum.Pan, i).Value = ds.Tables(0).Rows(i).Item("PAN")

                        .Item(grdEnum.CurrentYearGP, i).Value = ds.Tables(0).Rows(i).Item("GrossProfit")
                        .Item(grdEnum.CurrentYearSale, i).Value = ds.Tables(0).Rows(i).Item("Sale")
                        .Item(grdEnum.Current_Gp_Perc, i).Value = ds.Tables(0).Rows(i).Item("GPPerc")
                        .Item(grdEnum.CurrentYearNP, i).Value = ds.Tables(0).Rows(i).Item("NetProfit")
                        .Item(grdEnum.Current_Np_Perc, i).Value = ds.Tables(0).Rows(i).Item("NPPerc")

                        .Item(grdEnum.CurrentYearAdavnceTax, i).Value = ds.Tables(0).Rows(i).Item("AdvanceTax")
                        ' Calculate later overwrites the QTR due columns and Pending, so the
                        ' stored Q amounts and Pending written here are replaced by recomputed
                        ' values.
                        .Item(grdEnum.Qtr1_15Perc, i).Value = ds.Tables(0).Rows(i).Item("Q1Amount")

                        .Item(grdEnum.Qtr1_Deposite, i).Value = ds.Tables(0).Rows(i).Item("Q1Deposite")
                        .Item(grdEnum.Qtr2_45Perc, i).Value = ds.Tables(0).Rows(i).Item("Q2Amount")

                        .Item(grdEnum.Qtr2_Deposite, i).Value = ds.Tables(0).Rows(i).Item("Q2Deposite")
                        .Item(grdEnum.Qtr3_75Perc, i).Value = ds.Tables(0).Rows(i).Item("Q3Amount")
                        .Item(grdEnum.Qtr3_Deposite, i).Value = ds.Tables(0).Rows(i).Item("Q3Deposite")
                        .Item(grdEnum.Qtr4_100Perc, i).Value = ds.Tables(0).Rows(i).Item("Q4Amount")
                        .Item(grdEnum.Qtr4_Deposite, i).Value = ds.Tables(0).Rows(i).Item("Q4Deposite")
                        .Item(grdEnum.Pending, i).Value = ds.Tables(0).Rows(i).Item("Pending")
                        ' Must run after every cell in the row is set, because Calculate reads
                        ' only from the grid and not from ds.
                        Calculate(i)
                        If pb.Value < pb.Maximum Then pb.Value = pb.Value + 1
                    Next
                End With
            Else
                MsgBox("There is no data", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SaveLayoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveLayoutToolStripMenuItem.Click
        ' Saves the current column layout, which GetGridSettings restores on the next load.
        comman_cls_obj.SaveGridSettings(Me, grd)
    End Sub

    Private Sub ResetLayoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetLayoutToolStripMenuItem.Click
        comman_cls_obj.ResetGridColumnsWidth(Me, grd)
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        If MsgBox("Do you want to Exit?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Exit") = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Closing the default instance first means the next reference to it returns a new form, so the
    ''' tab opens on a fresh entry form.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        If comman_cls_obj.GetFormPermission("ADD", frmAdvanceTaxEntry.Name, "Y") Then
            frmAdvanceTaxEntry.Close()
            comman_cls_obj.AddFormTab(frmAdvanceTaxEntry)
        End If
    End Sub

    Private Sub cmdShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShow.Click
        ' ShowData handles its own exceptions after clearing the grid, so FREE is reached whenever
        ' that first clear succeeds. The F5 and Enter paths call ShowData without BUSY and FREE.
        comman_cls_obj.BUSY()
        ShowData()
        comman_cls_obj.FREE()
    End Sub

    ''' <summary>
    ''' Clears only the header filter controls and the data grid; the column list in grdCols is left
    ''' as it is.
    ''' </summary>
    Private Sub ClearFields()
        comman_cls_obj.clear_all(PanelHeader.Controls)
        grd.Rows.Clear()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ClearFields()
    End Sub

    ''' <summary>
    ''' Enter becomes a Tab to move focus, Escape closes the form without the confirmation that
    ''' cmdExit asks for, and F5 reloads the list.
    ''' </summary>
    Private Sub frmPanelItemMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            SendKeys.Send("{tab}")
        ElseIf e.KeyCode = Keys.F5 Then
            ShowData()
        End If
    End Sub

    Private Sub frmPanelItemMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The columns must exist before GetGridPermissions is applied to grd.
        GridSettings()
        comman_cls_obj.GetGridPermissions(Me.Name, grd)
    End Sub

    Private Sub txtItemName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPersonName.TextChanged
        comman_cls_obj.ClearTag(txtPersonName)
    End Sub

    Private Sub mnuManageContract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuManageContract.Click
    End Sub

    Private Sub grd_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellEndEdit
    End Sub
    ''' <summary>
    ''' Works only from cell values, by absolute column index. The GP% and NP% columns are profit
    ''' divided by sale times 100, and 0 when the sale is 0. Val returns Double, so the branch IIf
    ''' evaluates but does not use gives Infinity or NaN instead of an exception. With advance tax T
    ''' = 100000 and deposits 15000, 30000, 0, 0: Q1 = 15000.00, Q2 = 45000 - 15000 = 30000.00, Q3 =
    ''' 75000 - 45000 = 30000.00, Q4 = 100000 - 45000 = 55000.00, Pending = 55000.00.
    ''' </summary>
    Private Sub Calculate(ByVal vrow As Integer)
        grd.Item(8, vrow).Value = Format(IIf(Val(grd.Item(7, vrow).Value) = 0, 0, Val(grd.Item(6, vrow).Value) / Val(grd.Item(7, vrow).Value) * 100), "#.00")
        grd.Item(13, vrow).Value = Format(IIf(Val(grd.Item(12, vrow).Value) = 0, 0, Val(grd.Item(11, vrow).Value) / Val(grd.Item(12, vrow).Value) * 100), "#.00")
        grd.Item(10, vrow).Value = Format(IIf(Val(grd.Item(7, vrow).Value) = 0, 0, Val(grd.Item(9, vrow).Value) / Val(grd.Item(7, vrow).Value) * 100), "#.00")
        grd.Item(15, vrow).Value = Format(IIf(Val(grd.Item(12, vrow).Value) = 0, 0, Val(grd.Item(14, vrow).Value) / Val(grd.Item(12, vrow).Value) * 100), "#.00")
        ' Under "#.00" a zero result shows as ".00". Val reads it back as 0. Over-deposits give
        ' negative dues.
        grd.Item(18, vrow).Value = Format(Val(grd.Item(17, vrow).Value) * 15 / 100, "#.00")
        grd.Item(20, vrow).Value = Format(Val(grd.Item(17, vrow).Value) * 45 / 100 - Val(grd.Item(19, vrow).Value), "#.00")
        grd.Item(22, vrow).Value = Format(Val(grd.Item(17, vrow).Value) * 75 / 100 - (Val(grd.Item(19, vrow).Value) + Val(grd.Item(21, vrow).Value)), "#.00")
        grd.Item(24, vrow).Value = Format(Val(grd.Item(17, vrow).Value) * 100 / 100 - ((Val(grd.Item(19, vrow).Value) + Val(grd.Item(21, vrow).Value) + Val(grd.Item(23, vrow).Value))), "#.00")
        ' Same as the Q4 result except that the Q4 deposit in column 25 is also subtracted.
        grd.Item(26, vrow).Value = Format(Val(grd.Item(17, vrow).Value) * 100 / 100 - Val(grd.Item(19, vrow).Value) - Val(grd.Item(21, vrow).Value) - Val(grd.Item(23, vrow).Value) - Val(grd.Item(25, vrow).Value), "#.00")
    End Sub

    ''' <summary>
    ''' An Indeterminate state leaves isVisible at its default of False. The loop stops at Count - 2
    ''' to skip the trailing new-row line. Each row's cell 1 names the grd column to change.
    ''' </summary>
    Private Sub chkSelectAllColumn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelectAllColumn.CheckedChanged
        Dim isVisible As Boolean
        If chkSelectAllColumn.CheckState = CheckState.Checked Then
            isVisible = True
        ElseIf chkSelectAllColumn.CheckState = CheckState.Unchecked Then
            isVisible = False
        End If
        For i As Integer = 0 To grdCols.Rows.Count - 2
            grdCols.Item(0, i).Value = isVisible
            Me.grd.Columns.Item(grdCols.Item(1, i).Value).visible = isVisible
        Next
    End Sub

    Private Sub grdCols_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdCols.CellClick
        ' Moves the current cell down a row, which ends any edit on the clicked cell and so raises
        ' grdCols_CellEndEdit.
        SendKeys.Send("{down}")
    End Sub

    ''' <summary>
    ''' Applies the edited checkbox to the visibility of the grd column named in cell 1. All
    ''' exceptions are ignored, so a row without a valid column name changes nothing.
    ''' </summary>
    Private Sub grdCols_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdCols.CellEndEdit
        Try
            If grdCols.Item(0, e.RowIndex).Value = True Then
                grdCols.Item(0, e.RowIndex).Value = True
                Me.grd.Columns.Item(grdCols.Item(1, e.RowIndex).Value).visible = True
            ElseIf grdCols.Item(0, e.RowIndex).Value = False Then
                grdCols.Item(0, e.RowIndex).Value = False
                Me.grd.Columns.Item(grdCols.Item(1, e.RowIndex).Value).visible = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ViewPDFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewPDFToolStripMenuItem.Click
        Dim ER As New ExportGridToPdf
        ' Exports grd as shown, under the title given.
        ER.Export(grd, "ADVANCE TAX LIST")
    End Sub

    Private Sub grd_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grd.CellMouseDoubleClick
        Dim tst As frmAdvanceTaxEntry
        ' Index 4 is the Pan column. RowIndex >= 0 ignores double-clicks on the header.
        If e.ColumnIndex = 4 AndAlso e.RowIndex >= 0 Then
            ' The check uses the "ADD" permission of the entry form even though an existing
            ' company is opened.
            If comman_cls_obj.GetFormPermission("ADD", frmAdvanceTaxEntry.Name, "Y") Then
                frmAdvanceTaxEntry.Close()
                tst = New frmAdvanceTaxEntry
                tst.Show()
                ' Loads the company through its CompanyID cell, which ShowData filled from CM.SNo.
                tst.EditVoucher(grd.Item(grdEnum.CompanyID, e.RowIndex).Value)
                comman_cls_obj.AddFormTab(tst)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter in any of the three filter boxes reruns the query at once, using all current filters.
    ''' </summary>
    Private Sub txtPAN_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPAN.KeyDown
        If e.KeyCode = Keys.Enter Then
            ShowData()
        End If
    End Sub

    Private Sub txtCompanyName_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCompanyName.KeyDown
        If e.KeyCode = Keys.Enter Then
            ShowData()
        End If
    End Sub

    Private Sub Controls_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPersonName.KeyDown
        If e.KeyCode = Keys.Enter Then
            ShowData()
        End If
    End Sub

    Private Sub ExportToExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToExcelToolStripMenuItem.Click
        Dim EX As New clsExcel
        ' The grid goes to the clipboard with the title and the YEAR_FROM to YEAR_TO range before
        ' ExporttoExcelFile is called.
        CopyGridDataToClipBoard(Me.grd, "ADVANCE TAX LIST", YEAR_FROM, YEAR_TO, "")
        EX.ExporttoExcelFile()
    End Sub
End Class
