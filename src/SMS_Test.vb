' Provides a modem test form that sends AT commands over the serial port SP to send an SMS, run a
' USSD code, read signal quality or send any typed command. Every click handler configures SP,
' clears rcvdata, opens the port, writes commands with sleeps between them, and then reads
' rcvdata. The port's DataReceived handler appends incoming text to rcvdata on a separate thread.
' The field is shared between the handlers, so it must be cleared before Open() and read only
' after the sleeps have let replies arrive.
Imports System.IO.Ports
Imports System.Threading

Public Class SMS_Test
    Dim rcvdata As String = ""

    Sub SP_DataRecieved(ByVal sender As Object, _
   ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) _
   Handles SP.DataReceived
        ' Reads exactly the byte count reported when the event fired, converting each ReadChar
        ' result with Chr. Bytes that arrive later are picked up by the next DataReceived event.
        Dim indata As String = ""
        Try
            Dim X As Integer = SP.BytesToRead
            For I = 1 To X
                indata = indata & Chr(SP.ReadChar)
            Next
        Catch ex As InvalidOperationException
            ' A click handler closed the port before this reply was read.
        End Try
        ' Runs even when the read was cut short, so characters read before the exception are still
        ' kept.
        Call AppendReceived(indata)
    End Sub
    ''' <summary>
    ''' rcvdata collects the port traffic since the last click handler opened the port.
    ''' </summary>
    Sub AppendReceived(ByVal indata As String)
        rcvdata = rcvdata & indata
    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        Try
            Cursor = Cursors.WaitCursor
            Dim PhoneNumber As String = txtNumber.Text
            Dim Pesan As String = txtMessage.Text
            With SP
                .PortName = My.Settings.Port
                .BaudRate = My.Settings.BaudRate
                .Parity = IO.Ports.Parity.None
                .DataBits = 8
                .StopBits = IO.Ports.StopBits.One
                .Handshake = IO.Ports.Handshake.RequestToSend
                .DtrEnable = True
                .RtsEnable = True
                .NewLine = vbCrLf
                If .IsOpen Then
                    .Close()
                End If
                ' Cleared before Open so that the success check below sees only this session's
                ' replies.
                rcvdata = ""
                .Open()
                ' Each sleep gives the modem time to answer. It also lets DataReceived append the
                ' reply before the next command is sent. AT+CMGF=1 selects text mode, which the
                ' quoted number and plain message body require.
                .Write("AT" & vbCrLf)
                Thread.Sleep(1000)
                .Write("AT+CMGF=1" & vbCrLf)
                Thread.Sleep(1000)
                .WriteLine("AT+CSCA=""" & My.Settings.SMS_Center & """" & vbCrLf)
                Thread.Sleep(1000)
                .Write("AT+CMGS=""" & PhoneNumber & """" & vbCrLf)
                Thread.Sleep(1000)
                ' ChrW(26) is Ctrl+Z, which ends the message body in AT text mode. The port is
                ' closed right after this, so any reply to the body is not collected.
                .Write(Pesan & ChrW(26))
                .Close()
            End With
            ' The modem sends ">" as its prompt for the body after AT+CMGS. Success is therefore
            ' judged only by that prompt, not by a final send confirmation.
            If rcvdata.Contains(">") Then
                MsgBox("Message Sent", MsgBoxStyle.Information)
            Else
                MsgBox("Gagal", MsgBoxStyle.Critical)
            End If

            RTB.AppendText(rcvdata)

        Catch ex As Exception
            SP.Close()
            ' Chooses the help text by matching substrings of the exception message, so the branch
            ' depends on the wording of the message.
            If ex.Message.Contains("denied") Then
                MsgBox("1. Silahkan Tutup Aplikasi Modem. Mis : D-Link Connection Manager" & vbCrLf & "2. Arahkan Mouse Ke Pojok Kanan Bawah, Klik Kanan 'D-Link Connection Manager'. Exit" & vbCrLf & "4. Jalankan kembali CYNOTIA", MsgBoxStyle.Critical)
            ElseIf ex.Message.Contains("exist") Then
                MsgBox("1. Pastikan Modem Terhubung" & vbCrLf & "2. Silahkan Buka Aplikasi Modem. Mis : D-Link Connection Manager" & vbCrLf & "3. Cek COM Port di D:\BELRAVIO\Simpan Pinjam\COM Port.txt" & vbCrLf & "4. Jalankan kembali CYNOTIA", MsgBoxStyle.Critical)
            Else
                MsgBox("GENERAL ERROR " & ex.Message, MsgBoxStyle.Critical)
            End If
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub btnUSSD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUSSD.Click
        Try
            With SP
                Cursor = Cursors.WaitCursor
                .PortName = My.Settings.Port
                .BaudRate = My.Settings.BaudRate
                .Parity = IO.Ports.Parity.None
                .DataBits = 8
                .StopBits = IO.Ports.StopBits.One
                .Handshake = IO.Ports.Handshake.RequestToSend
                .DtrEnable = True
                .RtsEnable = True
                .NewLine = vbCrLf
                If .IsOpen Then
                    .Close()
                End If
                rcvdata = ""
                .Open()
                .Write("AT" & vbCrLf)
                Thread.Sleep(500)
                .Write("AT+CMGF=1" & vbCrLf)
                Thread.Sleep(500)
                .Write("AT+CUSD=1," & txtUSSD.Text & "15" & vbCrLf)
                ' USSD replies come from the network, so this wait is much longer than for local
                ' commands.
                Thread.Sleep(10000)

                'Filter Incomming Datas '""+CMGF=1+CUSD: 1,"",15""

                Dim str As String = rcvdata.Replace("AT", "") _
                                                    .Replace("OK", "") _
                                                    .Replace("+CUSD=1," & txtUSSD.Text & "15", "") _
                                                    .Replace(vbCrLf, "") _
                                                    .Replace("+CMGF=1+CUSD: 1,", "") _
                                                    .Replace(""",15", """") _
                                                    .Replace("""", "")

                ' The chain removes the echoed commands, OK lines and line breaks. Example: a
                ' reply of +CMGF=1+CUSD: 1,"Balance",15 becomes "Balance" after the prefix and
                ' ",15 are replaced, and then becomes Balance once the quotes are removed.
                RTB.AppendText(str)
                .Close()
                Cursor = Cursors.Default


                ' Saved only after the exchange finished without an exception, so a failed attempt
                ' leaves the stored code unchanged.
                My.Settings.USSD = txtUSSD.Text
                My.Settings.Save()
            End With
        Catch ex As Exception
            SP.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Cursor = Cursors.Default

    End Sub

    Private Sub btnSignal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSignal.Click
        Cursor = Cursors.WaitCursor
        Try
            With SP
                .PortName = My.Settings.Port
                .BaudRate = My.Settings.BaudRate
                .Parity = IO.Ports.Parity.None
                .DataBits = 8
                .StopBits = IO.Ports.StopBits.One
                .Handshake = IO.Ports.Handshake.RequestToSend
                .DtrEnable = True
                .RtsEnable = True
                .NewLine = vbCrLf
                If .IsOpen Then
                    .Close()
                End If
                rcvdata = ""
                .Open()
                .Write("AT" & vbCrLf)
                ' Both commands are sent back to back. The single sleep must cover both replies
                ' before rcvdata is shown.
                .Write("AT+CSQ" & vbCrLf)
                Thread.Sleep(500)

                RTB.AppendText(rcvdata)

                Thread.Sleep(500)

                .Close()
            End With
        Catch ex As Exception
            SP.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Unlike the other handlers, this one does not set Handshake, DtrEnable or RtsEnable. SP keeps
    ''' whatever values an earlier click or the designer left on it.
    ''' </summary>
    Private Sub btnCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCommand.Click
        Try
            With SP
                Cursor = Cursors.WaitCursor
                .PortName = My.Settings.Port
                .BaudRate = My.Settings.BaudRate
                .Parity = IO.Ports.Parity.None
                .DataBits = 8
                .StopBits = IO.Ports.StopBits.One
                .NewLine = vbCrLf
                If .IsOpen Then
                    .Close()
                End If
                rcvdata = ""
                .Open()
                ' Sends the raw text of txtCommand with CRLF appended. It then shows whatever
                ' arrives within 500 ms.
                .Write(txtCommand.Text & vbCrLf)
                Thread.Sleep(500)
                RTB.AppendText(rcvdata)

                .Close()
                Cursor = Cursors.Default
            End With
        Catch ex As Exception
            SP.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        ' Repeated after the Try block so the cursor is also reset when an exception skips the
        ' reset inside it.
        Cursor = Cursors.Default
    End Sub

    Private Sub SMS_Test_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Restores the USSD code that btnUSSD_Click last saved.
        txtUSSD.Text = My.Settings.USSD
    End Sub
End Class
