' Lists the queued rows of the SMS table in a grid with a row count, and sends each one through
' Fungsi.SMS on a background worker. Loading the form fills the grid once and then starts the
' worker. The worker reloads the queue on the window's thread, passes each row's number and text
' to Fungsi, and redraws the grid after every send. The timer reloads only while the worker is
' idle, and a failed load stops it. Every reload reuses the shared DataSet, DataTable and reader
' fields.
Imports System.Data
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.IO.Ports
Imports System.Threading
Imports CYNOTIA.SQL_DB

Public Class SMS_Pending

    Public SQL_Conn As New SQL_Connection
    Dim strSQLSMS As String
    Dim cmdSMS As SqlCommand
    Dim daSMS As SqlDataAdapter
    Dim drSMS As SqlDataReader
    Dim dsSMS As New DataSet
    Dim dtSMS As New DataTable
    Dim dvSMS As DataView
    Dim Reader As SqlDataReader

    Public Sub New()

        InitializeComponent()

        Me.Icon = My.Resources.TrayIcon

    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub CloseAppButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Application.Exit()
    End Sub

    Sub SELECT_SMS()

        Try

            cmdSMS = New SqlCommand
            cmdSMS.Connection = SQL_Conn.Open()
            cmdSMS.CommandType = CommandType.Text
            cmdSMS.CommandText = "SELECT * FROM SMS"
            daSMS = New SqlDataAdapter(cmdSMS)
            ' Empties the DataSet before Fill, so a reload replaces the rows in MDT_SMS rather
            ' than adding a second copy of them.
            dsSMS.Clear()
            daSMS.Fill(dsSMS, "MDT_SMS")
            dtSMS = dsSMS.Tables("MDT_SMS")
            DG_SMS()
        Catch ex As Exception
            MsgBox("ERROR ON Select SMS" & vbCrLf & Err.Description)
            ' After a failed load the timer is stopped and disposed, so no further periodic
            ' reloads run.
            Timer.Stop()
            Timer.Dispose()
            Exit Sub
        End Try


    End Sub

    Sub DG_SMS()

        With DG
            ' Binds through the DataSet's view manager, with DataMember naming the table that
            ' SELECT_SMS filled.
            .DataSource = dsSMS.DefaultViewManager
            .DataMember = "MDT_SMS"
        End With

        Count_SMS()

    End Sub

    Sub Count_SMS()

        Dim cmdCOUNT As New SqlCommand

        With cmdCOUNT
            .Connection = SQL_Conn.Open()
            .CommandText = "SELECT COUNT (Phone) FROM SMS"
        End With

        Try
            Reader = cmdCOUNT.ExecuteReader
            If Reader.Read Then
                ' Formats the count with thousands separators, so 1234 shows as "1,234" and zero
                ' shows as "0".
                txtCount.Text = Format(CDec(Reader.GetValue(0)), "###,##0")
            Else
                txtCount.Text = 0
            End If
            Reader.Close()
        Catch ex As Exception
            Timer.Stop()
            Server.Show()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try


    End Sub

    Sub Sending_SMS()

        ' Checks the table from the previous load, so if that load found no rows the worker ends
        ' at once without reloading or sending.
        If dtSMS.Rows.Count > 0 Then


            Try

                ' Reloads the queue before sending, so the loop works on current rows rather than
                ' the earlier load. The grid and count are the window's, so they are updated on its
                ' thread.
                Invoke(New MethodInvoker(AddressOf SELECT_SMS))
                For Each Bacasms As DataRow In dtSMS.Rows
                    Application.DoEvents()
                    ' Takes the number from the first column and the text from the second, so this
                    ' depends on the column order that SELECT * returns.
                    Fungsi.cmdNUM = Bacasms.Item(0)
                    Fungsi.SMSText = Bacasms.Item(1)
                    Fungsi.SMS()
                    ' Rebinds the grid and queries the count again after each send, marshalled
                    ' because this loop runs off the window's thread.
                    Invoke(New MethodInvoker(AddressOf DG_SMS))

                Next

            Catch s As Exception
                MsgBox("Program Error" & vbCrLf & Err.Description)
                SQL_Conn.Close()
                Exit Sub

            End Try


        End If

    End Sub

    Private Sub SMS_Pending_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim answer As String = MsgBox("Yakin Keluar?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)

        ' Yes ends the whole process at once through End; any other answer cancels the close.
        If answer = vbYes Then
            End
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub PendingSMS_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        SELECT_SMS()
        ' The worker starts only once, after the first load has filled dtSMS, which Sending_SMS
        ' checks before doing anything.
        BackgroundWorker.RunWorkerAsync()
    End Sub

    Private Sub btnRefresh_Click(sender As System.Object, e As System.EventArgs) Handles btnRefresh.Click
        SELECT_SMS()
        DG_SMS()
        Count_SMS()
    End Sub

    Private Sub Timer_Tick(sender As System.Object, e As System.EventArgs) Handles Timer.Tick
        ' While the worker sends, its loop reads the table and the connection that a reload uses.
        If Not BackgroundWorker.IsBusy Then SELECT_SMS()

    End Sub

    Private Sub btnSetting_Click(sender As System.Object, e As System.EventArgs) Handles btnSetting.Click
        With Settings
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub btnServer_Click(sender As System.Object, e As System.EventArgs) Handles btnServer.Click
        With Server
            .Show()
            .Focus()
            .Status = "Setting"
        End With
    End Sub

    Private Sub btnTest_Click(sender As System.Object, e As System.EventArgs) Handles btnTest.Click
        With SMS_Test
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub BackgroundWorker_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker.DoWork
        ' DoWork runs on a pool thread, which is why Sending_SMS reaches the grid only through
        ' Invoke.
        Sending_SMS()
    End Sub
End Class
