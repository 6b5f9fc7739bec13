Imports ReturnManagement

Public Class SignInTests
    <Fact>
    Public Sub SeedUserSignsInAndWrongPairIsRefused()
        ' An empty return means success; a refused pair returns its reason text, and success sets
        ' the shared Connection user type and a positive financial-year id.
        Assert.Equal("Wrong user name or password.", StartUp.SignIn("admin", "wrong"))
        Assert.Equal("", StartUp.SignIn("admin", "admin"))
        Assert.Equal("SUPERADMIN", Connection.CURRENT_USER_TYPE.ToUpper)
        Assert.True(Connection.CURRENT_FINYEAR_ID > 0)
    End Sub
End Class
