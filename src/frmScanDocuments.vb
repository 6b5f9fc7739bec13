' Lets the user scan pages through WIA and combine them into one PDF. On load, the form shows the
' account details and target folder from Connection and lists the names of the attached scanners.
' Scanning fills lstDocuments with the keys of the images clsWiaScanner returns. Selecting an
' entry previews it, and saving writes each listed entry, in list order, as an image in the PDF.
Imports WIA

Public Class frmScanDocuments

    Dim imglst As New ImageList
    Private Sub cmdScanDocuments_Click(sender As Object, e As EventArgs) Handles cmdScanDocuments.Click
        Try
            Dim scan As New clsWiaScanner
            imglst = scan.MultipleScan
            ' Only the image keys go into the list; the preview and PDF handlers load each key as
            ' a file location.
            For [string] As Integer = 0 To imglst.Images.Count - 1
                lstDocuments.Items.Add(imglst.Images.Keys([string]))
            Next
            MsgBox("Done")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub frmScanDocuments_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Me.Dispose()
    End Sub

    Private Sub frmScanDocuments_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            lblAccount.Text = Connection.Current_Scan_Account_Details
            lblPath.Text = Connection.Current_Scan_Account_Path
            imglst.Images.Clear()
            lstDocuments.Items.Clear()
            Dim devMan As New DeviceManager()
            For Each device As DeviceInfo In devMan.DeviceInfos
                ' Other WIA device types, such as cameras, are skipped; only each scanner's "Name"
                ' property is listed.
                If device.Type = WiaDeviceType.ScannerDeviceType Then
                    For Each property1 As WIA.Property In device.Properties
                        If property1.Name = "Name" Then
                            lstDevicelist.Items.Add(property1.Value.ToString())
                        End If
                    Next
                End If
            Next
            If lstDevicelist.Items.Count = 0 Then
                MsgBox("You do not have any WIA devices.")
            Else
                lstDevicelist.SelectedIndex = 0


            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub cmdSaveFiles_Click(sender As Object, e As EventArgs) Handles cmdSaveFiles.Click
        Dim pdfdoc As New iTextSharp.text.Document(iTextSharp.text.PageSize.A4, 5, 5, 5, 5)

        Try

            If lstDocuments.Items.Count > 0 Then
                ' For lblPath "C:\Scans" and txtFileName "inv1" the file is "C:\Scans\inv1.Pdf";
                ' FileMode.Create replaces any existing file.
                iTextSharp.text.pdf.PdfWriter.GetInstance(pdfdoc, New System.IO.FileStream(lblPath.Text & "\" & txtFileName.Text & ".Pdf", IO.FileMode.Create))
                pdfdoc.Open()
                For Int As Integer = 0 To lstDocuments.Items.Count - 1
                    Dim jpg As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(lstDocuments.Items(Int))
                    ' Every image gets the same fixed size, whatever the proportions of the scan.
                    jpg.ScaleAbsolute(600.0F, 850.0F)
                    pdfdoc.Add(jpg)
                Next
            End If
            pdfdoc.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub lstDocuments_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstDocuments.SelectedIndexChanged
        PictureBox1.Load(lstDocuments.SelectedItem.ToString)
    End Sub
End Class
