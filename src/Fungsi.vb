Imports System.Data.SqlClient
Imports System.IO.Ports
Imports CYNOTIA.SQL_DB

Module Fungsi

    Public cmdNUM As String
    Public SMSText As String

    ''' <summary>
    ''' Sends SMSText to cmdNUM through the modem with the AT sequence of SMS_Test.btnSend_Click.
    ''' When the modem confirms the message (+CMGS), its row leaves the SMS table; on ERROR the row
    ''' stays pending. No answer within the read timeout throws to the caller.
    ''' </summary>
    Public Sub SMS()
        Dim Balasan As String
        Using SP As New SerialPort
            With SP
                .PortName = My.Settings.Port
                .BaudRate = My.Settings.BaudRate
                .Parity = IO.Ports.Parity.None
                .DataBits = 8
                .StopBits = IO.Ports.StopBits.One
                .Handshake = IO.Ports.Handshake.RequestToSend
                .DtrEnable = True
                .RtsEnable = True
                .ReadTimeout = 10000
                .Open()
                ' Replies left unread by an earlier user of the port are not this message's.
                .DiscardInBuffer()
                Perintah(SP, "AT" & vbCrLf, "OK")
                Perintah(SP, "AT+CMGF=1" & vbCrLf, "OK")
                Perintah(SP, "AT+CSCA=""" & My.Settings.SMS_Center & """" & vbCrLf, "OK")
                Balasan = Perintah(SP, "AT+CMGS=""" & cmdNUM & """" & vbCrLf, ">")
                If Balasan.Contains(">") Then
                    Balasan = Perintah(SP, SMSText & ChrW(26), "+CMGS:")
                End If
                .Close()
            End With
        End Using

        If Balasan.Contains("+CMGS:") Then
            Dim SQL_Conn As New SQL_Connection
            Dim cmdDelete As New SqlCommand("DELETE FROM SMS WHERE Phone = @Phone AND Pesan = @Pesan", SQL_Conn.Open())
            cmdDelete.Parameters.AddWithValue("@Phone", cmdNUM)
            cmdDelete.Parameters.AddWithValue("@Pesan", SMSText)
            cmdDelete.ExecuteNonQuery()
            SQL_Conn.Close()
        End If
    End Sub

    ''' <summary>
    ''' Writes a command and reads the modem's reply until it holds Tunggu or ERROR.
    ''' </summary>
    Private Function Perintah(ByVal SP As SerialPort, ByVal Teks As String, ByVal Tunggu As String) As String
        Dim Balasan As String = ""
        SP.Write(Teks)
        Do Until Balasan.Contains(Tunggu) OrElse Balasan.Contains("ERROR")
            Balasan &= ChrW(SP.ReadChar)
        Loop
        Return Balasan
    End Function
End Module
