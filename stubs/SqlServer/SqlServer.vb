' SQL Server stand-in for trying and testing CYNOTIA, not a SQL Server: it speaks the part of TDS 7.4
' (MS-TDS) that SqlClient under Mono uses and hands the SQL to SQLite. Each DATAFOLDER/NAME.db is the
' database NAME; the only login is USER with PASSWORD.
'   mono SqlServer.exe PORT USER PASSWORD DATAFOLDER      (listens on 127.0.0.1:PORT)
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports Mono.Data.Sqlite

Module SqlServer

    Dim User, Password, Folder As String
    ' SQL_Latin1_General_CP1_CI_AS, announced at login: SqlClient needs it to send string parameters.
    ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Sub Main(ByVal Args() As String)
        User = Args(1)
        Password = Args(2)
        Folder = Args(3)
        Dim Listener As New TcpListener(IPAddress.Loopback, CInt(Args(0)))
        Listener.Start()
        Do
            Dim Client As TcpClient = Listener.AcceptTcpClient()
            Dim Worker As New Thread(Sub() Serve(Client))
            Worker.IsBackground = True
            Worker.Start()
        Loop
    End Sub

    ''' <summary>One connection: a request message in, its reply out, until the client goes.</summary>
    Sub Serve(ByVal Client As TcpClient)
        Dim Stream As NetworkStream = Client.GetStream()
        Dim Db As SqliteConnection = Nothing
        Try
            Do
                Dim Kind As Byte
                Dim Msg As Byte() = Receive(Stream, Kind)
                If Msg Is Nothing Then Exit Do
                Dim Reply As New BinaryWriter(New MemoryStream)
                Select Case Kind
                    Case 18 ' PRELOGIN: version 11.0, encryption NOT_SUP, no MARS
                        ' Encryption is always answered as not supported, so the session stays in
                        ' clear text, where SQL Server can negotiate TLS when the client asks for
                        ' it.
                        Reply.Write(New Byte() {0, 0, 16, 0, 6, 1, 0, 22, 0, 1, 4, 0, 23, 0, 1, &HFF, 11, 0, 0, 0, 0, 0, 2, 0})
                    Case 16 ' LOGIN7
                        Db = Login(Msg, Reply)
                    Case 1 ' SQL batch
                        Dim Start As Integer = BitConverter.ToInt32(Msg, 0)
                        ' The batch text goes to SQLite unchanged, so T-SQL that SQLite's dialect
                        ' lacks, such as TOP, fails here though SQL Server would run it.
                        Execute(Db, Encoding.Unicode.GetString(Msg, Start, Msg.Length - Start), New List(Of Object()), Reply, &HFD)
                    Case 3 ' RPC
                        Rpc(Db, Msg, Reply)
                    Case 6 ' attention
                        Done(Reply, &HFD, &H20, 0, 0)
                End Select
                Send(Stream, CType(Reply.BaseStream, MemoryStream).ToArray())
            Loop
        Catch ex As Exception
            If Not TypeOf ex Is IOException Then Console.Error.WriteLine(ex)
        Finally
            If Db IsNot Nothing Then Db.Close()
            Client.Close()
        End Try
    End Sub

    ''' <summary>Reads the packets of one message; Nothing when the client has closed.</summary>
    Function Receive(ByVal Stream As Stream, ByRef Kind As Byte) As Byte()
        Dim Msg As New MemoryStream
        Dim Header(7) As Byte
        Do
            If Not Fill(Stream, Header) Then Return Nothing
            Kind = Header(0)
            Dim Body((Header(2) * 256 + Header(3)) - 9) As Byte
            If Not Fill(Stream, Body) Then Return Nothing
            Msg.Write(Body, 0, Body.Length)
        Loop Until (Header(1) And 1) = 1
        Return Msg.ToArray()
    End Function

    Function Fill(ByVal Stream As Stream, ByVal Buffer As Byte()) As Boolean
        Dim Got As Integer = 0
        Do While Got < Buffer.Length
            Dim N As Integer = Stream.Read(Buffer, Got, Buffer.Length - Got)
            If N = 0 Then Return False
            Got += N
        Loop
        Return True
    End Function

    ''' <summary>Sends a tabular result in packets of at most 4096 bytes.</summary>
    Sub Send(ByVal Stream As Stream, ByVal Data As Byte())
        Dim Pos As Integer = 0
        Dim Id As Byte = 1
        Do
            Dim Size As Integer = Math.Min(4088, Data.Length - Pos)
            Dim Last As Integer = If(Pos + Size = Data.Length, 1, 0)
            Stream.Write(New Byte() {4, CByte(Last), CByte((Size + 8) \ 256), CByte((Size + 8) Mod 256), 0, 0, Id, 0}, 0, 8)
            Stream.Write(Data, Pos, Size)
            Pos += Size
            Id = CByte((Id + 1) Mod 256)
        Loop Until Pos = Data.Length
    End Sub

    ''' <summary>Checks the login and opens its database; Nothing when it names none or fails.</summary>
    Function Login(ByVal Msg As Byte(), ByVal Reply As BinaryWriter) As SqliteConnection
        Dim Name As String = Field(Msg, 40)
        Dim Secret As Byte() = Encoding.Unicode.GetBytes(Field(Msg, 44))
        For I As Integer = 0 To Secret.Length - 1
            Dim B As Integer = Secret(I) Xor &HA5
            Secret(I) = CByte(((B << 4) Or (B >> 4)) And &HFF)
        Next
        Dim Database As String = Field(Msg, 68)
        ' Only the one user given on the command line can log in, and integrated security is
        ' refused because it sends no user name; SQL Server has many logins and accepts Windows
        ' authentication.
        If Name = "" OrElse Name <> User OrElse Encoding.Unicode.GetString(Secret) <> Password Then
            Fail(Reply, &HFD, 18456, 14, "Login failed for user '" & Name & "'.")
            Return Nothing
        End If
        Dim Db As SqliteConnection = Nothing
        ' With no database named in the login none is opened and every later batch fails with
        ' error 4060, where SQL Server would use the login's default database.
        If Database <> "" Then
            Dim Path As String = IO.Path.Combine(Folder, Database & ".db")
            If Not File.Exists(Path) Then
                Fail(Reply, &HFD, 4060, 11, "Cannot open database """ & Database & """ requested by the login. The login failed.")
                Return Nothing
            End If
            Db = New SqliteConnection("Data Source=" & Path)
            Db.Open()
            Token(Reply, &HE3, {1}, BVarChar(Database), BVarChar(""))
        End If
        Token(Reply, &HE3, {7, 5}, Collation, {0})
        Token(Reply, &HAD, {1, &H74, 0, 0, 4}, BVarChar("SqlServer"), {11, 0, 0, 0})
        Done(Reply, &HFD, 0, 0, 0)
        Return Db
    End Function

    ''' <summary>A LOGIN7 string, found by the offset and length at Pos.</summary>
    Function Field(ByVal Msg As Byte(), ByVal Pos As Integer) As String
        Return Encoding.Unicode.GetString(Msg, BitConverter.ToUInt16(Msg, Pos), BitConverter.ToUInt16(Msg, Pos + 2) * 2)
    End Function

    ''' <summary>sp_executesql with its parameters, and sp_databases.</summary>
    Sub Rpc(ByVal Db As SqliteConnection, ByVal Msg As Byte(), ByVal Reply As BinaryWriter)
        Dim Pos As Integer = BitConverter.ToInt32(Msg, 0)
        Dim Proc As String
        Dim NameLength As Integer = BitConverter.ToUInt16(Msg, Pos)
        If NameLength = &HFFFF Then
            Proc = If(BitConverter.ToUInt16(Msg, Pos + 2) = 10, "sp_executesql", "")
            Pos += 4
        Else
            Proc = Encoding.Unicode.GetString(Msg, Pos + 2, NameLength * 2)
            Pos += 2 + NameLength * 2
        End If
        Pos += 2
        Dim Params As New List(Of Object())
        Try
            Do While Pos < Msg.Length
                Dim Name As String = Encoding.Unicode.GetString(Msg, Pos + 1, Msg(Pos) * 2)
                Pos += 2 + Msg(Pos) * 2
                Params.Add(New Object() {Name, Value(Msg, Pos)})
            Loop
        Catch ex As NotSupportedException
            Fail(Reply, &HFE, 8016, 16, ex.Message)
            Return
        End Try
        Select Case Proc.ToLower()
            Case "sp_executesql"
                ' The second argument, the parameter declarations, is skipped and never checked
                ' against the values, unlike on SQL Server.
                Execute(Db, CStr(Params(0)(1)), Params.Skip(2).ToList(), Reply, &HFE)
            Case "sp_databases"
                Dim Rows As New List(Of Object())
                For Each Path As String In Directory.GetFiles(Folder, "*.db")
                    Rows.Add(New Object() {IO.Path.GetFileNameWithoutExtension(Path), New FileInfo(Path).Length \ 1024, DBNull.Value})
                Next
                Result(Reply, {"DATABASE_NAME", "DATABASE_SIZE", "REMARKS"}, Rows)
                Done(Reply, &HFE, &H10, &HC1, Rows.Count)
            Case Else
                Fail(Reply, &HFE, 2812, 16, "Could not find stored procedure '" & Proc & "'.")
        End Select
    End Sub

    ''' <summary>Reads one RPC parameter's TYPE_INFO and value (character types, INTN and BITN).</summary>
    Function Value(ByVal Msg As Byte(), ByRef Pos As Integer) As Object
        Dim Kind As Byte = Msg(Pos)
        Select Case Kind
            Case &HE7, &HA7, &HEF, &HAF ' (N)VARCHAR, (N)CHAR
                Dim Text As Encoding = If(Kind = &HE7 OrElse Kind = &HEF, Encoding.Unicode, Encoding.GetEncoding(28591))
                Dim Max As Integer = BitConverter.ToUInt16(Msg, Pos + 1)
                Pos += 8
                Dim Data As New MemoryStream
                If Max = &HFFFF Then ' PLP: total length, then chunks up to a zero-length one
                    If BitConverter.ToInt64(Msg, Pos) = -1 Then Pos += 8 : Return DBNull.Value
                    Pos += 8
                    Do
                        Dim Chunk As Integer = BitConverter.ToInt32(Msg, Pos)
                        Data.Write(Msg, Pos + 4, Chunk)
                        Pos += 4 + Chunk
                        If Chunk = 0 Then Exit Do
                    Loop
                Else
                    Dim Length As Integer = BitConverter.ToUInt16(Msg, Pos)
                    Pos += 2
                    If Length = &HFFFF Then Return DBNull.Value
                    Data.Write(Msg, Pos, Length)
                    Pos += Length
                End If
                Return Text.GetString(Data.ToArray())
            Case &H26, &H68 ' INTN, BITN
                Dim Length As Integer = Msg(Pos + 2)
                Dim Number(7) As Byte
                Array.Copy(Msg, Pos + 3, Number, 0, Length)
                Pos += 3 + Length
                If Length = 0 Then Return DBNull.Value
                Return If(Length = 8, BitConverter.ToInt64(Number, 0), BitConverter.ToInt32(Number, 0))
        End Select
        ' Other parameter types, such as datetime or decimal, end the request with error 8016
        ' here, while SQL Server accepts them.
        Throw New NotSupportedException("Parameter type 0x" & Hex(Kind) & " is not supported.")
    End Function

    ''' <summary>Runs SQL in SQLite: each result set as COLMETADATA, ROWs and DONE; errors as ERROR.</summary>
    Sub Execute(ByVal Db As SqliteConnection, ByVal Sql As String, ByVal Params As List(Of Object()), ByVal Reply As BinaryWriter, ByVal Final As Byte)
        If Db Is Nothing Then
            Fail(Reply, Final, 4060, 11, "No database is open on this connection.")
            Return
        End If
        Try
            Using Cmd As New SqliteCommand(Sql, Db)
                For Each P As Object() In Params
                    Cmd.Parameters.AddWithValue(CStr(P(0)), P(1))
                Next
                Using Reader As SqliteDataReader = Cmd.ExecuteReader()
                    Do
                        If Reader.FieldCount > 0 Then
                            Dim Names(Reader.FieldCount - 1) As String
                            For I As Integer = 0 To Names.Length - 1
                                Names(I) = Reader.GetName(I)
                            Next
                            Dim Rows As New List(Of Object())
                            Do While Reader.Read()
                                Dim Row(Names.Length - 1) As Object
                                Reader.GetValues(Row)
                                Rows.Add(Row)
                            Loop
                            Result(Reply, Names, Rows)
                            Done(Reply, &HFD, &H11, &HC1, Rows.Count)
                        End If
                    Loop While Reader.NextResult()
                    Done(Reply, Final, &H10, 0, Math.Max(Reader.RecordsAffected, 0))
                End Using
            End Using
        Catch ex As SqliteException
            ' Every SQLite error is reported as number 50000 with SQLite's own message, not with
            ' the number and text SQL Server would give.
            Fail(Reply, Final, 50000, 16, ex.Message)
        End Try
    End Sub

    ''' <summary>COLMETADATA and ROWs; a column whose values are all whole numbers is a bigint, any other nvarchar.</summary>
    Sub Result(ByVal Reply As BinaryWriter, ByVal Names As String(), ByVal Rows As List(Of Object()))
        Dim Whole(Names.Length - 1) As Boolean
        Reply.Write(CByte(&H81))
        Reply.Write(CUShort(Names.Length))
        For I As Integer = 0 To Names.Length - 1
            Dim Column As Integer = I
            ' Columns are typed by their values, not by a schema: whole numbers become bigint and
            ' everything else, dates and decimals included, nvarchar, whereas SQL Server reports
            ' the declared types.
            Whole(I) = Rows.All(Function(R) IsDBNull(R(Column)) OrElse TypeOf R(Column) Is Long OrElse TypeOf R(Column) Is Integer)
            Reply.Write(0UI)
            Reply.Write(CUShort(1))
            If Whole(I) Then
                Reply.Write(New Byte() {&H26, 8})
            Else
                Reply.Write(CByte(&HE7))
                Reply.Write(CUShort(8000))
                Reply.Write(Collation)
            End If
            Reply.Write(BVarChar(Names(I)))
        Next
        For Each Row As Object() In Rows
            Reply.Write(CByte(&HD1))
            For I As Integer = 0 To Names.Length - 1
                If IsDBNull(Row(I)) Then
                    If Whole(I) Then Reply.Write(CByte(0)) Else Reply.Write(UShort.MaxValue)
                ElseIf Whole(I) Then
                    Reply.Write(CByte(8))
                    Reply.Write(CLng(Row(I)))
                Else
                    Dim Text As Byte() = Encoding.Unicode.GetBytes(Convert.ToString(Row(I)))
                    Reply.Write(CUShort(Text.Length))
                    Reply.Write(Text)
                End If
            Next
        Next
    End Sub

    Sub Fail(ByVal Reply As BinaryWriter, ByVal Final As Byte, ByVal Number As Integer, ByVal Severity As Byte, ByVal Message As String)
        Token(Reply, &HAA, BitConverter.GetBytes(Number), {1, Severity}, BitConverter.GetBytes(CUShort(Message.Length)),
              Encoding.Unicode.GetBytes(Message), BVarChar(""), BVarChar(""), BitConverter.GetBytes(1))
        Done(Reply, Final, 2, 0, 0)
    End Sub

    Sub Done(ByVal Reply As BinaryWriter, ByVal Kind As Byte, ByVal Status As UShort, ByVal Command As UShort, ByVal Count As Long)
        Reply.Write(Kind)
        Reply.Write(Status)
        Reply.Write(Command)
        Reply.Write(Count)
    End Sub

    ''' <summary>A token with a length: its body is the parts joined.</summary>
    Sub Token(ByVal Reply As BinaryWriter, ByVal Kind As Byte, ByVal ParamArray Parts()() As Byte)
        Dim Body As Byte() = Parts.SelectMany(Function(Part) Part).ToArray()
        Reply.Write(Kind)
        Reply.Write(CUShort(Body.Length))
        Reply.Write(Body)
    End Sub

    Function BVarChar(ByVal Text As String) As Byte()
        Return {CByte(Text.Length)}.Concat(Encoding.Unicode.GetBytes(Text)).ToArray()
    End Function
End Module
