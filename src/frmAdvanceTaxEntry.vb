' Implements a form for entering a company's advance tax for the current financial year, showing
' the previous year's figures alongside. EditVoucher loads one company row, joined to its
' current-year and previous-year advance tax rows, into the shared ds and fills the boxes.
' Calculate recomputes margins and quarterly amounts whenever the advance tax or a deposit box
' changes. cmdSave_Click sends every box to one stored procedure inside a transaction. The company
' key travels from EditVoucher to the save through txtPanNo.Tag, and the LightCoral colour of the
' permission labels gates adding and saving.
Imports System.Data.SqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Public Class frmAdvanceTaxEntry

    Private sql As String
    ''' <summary>
    ''' Holds the data set from the last EditVoucher call; the print handler reports its first
    ''' table. Clear_Fields does not reset it, so printing after Cancel still prints the last loaded
    ''' company.
    ''' </summary>
    Private ds As DataSet

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Clear_Fields()
    End Sub

    ''' <summary>
    ''' Restores the cumulative quarter percentages 15, 45, 75 and 100 that Calculate relies on.
    ''' Clearing txtCAdvanceTax or a deposit box fires Calculate, so amount boxes cleared earlier in
    ''' this routine can be refilled with formatted zeros before it ends. The date boxes and the
    ''' entered and modified boxes keep their text.
    ''' </summary>
    Private Sub Clear_Fields()
        txtID.Clear()
        txtPersonName.Clear()
        txtPanNo.Clear()
        txtPanNo.Tag = Nothing
        txtCompanyName.Clear()

        txtCSale.Clear()
        txtCGrossProfit.Clear()
        txtCNetProfit.Clear()
        txtCGPPerc.Clear()
        txtCNPPerc.Clear()
        txtCAdvanceTax.Clear()

        txtPSale.Clear()
        txtPGrossProfit.Clear()
        txtPNetProfit.Clear()
        txtPGPPerc.Clear()
        txtPNPPerc.Clear()
        txtPAdvancetax.Clear()

        txtQ1Perc.Text = "15"
        txtQ1Amount.Clear()
        txtQ1Deposite.Clear()
        txtQ1BSRCode.Clear()

        txtQ2Perc.Text = "45"
        txtQ2Amount.Clear()
        txtQ2Deposite.Clear()
        txtQ2BSRCode.Clear()

        txtQ3Perc.Text = "75"
        txtQ3Amount.Clear()
        txtQ3Deposite.Clear()
        txtQ3BSRCode.Clear()

        txtQ4Perc.Text = "100"
        txtQ4Amount.Clear()
        txtQ4Deposite.Clear()
        txtQ4BSRCode.Clear()
        txtPending.Clear()

    End Sub

    Private Sub cmdExit_Click(sender As System.Object, e As System.EventArgs) Handles cmdExit.Click

        If MsgBox("Doy you want to Exit?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Exit") = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub

    Private Sub cmdAdd_Click(sender As System.Object, e As System.EventArgs) Handles cmdAdd.Click
        ' A LightCoral lblAdd is the flag for a denied add right; isValid repeats the same test at
        ' save time.
        If lblAdd.ForeColor = Color.LightCoral Then
            MsgBox(RESTRICTED_MESSAGE_ADD, MsgBoxStyle.Critical)
        ElseIf MsgBox("Do you want to Add New Entry?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "New Entry") = MsgBoxResult.Yes Then
            Clear_Fields()
        End If

    End Sub

    ''' <summary>
    ''' Val turns blank or non-numeric text into 0, so numeric parameters never fail. CDate throws
    ''' on a blank or unparsable date, which ends in the Catch with a rollback and a message box.
    ''' </summary>
    Private Sub cmdSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdSave.Click

        Try
            If isValid() = False Then
                comman_cls_obj.FREE()
                Exit Sub

            End If
            cmd = New SqlClient.SqlCommand
            comman_cls_obj.connectionString(conn)
            ' The procedure call runs inside a transaction so that the Catch can roll it back if
            ' any later step fails.
            Trans = conn.BeginTransaction()
            cmd.Transaction = Trans
            cmd.Connection = conn
            cmd.CommandText = "AdvanceTaxDetails_InsertUpdate"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Clear()
            ' This is 0 after Clear_Fields, or when EditVoucher found no current-year row, because
            ' isnull maps the missing SNo to 0; otherwise it is that row's SNo.
            cmd.Parameters.AddWithValue("@Sno", Val(txtID.Text))
            ' CompanyID comes from txtPanNo.Tag, which only EditVoucher sets and Clear_Fields clears.
            cmd.Parameters.AddWithValue("@CompanyID", Val(txtPanNo.Tag))
            cmd.Parameters.AddWithValue("@YearID", CURRENT_FINYEAR_ID)

            cmd.Parameters.AddWithValue("@Sale", Val(txtCSale.Text))
            cmd.Parameters.AddWithValue("@GrossProfit", Val(txtCGrossProfit.Text))
            cmd.Parameters.AddWithValue("@NetProfit", Val(txtCNetProfit.Text))
            cmd.Parameters.AddWithValue("@GPPerc", Val(txtCGPPerc.Text))
            cmd.Parameters.AddWithValue("@NPPerc", Val(txtCNPPerc.Text))
            cmd.Parameters.AddWithValue("@AdvanceTAx", Val(txtCAdvanceTax.Text))

            cmd.Parameters.AddWithValue("@Q1Perc", Val(txtQ1Perc.Text))
            cmd.Parameters.AddWithValue("@Q1Amount", Val(txtQ1Amount.Text))
            cmd.Parameters.AddWithValue("@Q1Deposite", Val(txtQ1Deposite.Text))
            ' The BSR code is passed as typed, so leading zeros and any letters are kept.
            cmd.Parameters.AddWithValue("@Q1BSRCode", txtQ1BSRCode.Text)
            ' Each quarter date must parse as a date, or the whole save is abandoned.
            cmd.Parameters.AddWithValue("@Q1Date", CDate(txtQ1Date.Text))

            cmd.Parameters.AddWithValue("@Q2Perc", Val(txtQ2Perc.Text))
            cmd.Parameters.AddWithValue("@Q2Amount", Val(txtQ2Amount.Text))
            cmd.Parameters.AddWithValue("@Q2Deposite", Val(txtQ2Deposite.Text))
            cmd.Parameters.AddWithValue("@Q2BSRCode", txtQ2BSRCode.Text)
            cmd.Parameters.AddWithValue("@Q2Date", CDate(txtQ2Date.Text))

            cmd.Parameters.AddWithValue("@Q3Perc", Val(txtQ3Perc.Text))
            cmd.Parameters.AddWithValue("@Q3Amount", Val(txtQ3Amount.Text))
            cmd.Parameters.AddWithValue("@Q3Deposite", Val(txtQ3Deposite.Text))
            cmd.Parameters.AddWithValue("@Q3BSRCode", txtQ3BSRCode.Text)
            cmd.Parameters.AddWithValue("@Q3Date", CDate(txtQ3Date.Text))

            cmd.Parameters.AddWithValue("@Q4Perc", Val(txtQ4Perc.Text))
            cmd.Parameters.AddWithValue("@Q4Amount", Val(txtQ4Amount.Text))
            cmd.Parameters.AddWithValue("@Q4Deposite", Val(txtQ4Deposite.Text))
            cmd.Parameters.AddWithValue("@Q4BSRCode", txtQ4BSRCode.Text)
            cmd.Parameters.AddWithValue("@Q4Date", CDate(txtQ4Date.Text))

            cmd.Parameters.AddWithValue("@Pending", Val(txtPending.Text))

            cmd.Parameters.AddWithValue("@EnterByUserID", CURRENT_USER_ID)
            cmd.Parameters.AddWithValue("@LastModifiedByUserID", CURRENT_USER_ID)
            ' Both timestamps get the current time on every save, for new and existing entries
            ' alike.
            cmd.Parameters.AddWithValue("@EnteredON", DateTime.Now)
            cmd.Parameters.AddWithValue("@LastModifiedON", DateTime.Now)
            cmd.ExecuteNonQuery()
            Trans.Commit()
            MsgBox("Data Saved Sucessfully.", vbInformation)
            ' For example, a txtID of "12" gives Val 12, so the form closes after editing; a blank
            ' txtID gives 0, so the boxes are cleared for another entry.
            If Val(txtID.Text) > 0 Then
                Me.Close()
            Else
                Clear_Fields()
            End If
        Catch ex As Exception
            ' Trans is declared outside this form and can be left over from an earlier save. After
            ' Commit or Rollback its Connection is Nothing, so this test skips a transaction that
            ' has already finished.
            If Trans IsNot Nothing AndAlso Trans.Connection IsNot Nothing Then Trans.Rollback()
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Checks only permissions, choosing between them by txtID: a positive ID needs the edit right,
    ''' and anything else needs the add right.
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

        Return True
    End Function

    ''' <summary>
    ''' ID is the CompanyMaster SNo. The left joins keep the company row even when no advance tax
    ''' rows exist, with isnull turning their columns into 0 or an empty string. If no company
    ''' matches, Rows(0) throws and the Catch shows the message.
    ''' </summary>
    Public Sub EditVoucher(ByVal ID As Long)
        Try
            ' ATD is the current-year row and ATD_P is the previous-year row, whose columns carry
            ' a p prefix. CM.* supplies PersonName, CompanyName, Pan, sno and the entered and
            ' modified columns read below, so those describe the company record. The Q percentage
            ' columns are selected but not copied into the boxes.
            sql = " Select CM.*, u.UserName EnterBy, l.UserName ModifiedBy, " & _
           "           isnull(atd.Q1Perc,0) Q1Perc, isnull(atd.Q1Amount,0) Q1Amount,isnull(atd.Q1Deposite,0) Q1Deposite, " & _
           "            isnull(atd.Q1BSRCode,'') Q1BSRCode ,isnull(atd.Q1Date,'') Q1Date, " & _
           "           isnull(atd.Q2Perc,0) Q2Perc, isnull(atd.Q2Amount,0) Q2Amount,isnull(atd.Q2Deposite,0) Q2Deposite, " & _
           "            isnull(atd.Q2BSRCode,'') Q2BSRCode,isnull(atd.Q2Date,'') Q2Date, " & _
           "           isnull(atd.Q3Perc,0) Q3Perc, isnull(atd.Q3Amount,0) Q3Amount,isnull(atd.Q3Deposite,0) Q3Deposite, " & _
           "            isnull(atd.Q3BSRCode,'') Q3BSRCode ,isnull(atd.Q3Date,'') Q3Date, " & _
           "           isnull(atd.Q4Perc,0) Q4Perc, isnull(atd.Q4Amount,0) Q4Amount,isnull(atd.Q4Deposite,0) Q4Deposite, " & _
           "            isnull(atd.Q4BSRCode,'') Q4BSRCode,isnull(atd.Q4Date,'') Q4Date, " & _
           "           isnull(atd.Sale,0) sale, isnull(atd.GrossProfit,0) GrossProfit,isnull(atd.NetProfit,0) NetProfit, " & _
           "            isnull(atd.GPPerc,0) GPPerc , isnull(atd.NPPerc,0) NPPerc, isnull(atd.AdvanceTax,0) AdvanceTax , " & _
           "          isnull(atd.SNo,0) AdvanceTax_SNo, " & _
           "           isnull(atd_p.Sale,0) psale, isnull(atd_p.GrossProfit,0) pGrossProfit,isnull(atd_p.NetProfit,0) pNetProfit, " & _
           "            isnull(atd_p.GPPerc,0) pGPPerc , isnull(atd_p.NPPerc,0) pNPPerc, isnull(atd_p.AdvanceTax,0) pAdvanceTax , " & _
           "          isnull(atd_p.SNo,0) pAdvanceTax_SNo " & _
           " from CompanyMaster CM  " & _
           " left outer join AdvanceTaxDetails ATD on ATD.CompanyID = CM.SNo and ATD.YearID = " & CURRENT_FINYEAR_ID & _
           " left outer join AdvanceTaxDetails ATD_P on ATD_P.CompanyID = CM.SNo and ATD_P.YearID = " & PREVIOUS_FINYEAR_ID & _
           " left outer join Users        u  on CM.EnterByUserID = u.Sno " & _
           " left outer join Users        l  on Cm.LastModifiedByUserID = l.Sno " & _
           " Where CM.SNo = " & ID


            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(sql)
            txtID.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("ADvanceTax_sno"), "N")
            txtPersonName.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("PersonName"), "S")
            txtCompanyName.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("CompanyName"), "S")
            txtPanNo.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("Pan"), "S")
            ' The company key is kept as text here; cmdSave passes it through Val as CompanyID.
            txtPanNo.Tag = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("sno"), "S")

            txtCSale.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("Sale"), "N")
            txtCGrossProfit.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("GrossProfit"), "N")
            txtCNetProfit.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("NetProfit"), "N")
            txtCGPPerc.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("GPPerc"), "N")
            txtCNPPerc.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("NPPerc"), "N")
            ' Setting this box, and each deposit box below, fires Calculate. As a result, the
            ' margins and Q amounts loaded from the database are replaced by values recomputed
            ' from the loaded sale, profit, tax and deposits, whenever a later box's text changes.
            txtCAdvanceTax.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("AdvanceTax"), "N")

            txtPSale.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("PSale"), "N")
            txtPGrossProfit.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("PGrossProfit"), "N")
            txtPNetProfit.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("PNetProfit"), "N")
            txtPGPPerc.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("PGPPerc"), "N")
            txtPNPPerc.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("PNPPerc"), "N")
            txtPAdvancetax.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("PAdvanceTax"), "N")

            txtQ1Amount.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("Q1Amount"), "N")
            txtQ1Deposite.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("Q1Deposite"), "N")
            txtQ1BSRCode.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("Q1BSRCode"), "S")
            txtQ1Date.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("Q1Date"), "D")

            txtQ2Amount.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("Q2Amount"), "N")
            txtQ2Deposite.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("Q2Deposite"), "N")
            txtQ2BSRCode.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("Q2BSRCode"), "S")
            txtQ2Date.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("Q2Date"), "D")

            txtQ3Amount.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("Q3Amount"), "N")
            txtQ3Deposite.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("Q3Deposite"), "N")
            txtQ3BSRCode.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("Q3BSRCode"), "S")
            txtQ3Date.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("Q3Date"), "D")

            txtQ4Amount.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("Q4Amount"), "N")
            txtQ4Deposite.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("Q4Deposite"), "N")
            txtQ4BSRCode.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("Q4BSRCode"), "S")
            txtQ4Date.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0)("Q4Date"), "D")

            txtEnterBY.Text = cc.dsvalue(ds, 0, "EnterBy", 0)
            txtEnterBY.Tag = cc.dsvalue(ds, 0, "EnterByUserID", 0)
            ' A stored year of 2099 leaves the box untouched instead of showing that date.
            ' Convert.ToDateTime throws on a value that is not a date, which ends the load in the
            ' Catch.
            If Convert.ToDateTime(cc.dsvalue(ds, 0, "EnteredOn", 0)).Year <> 2099 Then txtEnteredOn.Text = cc.dsvalue(ds, 0, "EnteredOn", 0)
            If Convert.ToDateTime(cc.dsvalue(ds, 0, "LastModifiedOn", 0)).Year <> 2099 Then txtModifiedOn.Text = cc.dsvalue(ds, 0, "LastModifiedOn", 0)
            txtModifiedBy.Text = cc.dsvalue(ds, 0, "ModifiedBy", 0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Dim canShowInfo As Boolean

    Private Sub frmItemMaster_Activated(sender As System.Object, e As System.EventArgs) Handles Me.Activated
        canShowInfo = True
    End Sub


    ''' <summary>
    ''' Escape closes without the confirmation cmdExit asks for, and Enter moves focus to the next
    ''' control. A form-level KeyDown sees these keys before the controls only when KeyPreview is
    ''' on.
    ''' </summary>
    Private Sub frmItemMaster_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            SendKeys.Send("{tab}")
        End If
    End Sub

    Private Sub cmdUserQuery_Click(sender As System.Object, e As System.EventArgs)
        comman_cls_obj.ShowUserQueryForm(Me.Name)
    End Sub

    Private Sub frmItemMaster_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' The labels passed here are the ones whose LightCoral colour cmdAdd_Click and isValid
        ' read as a denied right.
        comman_cls_obj.FormPermissions(Me.Name, lblAdd, lblEdit, lblDelete)

        canShowInfo = False
    End Sub

    ''' <summary>
    ''' Each quarter amount is the cumulative percentage of the advance tax minus the earlier
    ''' deposits. For example, with tax 10000, percentages 15/45/75/100 and deposits 1500, 3000, 0,
    ''' 0: Q1 is 1500.00, Q2 is 4500 - 1500 = 3000.00, Q3 is 7500 - 4500 = 3000.00, Q4 is 10000 -
    ''' 4500 = 5500.00, and Pending is 5500.00. An amount goes negative when deposits pass the
    ''' cumulative target. A zero sale leaves the margin boxes blank instead of dividing by zero,
    ''' and "#.00" drops the leading zero, so 0.5 shows as ".50".
    ''' </summary>
    Private Sub Calculate()
        txtPGPPerc.Text = If(Val(txtPSale.Text) = 0, "", Format(Val(txtPGrossProfit.Text) / Val(txtPSale.Text) * 100, "#.00"))
        txtCGPPerc.Text = If(Val(txtCSale.Text) = 0, "", Format(Val(txtCGrossProfit.Text) / Val(txtCSale.Text) * 100, "#.00"))
        txtPNPPerc.Text = If(Val(txtPSale.Text) = 0, "", Format(Val(txtPNetProfit.Text) / Val(txtPSale.Text) * 100, "#.00"))
        txtCNPPerc.Text = If(Val(txtCSale.Text) = 0, "", Format(Val(txtCNetProfit.Text) / Val(txtCSale.Text) * 100, "#.00"))

        txtQ1Amount.Text = Format((Val(txtCAdvanceTax.Text) * Val(txtQ1Perc.Text) / 100), "#.00")
        txtQ2Amount.Text = Format((Val(txtCAdvanceTax.Text) * Val(txtQ2Perc.Text) / 100) - Val(txtQ1Deposite.Text), "#.00")
        txtQ3Amount.Text = Format((Val(txtCAdvanceTax.Text) * Val(txtQ3Perc.Text) / 100) - (Val(txtQ1Deposite.Text) + Val(txtQ2Deposite.Text)), "#.00")
        txtQ4Amount.Text = Format((Val(txtCAdvanceTax.Text) * Val(txtQ4Perc.Text) / 100) - (Val(txtQ1Deposite.Text) + Val(txtQ2Deposite.Text) + Val(txtQ3Deposite.Text)), "#.00")
        txtPending.Text = Format((Val(txtCAdvanceTax.Text) - (Val(txtQ1Deposite.Text) + Val(txtQ2Deposite.Text) + Val(txtQ3Deposite.Text) + Val(txtQ4Deposite.Text))), "#.00")
    End Sub

    ''' <summary>
    ''' Only the tax and deposit handlers call Calculate, so editing a sale or profit box alone does
    ''' not refresh the margins.
    ''' </summary>
    Private Sub txtCAdvanceTax_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCAdvanceTax.TextChanged
        Call Calculate()
    End Sub

    Private Sub txtQ1Deposite_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtQ1Deposite.TextChanged
        Call Calculate()
    End Sub

    Private Sub txtQ2Deposite_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtQ2Deposite.TextChanged
        Call Calculate()
    End Sub

    Private Sub txtQ3Deposite_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtQ3Deposite.TextChanged
        Call Calculate()
    End Sub

    Private Sub txtQ4Deposite_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtQ4Deposite.TextChanged
        Call Calculate()
    End Sub

    ''' <summary>
    ''' Prints the company and advance tax rows EditVoucher loaded, through the print options.
    ''' </summary>
    Private Sub PrintToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        ' Nothing is printed until EditVoucher has filled ds. The report file is read from the
        ' Reports folder under the startup path, and the output name gets a timestamp suffix.
        If ds Is Nothing Then Exit Sub
        ShowReportWithDataSet(System.Windows.Forms.Application.StartupPath & "\Reports\rptAdvanceTax.rpt", ds.Tables(0), "AdvanceTax" & GetCurrentDateTimeWithoutSpace())
    End Sub
End Class
