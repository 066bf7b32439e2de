Imports System.Reflection
Imports System.Threading

''' <summary>
''' Answers the program's message boxes (MsgBox shows a modal form under Mono) and waits for
''' what the program does in the background.
''' </summary>
Module Kotak

    ''' <summary>Runs Aksi, answers each message box it shows with Jawaban and returns their texts.</summary>
    Function Jawab(ByVal Aksi As Action, Optional ByVal Jawaban As DialogResult = DialogResult.OK) As List(Of String)
        Dim Teks As New List(Of String)
        ' A box answered by an earlier test may still be listed as open for a moment.
        Dim Sebelumnya As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList()
        Dim Pemantau As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler Pemantau.Tick,
            Sub()
                For Each F As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If F.GetType().Name = "MessageBoxForm" AndAlso F.Visible AndAlso F.DialogResult = DialogResult.None AndAlso Not Sebelumnya.Contains(F) Then
                        Teks.Add(F.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(F))
                        F.DialogResult = Jawaban
                    End If
                Next
            End Sub
        Pemantau.Start()
        Try
            Aksi()
            Tunggu(Function() False, 300)
        Finally
            Pemantau.Dispose()
        End Try
        Return Teks
    End Function

    ''' <summary>Pumps the message loop until Kondisi holds or Batas milliseconds pass.</summary>
    Function Tunggu(ByVal Kondisi As Func(Of Boolean), Optional ByVal Batas As Integer = 15000) As Boolean
        Dim Akhir As Date = Now.AddMilliseconds(Batas)
        Do Until Kondisi()
            If Now > Akhir Then Return False
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return True
    End Function
End Module
