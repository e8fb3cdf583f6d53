' UsrSim: a stand-in for the USR receiver, which these machines lack. It speaks the receiver's
' serial protocol on standard input and output; socat joins it to a pseudo-terminal, e.g.
'   socat pty,raw,echo=0,link=/tmp/usr0 EXEC:"mono UsrSim.exe records.txt"
' It holds a 256-byte EE image with factory values, a clock and the records read from the
' optional text file named on its command line (one record a line).
'
' The receiver protocol:
' - The receiver echoes every character it receives, then answers; every answer ends with CR LF.
'   Hex digits are accepted in either case; the receiver sends upper case.
' - ESC (27): stops scanning and drops a half-sent command; answers CR LF.
' - i?: answers ID,VERSION,TIME,RECORDS, so the line reads like i?4711,14,2026-12-15 16:50:00,3:
'   serial number, firmware version, clock (yyyy-MM-dd HH:mm:ss), number of stored records.
' - rAA: answers the byte at AA as two hex digits: the line reads rAADD.
' - wAADD: stores DD at AA: the line reads wAADD.
' - w?: dumps all 256 bytes as 16 lines, each: the line's first address in two hex digits, a
'   colon and two spaces, then 16 bytes of two hex digits with one space between.
' - tYYMMDDhhmmss: sets the clock; the line reads the echo.
' - e!: erases the stored records; the line reads the echo.
' - f!: restores the factory EE image; the line reads the echo.
' - d?: after the echo and CR LF, every stored record as one line, then a line END; the records
'   sent are marked as downloaded.
' - s?: the same for the records not yet downloaded.
' - h!: the line reads the echo; the next download goes at 57600, and the receiver returns to
'   9600 after it.
' Anything else answers ? and CR LF.

Module UsrSim
    Const SerialNumber As String = "4711"
    Const Version As String = "14"

    Private ee(255) As Byte
    Private clockSet As DateTime = New DateTime(2000, 1, 1)
    Private clockSetAt As DateTime = DateTime.Now
    Private records As New List(Of String)
    Private downloaded As Integer
    Private baudRate As Integer = 9600
    Private output As Stream

    Sub Main(args As String())
        Dim input As Stream = Console.OpenStandardInput()
        Dim command As String = ""
        Dim b As Integer

        output = Console.OpenStandardOutput()
        Factory()
        If args.Length > 0 Then
            records.AddRange(File.ReadAllLines(args(0)).Where(Function(l) l.Trim() <> ""))
        End If
        Do
            b = input.ReadByte()
            If b < 0 Then Exit Do
            Send(ChrW(b))
            If b = 27 Then
                command = ""
                Send(vbCrLf)
            Else
                command &= ChrW(b)
                If command.Length >= Needed(command) Then
                    Answer(command)
                    command = ""
                End If
            End If
        Loop
    End Sub

    Private Sub Factory()
        Array.Clear(ee, 0, ee.Length)
        For n = 1 To 15
            ee(n) = CByte(n * 10)
        Next
        ee(33) = 25 ' scan delay
        ee(37) = 8 ' channels to scan
        ee(40) = 0 ' flags
        ee(42) = 40 ' PIMIN / 5
        ee(43) = 50 ' PIMAX / 20
        ee(45) = 4 ' filter
        ee(47) = 30 ' gain
    End Sub

    Private Function Needed(command As String) As Integer
        Select Case Char.ToLower(command(0))
            Case "r"c : Return 3
            Case "w"c : Return If(command.Length > 1 AndAlso command(1) = "?"c, 2, 5)
            Case "t"c : Return 13
            Case "i"c, "e"c, "f"c, "d"c, "s"c, "h"c : Return 2
            Case Else : Return 1
        End Select
    End Function

    Private Sub Answer(command As String)
        Dim address, data As Byte
        Dim time As DateTime

        Select Case command.ToLower()
            Case "i?"
                Send(String.Join(",", SerialNumber, Version, Clock().ToString("yyyy-MM-dd HH:mm:ss"), records.Count))
            Case "w?"
                For a = 0 To 255 Step 16
                    Send(a.ToString("X2") & ":  " & String.Join(" ", ee.Skip(a).Take(16).Select(Function(x) x.ToString("X2"))) & vbCrLf)
                Next
                Return
            Case "e!"
                records.Clear()
                downloaded = 0
            Case "f!"
                Factory()
            Case "d?"
                SendRecords(0)
                Return
            Case "s?"
                SendRecords(downloaded)
                Return
            Case "h!"
                baudRate = 57600
            Case Else
                If command.Length = 3 AndAlso command(0) = "r"c AndAlso ParseHex(command.Substring(1, 2), address) Then
                    Send(ee(address).ToString("X2"))
                ElseIf command.Length = 5 AndAlso command(0) = "w"c AndAlso ParseHex(command.Substring(1, 2), address) AndAlso ParseHex(command.Substring(3, 2), data) Then
                    ee(address) = data
                ElseIf command(0) = "t"c AndAlso DateTime.TryParseExact(command.Substring(1), "yyMMddHHmmss", CultureInfo.InvariantCulture, DateTimeStyles.None, time) Then
                    clockSet = time
                    clockSetAt = DateTime.Now
                Else
                    Send("?")
                End If
        End Select
        Send(vbCrLf)
    End Sub

    Private Function Clock() As DateTime
        Return clockSet + (DateTime.Now - clockSetAt)
    End Function

    Private Function ParseHex(text As String, ByRef value As Byte) As Boolean
        Return Byte.TryParse(text, NumberStyles.AllowHexSpecifier, CultureInfo.InvariantCulture, value)
    End Function

    ''' <summary>
    ''' Sends the records from the given one on, then END, and marks them all as downloaded.
    ''' </summary>
    Private Sub SendRecords(first As Integer)
        Send(vbCrLf)
        For n = first To records.Count - 1
            Send(records(n) & vbCrLf)
        Next
        Send("END" & vbCrLf)
        downloaded = records.Count
        If baudRate <> 9600 Then
            Console.Error.WriteLine("download sent at " & baudRate & " baud")
            baudRate = 9600
        End If
    End Sub

    Private Sub Send(text As String)
        Dim bytes() As Byte = System.Text.Encoding.ASCII.GetBytes(text)
        output.Write(bytes, 0, bytes.Length)
        output.Flush()
    End Sub
End Module
