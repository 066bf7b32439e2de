''' <summary>
''' Edits the serial port, baud rate and SMS center number that Fungsi.SMS reads from My.Settings:
''' loading copies them into the text boxes, Save writes them back and persists them, and Close only
''' closes the form.
''' </summary>
Public Class Settings

    Private Sub Settings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtPort.Text = My.Settings.Port
        txtBaudRate.Text = My.Settings.BaudRate
        txtSMSCenter.Text = My.Settings.SMS_Center
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        My.Settings.Port = txtPort.Text
        My.Settings.BaudRate = txtBaudRate.Text
        My.Settings.SMS_Center = txtSMSCenter.Text
        My.Settings.Save()
        MsgBox("Pengaturan Tersimpan", MsgBoxStyle.Information)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
