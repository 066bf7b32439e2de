Imports System.Data.SqlClient

Namespace SQL_DB

    ''' <summary>
    ''' The database connection of the program, built from the saved Server Setting.
    ''' </summary>
    Public Class SQL_Connection

        Dim Koneksi As New SqlConnection

        ''' <summary>
        ''' Opens the connection anew and returns it; a connection still open (SELECT_SMS and
        ''' Count_SMS leave it open) is closed first.
        ''' </summary>
        Public Function Open() As SqlConnection
            If Koneksi.State <> ConnectionState.Closed Then
                Koneksi.Close()
            End If
            ' A non-empty manual connection string overrides every other field, as in
            ' Server.CEK_Server.
            If My.Settings.Conn_Online <> "" Then
                Koneksi.ConnectionString = My.Settings.Conn_Online
            ElseIf My.Settings.Authentication = "SQL Server Authentication" Then
                Koneksi.ConnectionString = "Data Source=" & My.Settings.Server & ";Initial Catalog=" & My.Settings.DBName & ";User ID=" & My.Settings.UserID & ";Password=" & My.Settings.Password
            Else
                Koneksi.ConnectionString = "Data Source=" & My.Settings.Server & ";Initial Catalog=" & My.Settings.DBName & ";Integrated Security=True"
            End If
            Koneksi.Open()
            Return Koneksi
        End Function

        Public Sub Close()
            Koneksi.Close()
        End Sub
    End Class
End Namespace
