' GSM modem stand-in for trying and testing CYNOTIA, not a modem: it answers the AT commands that the
' program sends, with echo on, on its standard input and output; socat puts it on a pseudo-terminal:
'   socat PTY,link=PATH,raw,echo=0 EXEC:"mono Modem.exe OUTBOX"
' Each SMS it takes is appended to OUTBOX as one line (number, tab, text), each command line to
' OUTBOX.log.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Module Modem

    Dim Output As Stream = Console.OpenStandardOutput()
    Dim Sent As Integer = 0

    Sub Main(ByVal Args() As String)
        Dim Outbox As String = Args(0)
        Dim Input As Stream = Console.OpenStandardInput()
        Dim Line As New StringBuilder
        Dim Number As String = Nothing ' set while AT+CMGS waits for the text
        Do
            Dim B As Integer = Input.ReadByte()
            If B < 0 Then Exit Do
            Write(ChrW(B))
            If Number IsNot Nothing Then
                If B = 26 Then ' Ctrl+Z ends the text and sends it
                    File.AppendAllText(Outbox, Number & vbTab & Line.ToString() & vbLf)
                    Sent += 1
                    Write(vbCrLf & "+CMGS: " & Sent & vbCrLf & vbCrLf & "OK" & vbCrLf)
                    Number = Nothing
                    Line.Clear()
                ElseIf B <> 10 Then
                    Line.Append(ChrW(B))
                End If
            ElseIf B = 13 Then
                Dim Command As String = Line.ToString().Trim()
                Line.Clear()
                If Command <> "" Then
                    File.AppendAllText(Outbox & ".log", Command & vbLf)
                    Number = Answer(Command)
                End If
            ElseIf B <> 10 Then
                Line.Append(ChrW(B))
            End If
        Loop
    End Sub

    ''' <summary>Answers one command; for an AT+CMGS it takes, returns the number.</summary>
    Function Answer(ByVal Command As String) As String
        Dim Found As Match = Regex.Match(Command, "^AT\+CMGS=""(\+?\d+)""$", RegexOptions.IgnoreCase)
        Dim Ussd As Match = Regex.Match(Command, "^AT\+CUSD=1,""([^""]*)"",15$", RegexOptions.IgnoreCase)
        If Found.Success Then
            Write(vbCrLf & "> ")
            Return Found.Groups(1).Value
        ElseIf Regex.IsMatch(Command, "^AT(\+CMGF=1|\+CSCA="".*"")?$", RegexOptions.IgnoreCase) Then
            Write(vbCrLf & "OK" & vbCrLf)
        ElseIf Command.ToUpper() = "AT+CSQ" Then
            Write(vbCrLf & "+CSQ: 20,99" & vbCrLf & vbCrLf & "OK" & vbCrLf)
        ElseIf Ussd.Success Then
            Write(vbCrLf & "OK" & vbCrLf & vbCrLf & "+CUSD: 0,""Jawaban untuk " & Ussd.Groups(1).Value & """,15" & vbCrLf)
        Else
            Write(vbCrLf & "ERROR" & vbCrLf)
        End If
        Return Nothing
    End Function

    Sub Write(ByVal Text As String)
        Dim Data As Byte() = Encoding.GetEncoding(28591).GetBytes(Text)
        Output.Write(Data, 0, Data.Length)
        Output.Flush()
    End Sub
End Module
