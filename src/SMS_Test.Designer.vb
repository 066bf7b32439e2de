<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SMS_Test
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.SP = New System.IO.Ports.SerialPort(Me.components)
        Me.txtNumber = New System.Windows.Forms.TextBox()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtUSSD = New System.Windows.Forms.TextBox()
        Me.btnUSSD = New System.Windows.Forms.Button()
        Me.btnSignal = New System.Windows.Forms.Button()
        Me.btnCommand = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCommand = New System.Windows.Forms.TextBox()
        Me.RTB = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'btnSend
        '
        Me.btnSend.Location = New System.Drawing.Point(84, 133)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(341, 24)
        Me.btnSend.TabIndex = 0
        Me.btnSend.Text = "Send SMS"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'SP
        '
        Me.SP.Handshake = System.IO.Ports.Handshake.RequestToSend
        '
        'txtNumber
        '
        Me.txtNumber.Location = New System.Drawing.Point(84, 3)
        Me.txtNumber.Name = "txtNumber"
        Me.txtNumber.Size = New System.Drawing.Size(341, 20)
        Me.txtNumber.TabIndex = 1
        Me.txtNumber.Text = "081234567890"
        '
        'txtMessage
        '
        Me.txtMessage.Location = New System.Drawing.Point(84, 29)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtMessage.Size = New System.Drawing.Size(341, 98)
        Me.txtMessage.TabIndex = 2
        Me.txtMessage.Text = "Hello This Is Test"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Nomor HP"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Pesan"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 175)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "USSD"
        '
        'txtUSSD
        '
        Me.txtUSSD.Location = New System.Drawing.Point(84, 172)
        Me.txtUSSD.Name = "txtUSSD"
        Me.txtUSSD.Size = New System.Drawing.Size(124, 20)
        Me.txtUSSD.TabIndex = 5
        '
        'btnUSSD
        '
        Me.btnUSSD.Location = New System.Drawing.Point(214, 169)
        Me.btnUSSD.Name = "btnUSSD"
        Me.btnUSSD.Size = New System.Drawing.Size(211, 24)
        Me.btnUSSD.TabIndex = 7
        Me.btnUSSD.Text = "Send Command"
        Me.btnUSSD.UseVisualStyleBackColor = True
        '
        'btnSignal
        '
        Me.btnSignal.Location = New System.Drawing.Point(84, 228)
        Me.btnSignal.Name = "btnSignal"
        Me.btnSignal.Size = New System.Drawing.Size(85, 24)
        Me.btnSignal.TabIndex = 9
        Me.btnSignal.Text = "Cek Signal"
        Me.btnSignal.UseVisualStyleBackColor = True
        '
        'btnCommand
        '
        Me.btnCommand.Location = New System.Drawing.Point(214, 199)
        Me.btnCommand.Name = "btnCommand"
        Me.btnCommand.Size = New System.Drawing.Size(211, 24)
        Me.btnCommand.TabIndex = 12
        Me.btnCommand.Text = "Send Command"
        Me.btnCommand.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 205)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Command"
        '
        'txtCommand
        '
        Me.txtCommand.Location = New System.Drawing.Point(84, 202)
        Me.txtCommand.Name = "txtCommand"
        Me.txtCommand.Size = New System.Drawing.Size(124, 20)
        Me.txtCommand.TabIndex = 10
        '
        'RTB
        '
        Me.RTB.Location = New System.Drawing.Point(84, 258)
        Me.RTB.Name = "RTB"
        Me.RTB.Size = New System.Drawing.Size(341, 199)
        Me.RTB.TabIndex = 13
        Me.RTB.Text = ""
        '
        'SMS_Test
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(449, 469)
        Me.Controls.Add(Me.RTB)
        Me.Controls.Add(Me.btnCommand)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtCommand)
        Me.Controls.Add(Me.btnSignal)
        Me.Controls.Add(Me.btnUSSD)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtUSSD)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtMessage)
        Me.Controls.Add(Me.txtNumber)
        Me.Controls.Add(Me.btnSend)
        Me.Name = "SMS_Test"
        Me.Text = "Test SMS"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents SP As System.IO.Ports.SerialPort
    Friend WithEvents txtNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtUSSD As System.Windows.Forms.TextBox
    Friend WithEvents btnUSSD As System.Windows.Forms.Button
    Friend WithEvents btnSignal As System.Windows.Forms.Button
    Friend WithEvents btnCommand As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCommand As System.Windows.Forms.TextBox
    Friend WithEvents RTB As System.Windows.Forms.RichTextBox
End Class
