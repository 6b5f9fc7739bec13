''' <summary>
''' On load, calls Zoom with 130 on CR before the form first appears.
''' </summary>
Public Class frmViewer

    Private Sub frmViewer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CR.Zoom(130)
    End Sub

End Class
