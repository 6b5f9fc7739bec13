Imports ReturnManagement

Public Class HelpersTests
    <Fact>
    Public Sub NullValuesBecomeEmptyTextOrZero()
        Using New Harness()
            Dim cc = Connection.comman_cls_obj
            Assert.Equal("", cc.chk_Null_Value(DBNull.Value, "S"))
            Assert.Equal(0, cc.chk_Null_Value(DBNull.Value, "N"))
            Assert.Equal("x", cc.chk_Null_Value("x", "S"))
            Assert.Equal(5, cc.chk_Null_Value(5, "N"))
        End Using
    End Sub

    <Fact>
    Public Sub DuplicateCheckSkipsTheRecordItself()
        Using New Harness()
            Dim cc = Connection.comman_cls_obj
            cc.ExecuteNonQuery("INSERT INTO CompanyGroupMaster (Name) VALUES ('Helpers Group')")
            Dim id As Integer = Harness.Scalar("SELECT SNo FROM CompanyGroupMaster WHERE Name = 'Helpers Group'")
            Assert.True(cc.chk_Duplicate("CompanyGroupMaster", "Name", "helpers group", "S"))
            Assert.False(cc.chk_Duplicate("CompanyGroupMaster", "Name", "Helpers Group", "S", id, "SNo", ""))
            Assert.True(cc.chk_Duplicate("CompanyGroupMaster", "Name", "Helpers Group", "S", id + 1, "SNo", ""))
            Assert.True(cc.chk_Duplicate("CompanyGroupMaster", "SNo", id.ToString, "N"))
        End Using
    End Sub
End Class
