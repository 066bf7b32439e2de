''' <summary>
''' Exercises the SMS_Test form's send, USSD, signal and raw-command buttons against the modem
''' program, checking the messages in its outbox, the commands in its log and the USSD code saved to
''' My.Settings.
''' </summary>
Public Class SMSTestTests

    <Fact>
    Sub SendSmsSendsTheTypedNumberAndText()
        Prepare()
        Dim F As New SMS_Test
        F.Show()
        F.txtNumber.Text = "0819999"
        F.txtMessage.Text = "Tes kirim"
        Jawab(Sub() F.btnSend.PerformClick())
        Assert.Equal({"0819999" & vbTab & "Tes kirim"}, Modem("outbox"))
        ' The port hands on that send's prompt; a send the modem refuses is still a failure.
        F.AppendReceived(vbCrLf & "> ")
        F.txtNumber.Text = "0819-999"
        ' The hyphen fails the modem's number pattern, so it answers ERROR and the form reports
        ' Gagal.
        Assert.Equal({"Gagal"}, Jawab(Sub() F.btnSend.PerformClick()))
        F.Dispose()
    End Sub

    <Fact>
    Sub UssdSendsTheCodeAndSavesIt()
        Prepare()
        Dim F As New SMS_Test
        F.Show()
        ' The quotes and trailing comma are part of what the user types; the log shows them placed
        ' between AT+CUSD=1, and 15.
        F.txtUSSD.Text = """*123#"","
        F.btnUSSD.PerformClick()
        Assert.Contains("AT+CUSD=1,""*123#"",15", Modem("outbox.log"))
        My.Settings.Reload()
        Assert.Equal("""*123#"",", My.Settings.USSD)
        F.Dispose()
    End Sub

    <Fact>
    Sub SignalAndCommandButtonsSendTheirCommands()
        Prepare()
        Dim F As New SMS_Test
        F.Show()
        F.btnSignal.PerformClick()
        F.txtCommand.Text = "ATI"
        F.btnCommand.PerformClick()
        ' The log holds exactly these lines: signal sends AT and then AT+CSQ, and the command
        ' button sends the text as typed.
        Assert.Equal({"AT", "AT+CSQ", "ATI"}, Modem("outbox.log"))
        F.Dispose()
    End Sub
End Class
