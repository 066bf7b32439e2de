Public Class ServerTests

    <Fact>
    Sub AuthenticationChoiceEnablesUserIDAndPasswordOnlyForSqlLogin()
        My.Settings.Authentication = ""
        Dim F As New Server
        F.Show()
        Assert.False(F.txtUserID.Enabled OrElse F.txtPassword.Enabled)
        F.cmbAuthentication.SelectedItem = "SQL Server Authentication"
        Assert.True(F.txtUserID.Enabled AndAlso F.txtPassword.Enabled)
        F.cmbAuthentication.SelectedItem = "Windows Authentication"
        Assert.False(F.txtUserID.Enabled OrElse F.txtPassword.Enabled)
        F.Dispose()
    End Sub
End Class
