Imports System.Data.SqlClient
Imports ReturnManagement

''' <summary>
''' Tests the shared data layer directly against the database. A joined query must fill typed
''' columns, and a stored procedure run inside a transaction must return its output ID yet leave
''' nothing after rollback. A bad statement must surface the server's error.
''' </summary>
Public Class DatabaseTests
    <Fact>
    Public Sub JoinFillsTypedColumns()
        Using New Harness()
            ' The two tables are joined with no condition between them, and only row 0 is read.
            Dim ds = Connection.comman_cls_obj.Return_DataSet("SELECT u.SNo, u.UserName, f.YearFrom FROM Users u, FinancialYearMaster f WHERE u.UserName = 'admin'")
            Dim row = ds.Tables(0).Rows(0)
            Assert.IsType(Of Integer)(row("SNo"))
            Assert.IsType(Of String)(row("UserName"))
            Assert.IsType(Of Date)(row("YearFrom"))
        End Using
    End Sub

    <Fact>
    Public Sub ProcedureGivesBackItsOutputAndRollbackLeavesNoRow()
        Using New Harness()
            Connection.comman_cls_obj.connectionString(Connection.conn)
            ' BeginTransaction needs an open connection, and the call above prepares
            ' Connection.conn for it.
            Dim trans = Connection.conn.BeginTransaction()
            Dim cmd As New SqlCommand("BankMaster_InsertUpdate", Connection.conn, trans) With {.CommandType = CommandType.StoredProcedure}
            For Each p In {"@Name", "@BankSite", "@IDTag", "@PasswordTag", "@LoginTag"}
                cmd.Parameters.AddWithValue(p, "Rolled Back Bank")
            Next
            cmd.Parameters.AddWithValue("@Sno", 0)
            cmd.Parameters.AddWithValue("@EnterByUserID", 1)
            cmd.Parameters.AddWithValue("@LastModifiedByUserID", 1)
            cmd.Parameters.AddWithValue("@EnteredON", Date.Now)
            cmd.Parameters.AddWithValue("@LastModifiedON", Date.Now)
            ' The output parameter holds the new row's SNo after the call.
            cmd.Parameters.Add("@ScopeID", SqlDbType.Int).Direction = ParameterDirection.Output
            cmd.ExecuteNonQuery()
            Dim id As Integer = cmd.Parameters("@ScopeID").Value
            ' The count runs through cmd, so on the same transaction, where the uncommitted row is
            ' visible.
            Assert.Equal(1, Connection.comman_cls_obj.Execute_Scalar_Conn(cmd, "SELECT COUNT(*) FROM BankMaster WHERE SNo = " & id))
            trans.Rollback()
            ' This reads after the rollback, when the row is gone.
            Assert.Equal(0, Harness.Scalar("SELECT COUNT(*) FROM BankMaster WHERE Name = 'Rolled Back Bank'"))
        End Using
    End Sub

    <Fact>
    Public Sub BadStatementRaisesTheDatabaseMessage()
        Using New Harness()
            Dim ex = Assert.Throws(Of SqlException)(Sub() Harness.Scalar("SELECT * FROM NoSuchTable"))
            ' The server's own message names the missing table.
            Assert.Contains("NoSuchTable", ex.Errors(0).Message)
        End Using
    End Sub
End Class
