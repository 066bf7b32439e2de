Imports System.Reflection

Public Class MainWindowTests

    ''' <summary>Starts the program's main form the way My.Application does.</summary>
    Function Start() As SMS_Pending
        ' My.Application is used late-bound because OnCreateMainForm and MainForm are protected;
        ' invoking OnCreateMainForm builds the main form without starting the application's
        ' message loop.
        Dim App As Object = My.Application
        App.GetType().GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(App, Nothing)
        Dim F As SMS_Pending = App.GetType().GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(App)
        F.Show()
        Return F
    End Function

    <Fact>
    Sub StartListsThePendingRowsAndKeepsThoseTheModemRefuses()
        ' Both numbers hold a hyphen, which the modem program's number pattern rejects with ERROR,
        ' so neither row is removed.
        Prepare({"0812-111", "Satu"}, {"0812-222", "Dua"})
        Dim F As SMS_Pending = Start()
        ' Two AT+CMGS lines in the log show that each row was tried once before the grid and count
        ' are checked.
        Assert.True(Tunggu(Function() Modem("outbox.log").Count(Function(L) L.StartsWith("AT+CMGS")) = 2 AndAlso Not F.BackgroundWorker.IsBusy))
        Assert.Equal(2, F.DG.Rows.Count)
        Assert.Equal("2", F.txtCount.Text)
        Assert.Empty(Modem("outbox"))
        F.Dispose()
    End Sub

    <Fact>
    Sub SendingSendsEachPendingRowAndRemovesIt()
        ' Digits-only numbers pass the modem's pattern, so each is confirmed with +CMGS and its
        ' row is deleted.
        Prepare({"0812111", "Satu"}, {"0812222", "Dua"})
        Dim F As SMS_Pending = Start()
        Assert.True(Tunggu(Function() F.txtCount.Text = "0" AndAlso Not F.BackgroundWorker.IsBusy))
        Assert.Equal({"0812111" & vbTab & "Satu", "0812222" & vbTab & "Dua"}, Modem("outbox"))
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM SMS"))
        F.Dispose()
    End Sub

    <Fact>
    Sub TimerTicksWhileSendingLeaveTheSendingWhole()
        Prepare({"0812111", "Satu"}, {"0812222", "Dua"}, {"0812333", "Tiga"})
        Dim F As New SMS_Pending
        ' A tick far shorter than a send lets the timer fire again while the worker is still busy.
        F.Timer.Interval = 10
        ' Once sending ends, a reload takes longer than the tick, and Mono's DoEvents would then
        ' run ticks without end.
        AddHandler F.Timer.Tick, Sub() If Not F.BackgroundWorker.IsBusy Then F.Timer.Stop()
        ' The worker may update the window only through the window's own thread.
        Dim OtherThread As Boolean = False
        AddHandler F.txtCount.TextChanged, Sub() OtherThread = OtherThread OrElse F.txtCount.InvokeRequired
        Dim Messages As List(Of String) = Jawab(
            Sub()
                F.Show()
                Tunggu(Function() F.txtCount.Text = "0" AndAlso Not F.BackgroundWorker.IsBusy)
            End Sub)
        ' The extra ticks must cause neither a message box nor a repeated send.
        Assert.Empty(Messages)
        Assert.False(OtherThread)
        Assert.Equal(3, Modem("outbox").Length)
        F.Dispose()
    End Sub

    <Fact>
    Sub RefreshShowsARowAddedAfterTheStart()
        Prepare({"0812-111", "Satu"})
        Dim F As SMS_Pending = Start()
        Assert.True(Tunggu(Function() Modem("outbox.log").Any(Function(L) L.StartsWith("AT+CMGS")) AndAlso Not F.BackgroundWorker.IsBusy))
        ' The new row also has a hyphen, so the modem refuses it and it is still pending when the
        ' refresh counts two.
        Sql("INSERT INTO SMS VALUES (@Phone, @Pesan)", "0812-333", "Tiga")
        F.btnRefresh.PerformClick()
        Assert.Equal(2, F.DG.Rows.Count)
        Assert.Equal("2", F.txtCount.Text)
        F.Dispose()
    End Sub

    <Fact>
    Sub AFailingQueryShowsItsErrorAndStopsTheTimer()
        Prepare()
        ' A wrong password makes the server program refuse the login, so the first query fails.
        My.Settings.Password = "salah"
        Dim F As SMS_Pending = Nothing
        Dim Messages As List(Of String) = Jawab(Sub() F = Start())
        Assert.StartsWith("ERROR ON Select SMS" & vbCrLf & "Login failed", Messages.Single())
        Assert.False(F.Timer.Enabled)
        F.Dispose()
    End Sub

    <Fact>
    Sub AFailingCountOpensServerSetting()
        Prepare()
        ' Renaming the column makes SQLite fail any query on Phone; the Finally block renames it
        ' back so later tests see the usual table.
        Sql("ALTER TABLE SMS RENAME COLUMN Phone TO Nomor")
        Try
            Dim F As SMS_Pending = Nothing
            Assert.Contains("no such column: Phone", Jawab(Sub() F = Start()).Single())
            Assert.True(Server.Visible)
            Assert.False(F.Timer.Enabled)
            Server.Dispose()
            F.Dispose()
        Finally
            Sql("ALTER TABLE SMS RENAME COLUMN Nomor TO Phone")
        End Try
    End Sub

    <Fact>
    Sub ClosingAskedAndAnsweredNoKeepsTheWindowOpen()
        Prepare()
        Dim F As SMS_Pending = Start()
        ' Answering No to the closing question must cancel the close.
        Assert.Equal({"Yakin Keluar?"}, Jawab(Sub() F.Close(), DialogResult.No))
        Assert.True(F.Visible)
        F.Dispose()
    End Sub
End Class
