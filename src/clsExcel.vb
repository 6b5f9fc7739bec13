''' <summary>
''' Drives Excel through COM interop to write workbooks in the xlWorkbookNormal format. One method
''' saves an empty workbook under a given name. The other pastes whatever is on the clipboard into
''' cell A1 of a fresh sheet, formats it, saves it under a time-stamped name in a temp folder and
''' opens that file. Both start their own Excel instance and quit it when done. Each COM object is
''' handed to a shared helper that releases it and forces a garbage collection so the Excel process
''' can exit.
''' </summary>
Public Class clsExcel
    Sub CreateNewFileExcel(ByVal vFileName As String)
        Dim missing As Object
        Dim excel As Microsoft.Office.Interop.Excel.Application
        Dim workbook As Microsoft.Office.Interop.Excel.Workbook
        Dim worksheet As Microsoft.Office.Interop.Excel.Worksheet

        excel = New Microsoft.Office.Interop.Excel.Application
        If excel Is Nothing Then
            System.Windows.Forms.MessageBox.Show("Excel is not properly installed!!")
            Exit Sub
        End If

        missing = System.Reflection.Missing.Value
        workbook = excel.Workbooks.Add(missing)

        worksheet = CType(workbook.Sheets("sheet1"), Microsoft.Office.Interop.Excel.Worksheet)

        worksheet.Cells(1, 1) = ""


        workbook.SaveAs(vFileName, Microsoft.Office.Interop.Excel.XlFileFormat.xlWorkbookNormal, missing, missing, missing, missing, Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlExclusive, missing, missing, missing, missing, missing)
        workbook.Close(True, missing, missing)
        excel.Quit()

        releaseObject(worksheet)
        releaseObject(workbook)
        releaseObject(excel)
    End Sub

    Sub ExporttoExcelFile()
        Dim missing As Object
        Dim range As Microsoft.Office.Interop.Excel.Range
        Dim excel As Microsoft.Office.Interop.Excel.Application
        Dim workbook As Microsoft.Office.Interop.Excel.Workbook
        Dim worksheet As Microsoft.Office.Interop.Excel.Worksheet

        excel = New Microsoft.Office.Interop.Excel.Application
        If excel Is Nothing Then
            System.Windows.Forms.MessageBox.Show("Excel is not properly installed!!")
            Exit Sub
        End If

        missing = System.Reflection.Missing.Value
        Dim vExportFileName As String = ""
        Try
            workbook = excel.Workbooks.Add(missing)

            '//specify your Excel worksheetname here 
            worksheet = CType(workbook.Sheets("sheet1"), Microsoft.Office.Interop.Excel.Worksheet)

            ' Paste puts the clipboard contents at the current selection, so A1 is selected first.
            ' The caller must have copied the data to the clipboard before calling this method.
            workbook.Worksheets(1).Range("A1").Select()


            workbook.Worksheets(1).Paste()
            worksheet.Columns.EntireColumn.AutoFit()
            With workbook.Worksheets(1).Range("A1")

                .BorderAround(Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous, Microsoft.Office.Interop.Excel.XlBorderWeight.xlMedium, Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic, Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic)
            End With


            ' The whole of row 7 is made bold, wherever the pasted data ends.
            range = worksheet.Range("A7", missing)
            range.EntireRow.Font.Bold = True

            If System.IO.Directory.Exists(Connection.tempPathForExcel) = False Then
                System.IO.Directory.CreateDirectory(Connection.tempPathForExcel)
            End If
            ' tempPathForExcel is joined with no separator, so it must end with one. The name only
            ' changes once a second, so two exports within the same second get the same file name.
            vExportFileName = Connection.tempPathForExcel + "Elririo" & Format(Now, "ddMMyyyyHHmmss") & "File.xls"
            workbook.SaveAs(vExportFileName, Microsoft.Office.Interop.Excel.XlFileFormat.xlWorkbookNormal, missing, missing, missing, missing, Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlExclusive, missing, missing, missing, missing, missing)
            workbook.Close(True, missing, missing)
        Catch
            ' On failure the workbook is closed without saving and the error is rethrown. Finally
            ' still quits Excel and releases the COM objects.
            If workbook IsNot Nothing Then workbook.Close(False, missing, missing)
            Throw
        Finally
            excel.Quit()

            releaseObject(range)
            releaseObject(worksheet)
            releaseObject(workbook)
            releaseObject(excel)
        End Try
        ' Process.Start on a file path opens it with the program Windows associates with its
        ' extension. It runs only after a successful save, because a failure rethrows before
        ' reaching this line.
        Process.Start(vExportFileName)

    End Sub
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            ' Forcing a collection after each release lets the runtime drop remaining wrappers
            ' around the COM objects, so the Excel process can end.
            GC.Collect()
        End Try
    End Sub
End Class
