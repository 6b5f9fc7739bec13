' Writes per-user form permission rows (add, edit, delete and display permissions plus form and
' menu data) through a caller-supplied SqlCommand. Here each method names its own stored procedure
' instead of taking one from the caller. All three follow the same pattern: reset the command,
' bind the property object's values and execute. On any error they show a message box naming the
' operation and then rethrow.
Imports System.Data.SqlClient
Namespace galUserManagement
Public Class cls_galUserManagement
    Sub Insert(ByVal obj As cls_galUserManagement_Prp, ByVal cmd As SqlCommand)
        Try
            cmd.CommandText = "UserManagement_Insert"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Clear()
            ' Insert binds every value except @Sno, which Update and Delete use to pick the row.
            cmd.Parameters.AddWithValue("@UserID", obj.pUserID)
            cmd.Parameters.AddWithValue("@FormCaption", obj.pFormCaption)
            cmd.Parameters.AddWithValue("@AddAllow", obj.pAddAllow)
            cmd.Parameters.AddWithValue("@EditAllow", obj.pEditAllow)
            cmd.Parameters.AddWithValue("@EditBeforePrintAllow", obj.pEditBeforePrintAllow)
            cmd.Parameters.AddWithValue("@DeleteAllow", obj.pDeleteAllow)
            cmd.Parameters.AddWithValue("@DeleteBeforePrintAllow", obj.pDeleteBeforePrintAllow)
            cmd.Parameters.AddWithValue("@DisplayAllow", obj.pDisplayAllow)
            cmd.Parameters.AddWithValue("@FormName", obj.pFormName)
            cmd.Parameters.AddWithValue("@AllowUserID", obj.pAllowUserID)
            cmd.Parameters.AddWithValue("@MenuMasterID", obj.pMenuMasterID)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' The failure is shown in a message box and then rethrown, so the caller can roll back
            ' its transaction.
            MsgBox(ex.Message & vbCrLf & "Error during Insert in UserManagement")
            Throw
        End Try
    End Sub

    Sub Update(ByVal obj As cls_galUserManagement_Prp, ByVal cmd As SqlCommand)
        Try
            cmd.CommandText = "UserManagement_Update"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Clear()
            ' Update sends the same eleven values as Insert, plus @Sno to identify the row being
            ' changed.
            cmd.Parameters.AddWithValue("@Sno", obj.pSno)
            cmd.Parameters.AddWithValue("@UserID", obj.pUserID)
            cmd.Parameters.AddWithValue("@FormCaption", obj.pFormCaption)
            cmd.Parameters.AddWithValue("@AddAllow", obj.pAddAllow)
            cmd.Parameters.AddWithValue("@EditAllow", obj.pEditAllow)
            cmd.Parameters.AddWithValue("@EditBeforePrintAllow", obj.pEditBeforePrintAllow)
            cmd.Parameters.AddWithValue("@DeleteAllow", obj.pDeleteAllow)
            cmd.Parameters.AddWithValue("@DeleteBeforePrintAllow", obj.pDeleteBeforePrintAllow)
            cmd.Parameters.AddWithValue("@DisplayAllow", obj.pDisplayAllow)
            cmd.Parameters.AddWithValue("@FormName", obj.pFormName)
            cmd.Parameters.AddWithValue("@AllowUserID", obj.pAllowUserID)
            cmd.Parameters.AddWithValue("@MenuMasterID", obj.pMenuMasterID)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' The message box blocks until it is dismissed, so the rethrow reaches the caller only
            ' after the user closes it.
            MsgBox(ex.Message & vbCrLf & "Error during Update in UserManagement")
            Throw
        End Try
    End Sub

    Sub Delete(ByVal obj As cls_galUserManagement_Prp, ByVal cmd As SqlCommand)
        Try
            ' Each method hard-codes its procedure name, and Delete's name carries the gal prefix
            ' while those of Insert and Update do not.
            cmd.CommandText = "galUserManagement_Delete"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Clear()
            ' Only @Sno is bound for delete, and the other properties are ignored.
            cmd.Parameters.AddWithValue("@Sno", obj.pSno)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Error during Delete in UserManagement")
            Throw
        End Try
    End Sub
End Class
End Namespace
