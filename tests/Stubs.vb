Imports System.Data.SqlClient
Imports System.IO
Imports CYNOTIA.SQL_DB

''' <summary>
''' The stand-ins that tests/run starts with stubs/start: the SQL Server one on 127.0.0.1,14330
''' (sa, cynotia) and the modem on the pty in the folder CYNOTIA_STUBS.
''' </summary>
Module Stubs

    ReadOnly Folder As String = Environment.GetEnvironmentVariable("CYNOTIA_STUBS")

    ''' <summary>Points My.Settings at the stand-ins and leaves Rows (number, text) pending.</summary>
    Sub Prepare(ByVal ParamArray Rows()() As String)
        My.Settings.Server = "127.0.0.1,14330"
        My.Settings.Authentication = "SQL Server Authentication"
        My.Settings.UserID = "sa"
        My.Settings.Password = "cynotia"
        My.Settings.DBName = "cynotia"
        My.Settings.Conn_Online = ""
        My.Settings.Port = Path.Combine(Folder, "modem")
        Sql("DELETE FROM SMS")
        For Each Row As String() In Rows
            Sql("INSERT INTO SMS VALUES (@Phone, @Pesan)", Row)
        Next
        File.Delete(Path.Combine(Folder, "outbox"))
        File.Delete(Path.Combine(Folder, "outbox.log"))
    End Sub

    Function Sql(ByVal Text As String, ByVal ParamArray Row() As String) As Object
        Dim Conn As New SQL_Connection
        Using Cmd As New SqlCommand(Text, Conn.Open())
            If Row.Length = 2 Then
                Cmd.Parameters.AddWithValue("@Phone", Row(0))
                Cmd.Parameters.AddWithValue("@Pesan", Row(1))
            End If
            Sql = Cmd.ExecuteScalar()
        End Using
        Conn.Close()
    End Function

    ''' <summary>The lines of the modem's outbox ("outbox") or of its command log ("outbox.log").</summary>
    Function Modem(ByVal Name As String) As String()
        Dim File As String = Path.Combine(Folder, Name)
        Return If(IO.File.Exists(File), IO.File.ReadAllLines(File), New String() {})
    End Function
End Module
