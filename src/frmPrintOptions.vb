''' <summary>
''' Lets the user pick one of seven output choices. Each button stores its matching
''' Connection.vCRType value in the shared field Connection.vWhatShouldIDo and then closes the form.
''' The choice lives in that shared field rather than on the form, so it can still be read after the
''' form is gone. Closing the window any other way assigns nothing and leaves whatever value
''' vWhatShouldIDo already held.
''' </summary>
Public Class frmPrintOptions

    Private Sub cmdView_Click(sender As Object, e As EventArgs) Handles cmdView.Click
        Connection.vWhatShouldIDo = Connection.vCRType.View
        Me.Close()
    End Sub

    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        Connection.vWhatShouldIDo = Connection.vCRType.Print
        Me.Close()
    End Sub

    Private Sub cmdExcel_Click(sender As Object, e As EventArgs) Handles cmdExcel.Click
        Connection.vWhatShouldIDo = Connection.vCRType.Excel
        Me.Close()
    End Sub

    Private Sub cmdMAil_Click(sender As Object, e As EventArgs) Handles cmdMAil.Click
        Connection.vWhatShouldIDo = Connection.vCRType.MAIL
        Me.Close()
    End Sub

    Private Sub cmdPDF_Click(sender As Object, e As EventArgs) Handles cmdPDF.Click
        Connection.vWhatShouldIDo = Connection.vCRType.PDF
        Me.Close()
    End Sub

    Private Sub cmdWord_Click(sender As Object, e As EventArgs) Handles cmdWord.Click
        Connection.vWhatShouldIDo = Connection.vCRType.WORD
        Me.Close()
    End Sub

    Private Sub cmdExcelOnlyData_Click(sender As Object, e As EventArgs) Handles cmdExcelOnlyData.Click
        Connection.vWhatShouldIDo = Connection.vCRType.EXCEL_ONLY_DATA
        Me.Close()
    End Sub
End Class
