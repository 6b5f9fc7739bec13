''' <summary>
''' Hands a date back through SelectedDate: Submit stores the picker's value, while Close stores a
''' fixed far-future date.
''' </summary>
Public Class frmDateSelection
    Private Sub cmdSubmit_Click(sender As Object, e As EventArgs) Handles cmdSubmit.Click
        SelectedDate = txtDate.Value
        Me.Close()
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        SelectedDate = CDate("11/11/2099")
        Me.Close()
    End Sub
End Class
