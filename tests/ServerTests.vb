''' <summary>
''' Drives the Server setting form: how the authentication choice enables the login fields, how the
''' connection test and database list report success or a failed login from the server program, that
''' a typed connection string overrides the other fields, and what Save writes to My.Settings.
''' </summary>
Public Class ServerTests

    <Fact>
    Sub AuthenticationChoiceEnablesUserIDAndPasswordOnlyForSqlLogin()
        ' An empty saved choice must leave both login fields disabled when the form opens.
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

    <Fact>
    Sub TestKoneksiReportsSuccessOnlyWithTheRightLogin()
        Prepare()
        Dim F As New Server
        F.Show()
        Assert.Equal({"Koneksi Sukses"}, Jawab(Sub() F.btnTest.PerformClick()))
        F.txtPassword.Text = "salah"
        Assert.StartsWith("Koneksi Gagal" & vbCrLf & "Login failed", Jawab(Sub() F.btnTest.PerformClick()).Single())
        F.Dispose()
    End Sub

    <Fact>
    Sub ManualConnectionStringOverridesTheOtherFields()
        Prepare()
        Dim F As New Server
        F.Show()
        ' Only the password differs from a login that works, so a failure shows that the typed
        ' string is used instead of the fields.
        F.txtConnString.Text = "data source=127.0.0.1,14330;initial catalog=cynotia;user id=sa;password=salah"
        Assert.StartsWith("Koneksi Gagal", Jawab(Sub() F.btnTest.PerformClick()).Single())
        F.Dispose()
    End Sub

    <Fact>
    Sub DatabaseListComesFromTheServer()
        Prepare()
        Dim F As New Server
        F.Show()
        ' Opening the drop-down is what fetches the database names from the server.
        F.cboDBName.DroppedDown = True
        Assert.Equal({"cynotia"}, F.cboDBName.Items.Cast(Of String)())
        F.cboDBName.DroppedDown = False
        F.txtPassword.Text = "salah"
        Assert.StartsWith("Koneksi Gagal" & vbCrLf & "Login failed", Jawab(Sub() F.cboDBName.DroppedDown = True).Single())
        F.Dispose()
    End Sub

    <Fact>
    Sub ServerListReportsWhatTheScanSays()
        Dim F As New Server
        F.Show()
        Dim Messages As List(Of String) = Jawab(Sub() F.GET_Server())
        ' The first box is the wait notice; what the second says depends on the network scan, so
        ' only the count is checked.
        Assert.Equal(2, Messages.Count)
        Assert.StartsWith("Please Wait", Messages(0))
        F.Dispose()
    End Sub

    <Fact>
    Sub SaveStoresTheFieldsAndCloseClosesTheDialog()
        Prepare()
        Dim F As New Server
        F.Status = "Setting"
        F.Show()
        F.cmbServer.Text = "127.0.0.1,14331"
        F.cboDBName.Text = "lain"
        ' Setting SelectedText inserts at the caret, as typing into the box would.
        F.txtConnString.SelectedText = "Data Source=127.0.0.1,14331;Password=Rahasia"
        Assert.Equal({"Pengaturan Tersimpan"}, Jawab(Sub() F.btnSave.PerformClick()))
        My.Settings.Reload()
        Assert.Equal("127.0.0.1,14331", My.Settings.Server)
        Assert.Equal("lain", My.Settings.DBName)
        Assert.Equal("SQL Server Authentication", My.Settings.Authentication)
        Assert.Equal("Data Source=127.0.0.1,14331;Password=Rahasia", My.Settings.Conn_Online)
        F.btnClose.PerformClick()
        ' A form shown with Show is disposed when it closes.
        Assert.True(F.IsDisposed)
    End Sub
End Class
