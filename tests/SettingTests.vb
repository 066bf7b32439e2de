''' <summary>
''' Checks that saving the settings form stores the modem port, baud rate and SMS center, and that a
''' newly opened form shows the stored values.
''' </summary>
Public Class SettingTests

    <Fact>
    Sub SaveStoresTheModemSettingsAndLoadShowsThem()
        Dim F As New Settings
        F.Show()
        F.txtPort.Text = "/dev/ttyUSB0"
        F.txtBaudRate.Text = "115200"
        F.txtSMSCenter.Text = "+62816124"
        ' The save click must give exactly this one reply.
        Assert.Equal({"Pengaturan Tersimpan"}, Jawab(Sub() F.btnSave.PerformClick()))
        F.Dispose()

        ' Reload makes the asserts check stored values rather than ones held in memory.
        My.Settings.Reload()
        Assert.Equal("/dev/ttyUSB0", My.Settings.Port)
        ' Compared as the number 115200, so saving converts the text.
        Assert.Equal(115200, My.Settings.BaudRate)
        Assert.Equal("+62816124", My.Settings.SMS_Center)
        F = New Settings
        F.Show()
        Assert.Equal("115200", F.txtBaudRate.Text)
        F.Dispose()
    End Sub
End Class
