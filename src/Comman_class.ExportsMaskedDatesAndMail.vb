Imports MDIFRM
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.IO
Imports System.Math
Imports System.Net
Imports System.Threading

Partial Public Class Comman_class
    ''' <summary>
    ''' Shared DataSet that GetSpecialPermissions, checkValidFreezeDate, UpdateAutoLockFreezeDate
    ''' and GetWildCardLovSearchStatus each replace with their own query result, so after any of
    ''' them it holds only that call's rows.
    ''' </summary>
    Dim ds As DataSet
    ''' <summary>
    ''' Copies every grid cell into a DataTable whose columns take the grid column names, then
    ''' writes that table through Excel interop into a new workbook, with the names in row 1 and
    ''' data from row 2. The workbook is saved as form_Name plus ".xls" in the startup folder,
    ''' reopened and shown; any exception is reported in a message box.
    ''' </summary>
    Public Sub ExportToExcelFromGrid(ByVal DataGridView1 As DataGridView, ByVal form_Name As String)
        Try
            BUSY()
            Dim vform = form_Name
            ' A grid with no columns or no rows ends the export here, before Excel is started.
            If DataGridView1.Columns.Count = 0 Or DataGridView1.Rows.Count = 0 Then
                Exit Sub
            End If
            Dim ExFileExist As Boolean
            Dim dsGrid As DataSet
            dsGrid = New DataSet
            dsGrid.Tables.Add()
            Dim iCols As Integer, iRows As Integer
            ' The DataTable columns are named from the grid column Name rather than HeaderText, so
            ' these names become the Excel headings.
            For iCols = 0 To DataGridView1.ColumnCount - 1
                dsGrid.Tables(0).Columns.Add(DataGridView1.Columns(iCols).Name)
            Next
            Dim NewRow As DataRow
            For iRows = 0 To DataGridView1.RowCount - 1
                NewRow = dsGrid.Tables(0).NewRow()
                For iCols = 0 To DataGridView1.Columns.Count - 1
                    ' Cells are copied by position, so table column n always holds grid column n.
                    NewRow(iCols) = DataGridView1.Rows(iRows).Cells(iCols).Value
                Next iCols
                dsGrid.Tables(0).Rows.Add(NewRow)
            Next iRows

            'Create an Excel application instance
            Dim excelApp As New Microsoft.Office.Interop.Excel.Application
            Dim excelWorkbook As Microsoft.Office.Interop.Excel.Workbook = excelApp.Workbooks.Add(System.Reflection.Missing.Value)
            'Create a Worksheet object
            Dim excelWorksheet As Microsoft.Office.Interop.Excel.Worksheet = CType(excelWorkbook.ActiveSheet, Microsoft.Office.Interop.Excel.Worksheet)

            Dim table As DataTable = dsGrid.Tables(0)
            Dim dataColumn As DataColumn
            Dim dataRow As DataRow
            Dim columnIndex As Integer = 0
            Dim rowIndex As Integer = 0

            ' Excel cell indices start at 1, so columnIndex is increased before it is used, and
            ' the headings fill row 1.
            For Each dataColumn In table.Columns
                columnIndex = columnIndex + 1
                excelApp.Cells(1, columnIndex) = dataColumn.ColumnName
            Next

            For Each dataRow In table.Rows
                rowIndex = rowIndex + 1
                columnIndex = 0
                For Each dataColumn In table.Columns
                    columnIndex = columnIndex + 1
                    ' Table row n is written to Excel row n + 1, below the headings; for example,
                    ' the first data row (rowIndex 1) goes to row 2.
                    excelApp.Cells(rowIndex + 1, columnIndex) = dataRow(dataColumn.ColumnName)
                Next
            Next
            ' For example, form_Name "frmSales" gives StartupPath\frmSales.xls. An existing file
            ' with that name is deleted before the workbook is saved over it.
            Dim path As String = Application.StartupPath & "\" & vform & ".xls"
            If System.IO.File.Exists(path) Then
                System.IO.File.Delete(path)
            End If
            excelWorksheet.Columns.AutoFit()

            ExFileExist = False
            ' This probe creates the file and deletes it again. Any exception here is caught, and
            ' the export still goes on to SaveAs.
            Try
                Dim strm As System.IO.FileStream = System.IO.File.OpenWrite(path)
                strm.Close()
                System.IO.File.Delete(path)
            Catch ex As Exception
                ExFileExist = False
            End Try
            ' The workbook is saved to path, then the same file is opened again in the same Excel
            ' instance before Excel is made visible.
            excelWorkbook.SaveAs(path)
            excelApp.Workbooks.Open(path)
            excelApp.Visible = True
            ' The normal cursor is restored here only when the export succeeds; otherwise control
            ' goes to the message box.
            FREE()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Colours each label green when GetFormPermission grants the matching right (ADD, EDIT or
    ''' DELETE) on formname, and light coral when it does not; "N" is passed unchanged to every
    ''' check.
    ''' </summary>
    Public Sub FormPermissions(ByVal formname As String, ByVal LableAdd As Label, ByVal LableEdit As Label, ByVal LableDelete As Label)
        Dim flag As Boolean


        flag = comman_cls_obj.GetFormPermission("ADD", formname, "N")
        If flag = True Then
            LableAdd.ForeColor = Color.SeaGreen
        Else
            LableAdd.ForeColor = Color.LightCoral
        End If

        flag = comman_cls_obj.GetFormPermission("EDIT", formname, "N")
        If flag = True Then
            LableEdit.ForeColor = Color.SeaGreen
        Else
            LableEdit.ForeColor = Color.LightCoral
        End If

        flag = comman_cls_obj.GetFormPermission("DELETE", formname, "N")
        If flag = True Then
            LableDelete.ForeColor = Color.SeaGreen
        Else
            LableDelete.ForeColor = Color.LightCoral
        End If
    End Sub
    ''' <summary>
    ''' Uses the same green and coral scheme as FormPermissions, but checks five rights through
    ''' GetFormPermissionWithPrint, each shown on its own label, adding EditBeforePrint and
    ''' DeleteBeforePrint.
    ''' </summary>
    Public Sub FormPermissionsWithPrint(ByVal formname As String, ByVal LableAdd As Label, ByVal LableEditBeforePrint As Label, _
                          ByVal LableEdit As Label, ByVal LableDeleteBeforePrint As Label, ByVal LableDelete As Label)
        Dim flag As Boolean
        flag = comman_cls_obj.GetFormPermissionWithPrint("ADD", formname, "N")
        If flag = True Then
            LableAdd.ForeColor = Color.SeaGreen
        Else
            LableAdd.ForeColor = Color.LightCoral
        End If

        flag = comman_cls_obj.GetFormPermissionWithPrint("EditBeforePrint", formname, "N")
        If flag = True Then
            LableEditBeforePrint.ForeColor = Color.SeaGreen
        Else
            LableEditBeforePrint.ForeColor = Color.LightCoral
        End If


        flag = comman_cls_obj.GetFormPermissionWithPrint("EDIT", formname, "N")
        If flag = True Then
            LableEdit.ForeColor = Color.SeaGreen
        Else
            LableEdit.ForeColor = Color.LightCoral
        End If

        flag = comman_cls_obj.GetFormPermissionWithPrint("DeleteBeforePrint", formname, "N")
        If flag = True Then
            LableDeleteBeforePrint.ForeColor = Color.SeaGreen
        Else
            LableDeleteBeforePrint.ForeColor = Color.LightCoral
        End If

        flag = comman_cls_obj.GetFormPermissionWithPrint("DELETE", formname, "N")
        If flag = True Then
            LableDelete.ForeColor = Color.SeaGreen
        Else
            LableDelete.ForeColor = Color.LightCoral
        End If
    End Sub
    ''' <summary>
    ''' BUSY and FREE only switch the current cursor; ExportToExcelFromGrid calls BUSY at its start
    ''' and FREE when it finishes.
    ''' </summary>
    Public Sub BUSY()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
    End Sub
    Public Sub FREE()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Builds SELECT ISNULL(MAX(field),0) and runs it on the caller's command; only CommandText and
    ''' CommandType are replaced. vWhere is appended as is, so it must carry its own WHERE keyword,
    ''' or be empty. An empty table returns 0 instead of NULL, and a highest value of 41 returns 41.
    ''' </summary>
    Public Function GET_MAX_ID_CMD(ByVal vTableName As String, ByVal vFieldNAme As String, ByVal vWhere As String, ByVal vcmd As SqlCommand) As Long
        Dim dtamax As SqlDataAdapter
        Dim dtsmax As DataSet
        Dim vInvNo As Long = 0
        Dim str_qry As String
        str_qry = " SELECT ISNULL(MAX (" & vFieldNAme & "),0) iSNO FROM " & vTableName & " " & vWhere

        vcmd.CommandText = str_qry
        vcmd.CommandType = System.Data.CommandType.Text

        dtsmax = New DataSet

        dtsmax = Return_DataSet_Conn(vcmd)
        ' The query aliases the column as iSNO, and looking it up as "iSNo" still works because
        ' DataTable column lookup falls back to a case-insensitive match.
        vInvNo = dtsmax.Tables(0).Rows(0)("iSNo")

        dtamax = Nothing
        dtsmax = Nothing
        Return vInvNo

    End Function
    ''' <summary>
    ''' Returns the box text as a DateTime when IsDate accepts it. Otherwise it returns 1 January
    ''' 1900, for example for an unfilled mask such as "__/__/____", and checkValidFreezeDate also
    ''' reads that year as "no date".
    ''' </summary>
    Function getDateFromMaskEditBox(ByVal vMaskEdit As MaskedTextBox) As DateTime
        If IsDate(vMaskEdit.Text) = True Then
            Return vMaskEdit.Text
        Else
            Return "1/1/1900"
        End If
    End Function
    ''' <summary>
    ''' Adds an editable masked column 80 pixels wide. In the mask ##/##/#### each # is an optional
    ''' digit, so the cell can be left partly filled, and the day or month order is not fixed by
    ''' this code.
    ''' </summary>
    Public Sub AddGridMaskedDateCol(ByVal vGrid As DataGridView, ByVal vColName As String, ByVal vColCaption As String)
        'DataGridView Date Setting Copied
        Dim dvmemofrmDate As New DataGridViewMaskedEditColumn()
        dvmemofrmDate.Name = vColName '"frmDate"
        dvmemofrmDate.HeaderText = vColCaption '"From Date"
        dvmemofrmDate.Width = 80
        dvmemofrmDate.ReadOnly = False
        dvmemofrmDate.Mask = "##/##/####"
        vGrid.Columns.Add(dvmemofrmDate)
        'DataGridView Date Setting Copied

    End Sub
    ''' <summary>
    ''' Adds an editable masked column 50 pixels wide. In the mask 00:00 each 0 is a required digit,
    ''' so all four must be typed, but nothing here checks the hour or minute range.
    ''' </summary>
    Public Sub AddGridMaskedTimeCol(ByVal vGrid As DataGridView, ByVal vColName As String, ByVal vColCaption As String)
        'DataGridView Time Setting Copied

        Dim mskedTime As New DataGridViewMaskedEditColumn()
        mskedTime.Name = vColName '"Time24Hr"
        mskedTime.HeaderText = vColCaption '"Time"
        mskedTime.Width = 50
        mskedTime.ReadOnly = False
        mskedTime.Mask = "00:00"
        'DataGridView Time Setting Copied

        vGrid.Columns.Add(mskedTime)

    End Sub
    ''' <summary>
    ''' The value is read with its slashes removed and then trimmed. If nothing is left, as with "
    ''' /  /    ", a critical message is shown and the cell is cleared. Otherwise Reg_Exp_Date must
    ''' match the raw value, and when it does not, the cell is cleared, selected and a Left key
    ''' press is queued.
    ''' </summary>
    Public Sub CheckMaskDate(ByVal vGrid As DataGridView, ByVal vCol As Integer, ByVal vRow As Integer, ByVal vMsg As String)

        If Not String.IsNullOrEmpty(Convert.ToString(vGrid(vCol, vRow).Value).Replace("/", "").Trim()) Then

            'Check the masked text to see if it is a valid date
            If Not Reg_Exp_Date.IsMatch(vGrid(vCol, vRow).Value.ToString()) Then
                MsgBox(vMsg, MsgBoxStyle.Information)
                vGrid(vCol, vRow).Value = ""
                vGrid(vCol, vRow).Selected = True
                ' SendKeys.Send sends the Left key to the active control, so the cell has to be
                ' focused at this point for the key to reach it.
                SendKeys.Send("{left}")
            End If
        Else
            MsgBox(vMsg, MsgBoxStyle.Critical)
            vGrid(vCol, vRow).Value = ""
        End If
    End Sub
    ''' <summary>
    ''' Returns True when at least one row links CURRENT_USER_ID to a permission whose Tag equals
    ''' vTag, with any single quotes doubled. With no rows it returns False, and it shows vMsg only
    ''' when vMsg is not empty.
    ''' </summary>
    Public Function GetSpecialPermissions(ByVal vTag As String, Optional ByVal vMsg As String = "") As Boolean
        Dim str As String
        str = " Select * From SpecialPermissionsAllowed p left outer join SpecialPermissionsMaster s on p.PermissionID = s.Sno " & _
                " Where p.UserID = " & CURRENT_USER_ID & " and s.Tag = '" & Replace(vTag, "'", "''") & "'"
        ds = New DataSet
        ds = comman_cls_obj.Return_DataSet(str)
        If ds.Tables(0).Rows.Count = 0 Then
            GetSpecialPermissions = False
            If vMsg <> "" Then
                MsgBox(vMsg, MsgBoxStyle.Information)
            End If
        Else
            GetSpecialPermissions = True
        End If
    End Function
    ''' <summary>
    ''' Returns False and shows vMsg only when the query gives a freeze date whose year is not 1900
    ''' and the voucher date falls on or before it. It returns True when an active exclusive open
    ''' date exists for this user, form and day, when there is no row, or after an exception.
    ''' </summary>
    Public Function checkValidFreezeDate(ByVal vFormName As String, ByVal vVoucherDate As Date, ByVal vMsg As String) As Boolean
        Dim strsql As String
        Dim CheckFreezDate As Boolean = True
        Try
            ' One batch chooses between two results. If the user has no active exclusive date for
            ' this form on the voucher day, it returns the form's freeze dates tagged 'freezed
            ' date'; otherwise it returns the exclusive date tagged 'open date'. Dates are written
            ' as MM/dd/yyyy.
            strsql = " If not exists (Select g.* From ExclusiveDateMaster g left outer join GALMenu m on g.MenuID = m.MenuMasterID " & _
                    " Where g.ExclusiveDate in ('" & vVoucherDate.ToString("MM/dd/yyyy") & "') and m.ObjectName = '" & Replace(vFormName, "'", "''") & "' " & _
                    " and g.Activate = 1 and g.UserID = " & CURRENT_USER_ID & " ) " & _
                    " Begin " & _
                        " Select 'freezed date' dateType, f.FreezeDate as Date " & _
                        " From galFreezingDates f left outer join GALMenu m on f.MenuMasterID = m.MenuMasterID " & _
                        " Where m.ObjectName = '" & Replace(vFormName, "'", "''") & "' " & _
                    " end else " & _
                    " Select 'open date' datetype, g.ExclusiveDate as  Date From ExclusiveDateMaster g left outer join GALMenu m on g.MenuID = m.MenuMasterID " & _
                    " Where g.ExclusiveDate in ('" & vVoucherDate.ToString("MM/dd/yyyy") & "') and m.ObjectName = '" & Replace(vFormName, "'", "''") & "' " & _
                    " and g.Activate = 1 and g.UserID = " & CURRENT_USER_ID
            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(strsql)
            If ds.Tables(0).Rows.Count <> 0 Then
                ' Only the first row is checked. For example, with a freeze date of 31 March, a
                ' voucher dated 31 March is refused because only the date parts are compared,
                ' while one dated 1 April passes.
                If Convert.ToDateTime(comman_cls_obj.dsvalue(ds, 0, "Date", 0)).Year <> 1900 Then
                    If cc.dsvalue(ds, 0, "Datetype", 0) <> "open date" Then
                        If vVoucherDate.Date <= Convert.ToDateTime(comman_cls_obj.dsvalue(ds, 0, "Date", 0)).Date Then
                            CheckFreezDate = False
                            MsgBox(vMsg, MsgBoxStyle.Critical)
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return CheckFreezDate
    End Function
    ''' <summary>
    ''' Moves the form's freeze date to vFDate minus AutoClosingDays days; for example, 10 April
    ''' with 3 closing days gives 7 April. Only the first matching galFreezingDates row is updated,
    ''' chosen by its sno, and when no row matches nothing changes.
    ''' </summary>
    Public Sub UpdateAutoLockFreezeDate(ByVal vFormName As String, ByVal vFDate As Date)
        Dim strsql As String
        Try
            strsql = " Select f.FreezeDate,f.ExclusiveOpenDate,f.AutoClosingDays,f.sno " & _
                " From galFreezingDates f left outer join GALMenu m on f.MenuMasterID = m.MenuMasterID " & _
                " Where m.ObjectName = '" & Replace(vFormName, "'", "''") & "'"
            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(strsql)
            If ds.Tables(0).Rows.Count <> 0 Then
                Dim vNewD As Date
                ' ToOADate gives a day count, and subtracting the closing days from it and
                ' converting back keeps vFDate's time of day. Val turns an empty or non-numeric
                ' AutoClosingDays into 0, which leaves the date unchanged.
                vNewD = DateTime.FromOADate(vFDate.ToOADate.ToString - Val(dsvalue(ds, 0, "AutoClosingDays", 0)))
                strsql = " Update galFreezingDates Set FreezeDate = '" & Format(vNewD, "MM/dd/yyyy") & "' Where sno = " & dsvalue(ds, 0, "sno", 0)
                Execute_Scalar(strsql)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Colours a single cell, found by its row index and column name, through that cell's own
    ''' style.
    ''' </summary>
    Public Sub grdCellColor(ByVal vGrd As DataGridView, ByVal vRow As Integer, ByVal vCol As String, ByVal vBackColor As System.Drawing.Color, ByVal vForeColor As System.Drawing.Color)
        vGrd.Rows(vRow).Cells(vCol).Style.BackColor = vBackColor
        vGrd.Rows(vRow).Cells(vCol).Style.ForeColor = vForeColor
    End Sub
    ''' <summary>
    ''' When Underline is set, the column's whole default font is replaced with 8.25-point Microsoft
    ''' Sans Serif underlined. ForeColor changes only when NewColor is True, while BackColor is
    ''' always applied.
    ''' </summary>
    Public Sub grdColColorAndUnderline(ByVal vGrd As DataGridView, ByVal vCol As String, ByVal Underline As Boolean, _
                                       ByVal NewColor As Boolean, ByVal ColorName As System.Drawing.Color, ByVal BackColor As System.Drawing.Color)
        If Underline = True Then
            vGrd.Columns(vCol).DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline)
        End If
        If NewColor = True Then
            vGrd.Columns(vCol).DefaultCellStyle.ForeColor = ColorName
        End If
        vGrd.Columns(vCol).DefaultCellStyle.BackColor = BackColor

    End Sub
    ''' <summary>
    ''' Sets the colours through the row's default style, so cells that have their own style colours
    ''' keep them.
    ''' </summary>
    Public Sub grdRowColorAndFontColor(ByVal vGrd As DataGridView, ByVal vRow As Integer, ByVal vRowBackColor As System.Drawing.Color, ByVal vRowFontColor As System.Drawing.Color)
        vGrd.Rows(vRow).DefaultCellStyle.BackColor = vRowBackColor
        vGrd.Rows(vRow).DefaultCellStyle.ForeColor = vRowFontColor
    End Sub
    ''' <summary>
    ''' Stores the host name in SYSTEM_NAME and returns it. IP_ADDRESS gets the last resolved
    ''' address whose text starts with "192", and it keeps its earlier value when no address
    ''' matches.
    ''' </summary>
    Public Function getSystemInfo() As String
        SYSTEM_NAME = System.Net.Dns.GetHostName()
        Dim ipHost As IPHostEntry = Dns.GetHostEntry(SYSTEM_NAME)
        Dim ipAddr() As IPAddress = ipHost.AddressList

        For Each ip As IPAddress In ipAddr
            If ip.ToString.Substring(0, 3) = "192" Then
                IP_ADDRESS = ip.ToString
            End If
        Next

        Return SYSTEM_NAME
    End Function
    ''' <summary>
    ''' Selects the whole text of the box, from position 0 to its current length.
    ''' </summary>
    Public Sub SelectText(ByVal vTextBox As TextBox)
        vTextBox.SelectionStart = 0
        vTextBox.SelectionLength = vTextBox.TextLength
    End Sub
    ''' <summary>
    ''' Sends the message with an HTTP GET. The message text is URL-escaped, but MobileNo is
    ''' inserted exactly as given. The timeout of 500000 ms is 500 seconds; the response is closed
    ''' without being read, and failures only show a message box.
    ''' </summary>
    Public Sub SendSMS(ByVal MobileNo As String, ByVal MsgDetail As String, Optional ByVal SuccMsg As Boolean = False)
        Try
            Dim request As System.Net.HttpWebRequest
            Dim response As System.Net.HttpWebResponse = Nothing
            Dim url As String = "http://203.0.113.10/send.php?usr=YOUR_SMS_USER&pwd=YOUR_SMS_PASSWORD&ph=" & MobileNo & "&sndr=YOUR_SENDER_ID&text=" & Uri.EscapeDataString(MsgDetail)
            request = DirectCast(System.Net.WebRequest.Create(url), System.Net.HttpWebRequest)
            request.Timeout = 500000
            response = DirectCast(request.GetResponse(), System.Net.HttpWebResponse)
            response.Close()
            If SuccMsg = True Then
                MsgBox("SMS Send Sucessfully.", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Public Sub SendMail(ByVal sFrom As String, ByVal sTo As String, ByVal sSubject As String, ByVal sBody As String, ByVal vAnyAttachment As Boolean, ByVal EmailAttachmentPath As String, _
                        ByVal vIncludeFromAsCC As Boolean, ByVal vCC As String)
        Dim strFrom As String
        Dim sqlDta As DataSet
        Dim mailMsg As System.Net.Mail.MailMessage
        Dim mailClient As System.Net.Mail.SmtpClient
        Dim eachTo() As String

        Try
            strFrom = " Select * From teraMailIDs where teraMailID = '" & Replace(sFrom, "'", "''") & "' "
            sqlDta = New DataSet
            sqlDta = Return_DataSet(strFrom)
            If sqlDta.Tables(0).Rows.Count <> 0 Then
                mailClient = New System.Net.Mail.SmtpClient
                mailClient.Credentials = New System.Net.NetworkCredential(dsvalue(sqlDta, 0, "UserName", 0), dsvalue(sqlDta, 0, "Password", 0))
                mailClient.Host = dsvalue(sqlDta, 0, "SMTPServer", 0)
                mailClient.Port = dsvalue(sqlDta, 0, "SMTPPort", 0)

                ' An SSL value of 1 turns encryption on; any other value turns it off.
                If dsvalue(sqlDta, 0, "SSL", 0) = 1 Then
                    mailClient.EnableSsl = True
                Else
                    mailClient.EnableSsl = False
                End If

                mailMsg = New System.Net.Mail.MailMessage
                ' The Finally disposes the message, which also releases any attachment file, and
                ' the client, whether Send succeeds or throws. An exception still goes on to the
                ' outer message box.
                Try
                mailMsg.From = New System.Net.Mail.MailAddress(sFrom)

                eachTo = sTo.Split(";")
                For Each Email As String In eachTo
                    If Email.Trim() <> "" Then
                        mailMsg.To.Add(New System.Net.Mail.MailAddress(Email.Trim()))
                    End If
                Next

                mailMsg.Subject = sSubject
                mailMsg.Body = sBody

                If vAnyAttachment = True Then
                    Dim EmailAttachment As New System.Net.Mail.Attachment(EmailAttachmentPath)
                    mailMsg.Attachments.Add(EmailAttachment)
                End If
                If vIncludeFromAsCC = True Then
                    mailMsg.CC.Add(sFrom)
                End If
                ' MailAddressCollection.Add accepts a comma-separated list, so vCC can name
                ' several addresses.
                If vCC <> "" Then
                    mailMsg.CC.Add(vCC)
                End If
                ' The server is asked to report only delivery failures, and replies go to the
                ' sender address.
                mailMsg.DeliveryNotificationOptions = System.Net.Mail.DeliveryNotificationOptions.OnFailure
                mailMsg.ReplyToList.Add(sFrom)

                mailClient.Send(mailMsg)
                Finally
                mailMsg.Dispose()
                mailClient.Dispose()
                End Try
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns "Y" or "N" from the WildCardSearch column of the first UserWiseLovStatus row for the
    ''' current user, form and LOV. It returns "" when there is no row, when the value is anything
    ''' else, or after an exception.
    ''' </summary>
    Public Function GetWildCardLovSearchStatus(ByVal FormName As String, ByVal LovName As String) As String
        GetWildCardLovSearchStatus = ""
        Dim strsqlwc As String
        Try
            strsqlwc = " SELECT * FROM UserWiseLovStatus u  left outer join GALMenu m on u.MenuID = m.MenuMasterID " & _
                       " left outer join LovMaster l on u.LovID = l.Sno " & _
                     " Where U.UserID = " & CURRENT_USER_ID & " and m.ObjectName = '" & Replace(FormName, "'", "''") & "' and l.LovName = '" & Replace(LovName, "'", "''") & "'"
            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(strsqlwc)
            If ds.Tables(0).Rows.Count <> 0 Then
                If comman_cls_obj.dsvalue(ds, 0, "WildCardSearch", 0) = "Y" Then
                    GetWildCardLovSearchStatus = "Y"
                ElseIf comman_cls_obj.dsvalue(ds, 0, "WildCardSearch", 0) = "N" Then
                    GetWildCardLovSearchStatus = "N"
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

End Class
