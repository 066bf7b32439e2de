' A Windows Forms dialog for choosing a SQL Server instance, authentication mode, credentials and
' database, testing a connection, and storing those choices in application settings. Server_Load
' fills the controls from My.Settings, and Save_Setting writes the same six values back. The
' server list is filled by a network enumeration on the first drop-down only, while the database
' list is re-queried with sp_databases on every drop-down using the current server and
' credentials. Status decides whether Close just closes the dialog or ends the whole application.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Diagnostics.Process

Public Class Server

    ''' <summary>
    ''' When this is "Setting", btnClose only closes the form; any other value, including Nothing,
    ''' ends the process.
    ''' </summary>
    Public Status As String
    Sub Save_Setting()
        My.Settings.Server = cmbServer.Text
        My.Settings.UserID = txtUserID.Text
        My.Settings.Password = txtPassword.Text
        My.Settings.Authentication = cmbAuthentication.Text
        My.Settings.DBName = cboDBName.Text
        My.Settings.Conn_Online = txtConnString.Text
        My.Settings.Save()
    End Sub
    Public Sub CEK_Server()
        Dim ConnString As String
        ' A non-empty custom connection string wins, and the server, database and credential
        ' fields are then ignored.
        If txtConnString.Text <> "" Then
            ConnString = txtConnString.Text
        Else
            ' Exact text match; any other text, including empty, falls through to integrated
            ' security.
            If cmbAuthentication.Text = "SQL Server Authentication" Then
                ' Connect Timeout=2 keeps the test from blocking the UI long when the server is
                ' unreachable.
                ConnString = "Data Source=" & cmbServer.Text & ";Initial Catalog=" & cboDBName.Text & ";User ID=" & txtUserID.Text & ";Password=" & txtPassword.Text & ";Connect Timeout=2"
            Else
                ConnString = "Data Source=" & cmbServer.Text & ";Initial Catalog=" & cboDBName.Text & ";Integrated Security=True;Connect Timeout=2"
            End If
        End If
        Dim koneksi As New SqlConnection(ConnString)
        Try
            ' Opening and closing at once only proves the server is reachable and the login is
            ' accepted.
            koneksi.Open()
            koneksi.Close()
            MsgBox("Koneksi Sukses", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox("Koneksi Gagal" + vbNewLine + Err.Description, MsgBoxStyle.Critical)
            koneksi.Close()
        End Try
    End Sub

    Public Sub GET_Server()
        Dim dtServer As DataTable
        Try
            ' Enumeration runs only while the list is empty, so later drop-downs reuse the first
            ' result.
            If (cmbServer.Items.Count = 0) Then
                MsgBox("Please Wait While We Getting Server Names. Please Click OK to Continue", MsgBoxStyle.Information)
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                dtServer = SqlDataSourceEnumerator.Instance.GetDataSources()
                For Each drServer As Data.DataRow In dtServer.Rows
                    ' Default instances have an empty InstanceName, so "HOST" is added as is,
                    ' while a named one becomes "HOST\SQLEXPRESS".
                    If (drServer("InstanceName").ToString = "") Then
                        cmbServer.Items.Add(drServer("ServerName"))
                    Else
                        cmbServer.Items.Add(drServer("ServerName").ToString + "\" + drServer("InstanceName").ToString)
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Windows.Forms.Cursor.Current = Cursors.Default
            ' dtServer stays Nothing when the list was already filled or enumeration failed, so
            ' the first item is auto-selected only after a fresh enumeration.
            If Not dtServer Is Nothing Then
                dtServer.Dispose()
                If cmbServer.Items.Count > 0 Then
                    cmbServer.Text = cmbServer.Items(0)
                End If
            End If
        End Try
    End Sub
    Public Function GetDatabaseNames() As List(Of String)
        Dim Datas As New List(Of String)
        Dim ConnString As String
        ' No Initial Catalog is given, so the login's default database is used, and the default
        ' timeout applies.
        If cmbAuthentication.Text = "SQL Server Authentication" Then
            ConnString = "Data Source=" & cmbServer.Text & ";User ID=" & txtUserID.Text & ";Password=" & txtPassword.Text & ";"
        Else
            ConnString = "Data Source=" & cmbServer.Text & ";Integrated Security=True;"
        End If

        Using S As New SqlClient.SqlConnection(ConnString)
            ' A failed Open propagates to the caller; cboDBName_DropDown catches it and shows the
            ' message.
            S.Open()
            Using C As New SqlClient.SqlCommand
                C.Connection = S
                C.CommandType = CommandType.StoredProcedure
                C.CommandText = "sp_databases"
                Using R As SqlClient.SqlDataReader = C.ExecuteReader
                    While R.Read
                        ' sp_databases returns the name in its first column, and each one goes
                        ' straight into cboDBName.
                        cboDBName.Items.Add(R.GetString(0))
                    End While
                End Using
            End Using
        End Using
        Return Datas
    End Function

    Private Sub cmbServer_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbServer.DropDown
        GET_Server()
    End Sub

    Private Sub Server_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmbServer.Text = My.Settings.Server
        txtUserID.Text = My.Settings.UserID
        txtPassword.Text = My.Settings.Password
        ' Items are added before the saved text is restored, so a saved value can match an
        ' existing entry.
        With cmbAuthentication
            .Items.Add("Windows Authentication")
            .Items.Add("SQL Server Authentication")
        End With
        cmbAuthentication.Text = My.Settings.Authentication
        ' Setting enablement here covers the case where restoring the text raises no TextChanged,
        ' for example when the saved value is empty.
        If cmbAuthentication.Text = "SQL Server Authentication" Then
            txtUserID.Enabled = True
            txtPassword.Enabled = True
        Else
            txtUserID.Enabled = False
            txtPassword.Enabled = False
        End If
        cboDBName.Text = My.Settings.DBName
        txtConnString.Text = My.Settings.Conn_Online
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Save_Setting()
        MsgBox("Pengaturan Tersimpan", MsgBoxStyle.Information)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        If Status = "Setting" Then
            Me.Close()
        Else
            End
        End If
    End Sub

    Private Sub btnTest_Click(sender As Object, e As EventArgs) Handles btnTest.Click
        CEK_Server()
    End Sub

    ''' <summary>
    ''' Handling both events means typing a mode and picking one from the list both update the
    ''' credential fields.
    ''' </summary>
    Private Sub cmbAuthentication_TextChanged(sender As Object, e As EventArgs) Handles cmbAuthentication.TextChanged, cmbAuthentication.SelectedIndexChanged
        If cmbAuthentication.Text = "SQL Server Authentication" Then
            txtUserID.Enabled = True
            txtPassword.Enabled = True
        Else
            txtUserID.Enabled = False
            txtPassword.Enabled = False
        End If
    End Sub

    Private Sub cboDBName_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDBName.DropDown
        ' Clearing first makes each drop-down show only the current server's databases, and the
        ' list stays empty if the query fails.
        cboDBName.Items.Clear()
        Try
            GetDatabaseNames()
        Catch ex As Exception
            MsgBox("Koneksi Gagal" + vbNewLine + ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
End Class
