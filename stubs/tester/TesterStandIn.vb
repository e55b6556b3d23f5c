' TesterStandIn - a plain stand-in for the Leeb hardness tester device (not a real device).
'
' The Windows Forms program talks to the tester over a serial port. Here that port is a pseudo-terminal
' made by socat, with this console program behind it:
'     socat pty,raw,echo=0,link=PATH EXEC:"mono TesterStandIn.exe DATAFILE STATEFILE"
' (start-tester.sh does this). The program that opens PATH runs with LD_PRELOAD=modemlines.so (the shim
' in this folder), because Mono's SerialPort.Open otherwise fails on a pty ("Inappropriate ioctl").
' Commands arrive on stdin, replies go to stdout as ASCII bytes, flushed at once. Every reply is computed
' from the state below; nothing is canned.
'
' Arguments: DATAFILE [STATEFILE]
'   DATAFILE  plain text file of stored readings, read once at start.
'             A line beginning with "#" starts a new stored block (the rest of the line is ignored).
'             Every other non-blank line is one reading of the current block:
'                 value scale material direction        (separated by spaces or commas)
'             value     the number as a user sees it (574 for HLD, 45.2 for HRC, 95.5 for HRB, 1200 for sigma-b)
'             scale     0 HLD, 1 HV, 2 HB, 3 HRB, 4 HRC, 5 HS, 6 GG, 7 GGG, 8 sigma-b, 9 HLA
'             material  0-9
'             direction 0-5 (5 = Auto)
'             Two "#" lines in a row make an empty block. Blocks are numbered from 1 in file order.
'             Readings before the first "#" line form block 1. Bad lines are reported on stderr and skipped.
'   STATEFILE optional. Rewritten after every command line received (and once at start) with the whole
'             state, one "key=value" a line:
'                 material=, unit=, direction=, average=, probe=,
'                 limit<scale>=<last M payload for that scale>   (e.g. limit1=06500300: upper 0650, lower 0300)
'                 ref=, part=, operator=,
'                 blocks=<number of stored blocks>, block<n>=<reading count> for each block,
'                 last=<the last command line received>
'
' State at start: material 0, unit 0, direction 0, average 0, probe 6 (shown as "D"), no limits,
' empty ref/part/operator.
'
' Commands: one line each, ended by a line feed (chr 10); a carriage return is ignored; blank lines are
' skipped. The first letter chooses the command:
'   G            handshake. Reply "G,READY," & block count as 3 digits & "," & probe digit & chr(10)
'                  e.g. "G,READY,004,6" + LF = 14 bytes. The program wants at least 13 characters back
'                  (it counts its own 2-char "G\n" and needs 15), so the probe digit makes up the length.
'   D            read settings. Reply 12 characters & chr(10):
'                  index 0 'D', 1 'S', 2 ':', 3 material, 4 unit, 5 direction, 6 ',', 7 'A', 8 ':',
'                  9 average, 10 'P', 11 probe digit               e.g. "DS:000,A:0P6"
'   Smuda        set material m, unit u, direction d, average a (one digit each). No reply.
'   Msuuuullll   limit for scale s: upper uuuu, lower llll (kept as the 8-digit text). No reply.
'   U<text>      set ref no. to the rest of the line. No reply.
'   F<text>      set part to the rest of the line. No reply.
'   Q<text>      set operator to the rest of the line. No reply.
'   Annn         delete stored block nnn; later blocks move down by one. No block nnn: nothing. No reply.
'   Zbbbppp      read page ppp (0-based) of stored block bbb. Reply:
'                  0-1   "Z:"
'                  2-4   stored block count
'                  5-7   requested block number, echoed
'                  8     flag: "0" only when block bbb exists and holds no readings, else "1"
'                  9-11  reading count of block bbb
'                  12-14 page count of block bbb = ceiling(readings / 9)
'                  15-   one 8-character record per reading of the page, then chr(10)
'                For block 0 (the storage query "Z000000"), a block past the count, or an empty block:
'                readings and pages are 000 and no records are sent.
'                A page holds records 9*ppp .. 9*ppp+8; when the block has readings the page is always
'                padded to nine records with "00000000" (also for a page past the end).
'                Record: value*10 rounded as 5 digits, then scale digit, material digit, direction digit
'                  (574 HLD -> "05740..."; 45.2 -> "00452"; 95.5 -> "00955"; 1200 -> "12000").
'   anything else: ignored, no reply.

Module Program

    Private Class Reading
        Public Value As Double
        Public Scale As Integer
        Public Material As Integer
        Public Direction As Integer
    End Class

    Private ReadOnly Blocks As New List(Of List(Of Reading))
    Private ReadOnly Limits As New SortedDictionary(Of Integer, String)
    Private Material As Integer = 0
    Private Unit As Integer = 0
    Private Direction As Integer = 0
    Private Average As Integer = 0
    Private Probe As Integer = 6
    Private RefNo As String = ""
    Private Part As String = ""
    Private OperatorName As String = ""
    Private LastLine As String = ""
    Private StatePath As String = ""
    Private StdOut As Stream

    Function Main(args As String()) As Integer
        If args.Length < 1 Then
            Console.Error.WriteLine("usage: mono TesterStandIn.exe DATAFILE [STATEFILE]")
            Return 2
        End If
        LoadData(args(0))
        If args.Length > 1 Then StatePath = args(1)
        WriteState()

        Dim input As Stream = Console.OpenStandardInput()
        StdOut = Console.OpenStandardOutput()
        Dim buffer(255) As Byte
        Dim line As New StringBuilder()
        Do
            Dim n As Integer = input.Read(buffer, 0, buffer.Length)
            If n <= 0 Then Exit Do
            For i As Integer = 0 To n - 1
                Dim b As Byte = buffer(i)
                If b = 10 Then
                    HandleLine(line.ToString())
                    line.Clear()
                ElseIf b <> 13 Then
                    line.Append(ChrW(b))
                End If
            Next
        Loop
        Return 0
    End Function

    Private Sub LoadData(path As String)
        Dim current As List(Of Reading) = Nothing
        Dim lineNo As Integer = 0
        For Each raw As String In File.ReadAllLines(path)
            lineNo += 1
            Dim text As String = raw.Trim()
            If text.StartsWith("#") Then
                current = New List(Of Reading)
                Blocks.Add(current)
                Continue For
            End If
            If text.Length = 0 Then Continue For
            Dim f As String() = text.Split(New Char() {" "c, ","c, ChrW(9)}, StringSplitOptions.RemoveEmptyEntries)
            Dim r As New Reading
            If f.Length <> 4 OrElse
               Not Double.TryParse(f(0), NumberStyles.Float, CultureInfo.InvariantCulture, r.Value) OrElse
               Not DigitIn(f(1), 9, r.Scale) OrElse Not DigitIn(f(2), 9, r.Material) OrElse
               Not DigitIn(f(3), 5, r.Direction) Then
                Console.Error.WriteLine("TesterStandIn: {0} line {1} skipped: {2}", path, lineNo, raw)
                Continue For
            End If
            If current Is Nothing Then
                current = New List(Of Reading)
                Blocks.Add(current)
            End If
            current.Add(r)
        Next
    End Sub

    ' True when s is a single digit 0..max; the digit goes to value.
    Private Function DigitIn(s As String, max As Integer, ByRef value As Integer) As Boolean
        If s.Length <> 1 OrElse s(0) < "0"c OrElse s(0) > ChrW(AscW("0"c) + max) Then Return False
        value = AscW(s(0)) - AscW("0"c)
        Return True
    End Function

    ' The number written by count digits of s from start, or -1 when they are missing or not all digits.
    Private Function Digits(s As String, start As Integer, count As Integer) As Integer
        If s.Length < start + count Then Return -1
        Dim n As Integer = 0
        For i As Integer = start To start + count - 1
            If s(i) < "0"c OrElse s(i) > "9"c Then Return -1
            n = n * 10 + (AscW(s(i)) - AscW("0"c))
        Next
        Return n
    End Function

    Private Sub HandleLine(line As String)
        If line.Length = 0 Then Return
        LastLine = line
        Dim reply As String = Nothing
        Select Case line(0)
            Case "G"c
                reply = "G,READY," & Blocks.Count.ToString("000") & "," & Probe
            Case "D"c
                reply = "DS:" & Material & Unit & Direction & ",A:" & Average & "P" & Probe
            Case "S"c
                If Digits(line, 1, 4) >= 0 Then
                    Material = Digits(line, 1, 1)
                    Unit = Digits(line, 2, 1)
                    Direction = Digits(line, 3, 1)
                    Average = Digits(line, 4, 1)
                End If
            Case "M"c
                If Digits(line, 1, 1) >= 0 AndAlso Digits(line, 2, 4) >= 0 AndAlso Digits(line, 6, 4) >= 0 Then
                    Limits(Digits(line, 1, 1)) = line.Substring(2, 8)
                End If
            Case "U"c
                RefNo = line.Substring(1)
            Case "F"c
                Part = line.Substring(1)
            Case "Q"c
                OperatorName = line.Substring(1)
            Case "A"c
                Dim n As Integer = Digits(line, 1, 3)
                If n >= 1 AndAlso n <= Blocks.Count Then Blocks.RemoveAt(n - 1)
            Case "Z"c
                Dim blockNo As Integer = Digits(line, 1, 3)
                Dim page As Integer = Digits(line, 4, 3)
                If blockNo >= 0 AndAlso page >= 0 Then reply = PageReply(blockNo, page)
        End Select
        WriteState()
        If reply IsNot Nothing Then Send(reply)
    End Sub

    Private Function PageReply(blockNo As Integer, page As Integer) As String
        Dim readings As List(Of Reading) = Nothing
        If blockNo >= 1 AndAlso blockNo <= Blocks.Count Then readings = Blocks(blockNo - 1)
        Dim count As Integer = If(readings Is Nothing, 0, readings.Count)
        Dim flag As String = If(readings IsNot Nothing AndAlso count = 0, "0", "1")
        Dim pages As Integer = (count + 8) \ 9
        Dim sb As New StringBuilder()
        sb.Append("Z:").Append(Blocks.Count.ToString("000")).Append(blockNo.ToString("000")).Append(flag)
        sb.Append(count.ToString("000")).Append(pages.ToString("000"))
        If count > 0 Then
            For i As Integer = 9 * page To 9 * page + 8
                If i < count Then sb.Append(Record(readings(i))) Else sb.Append("00000000")
            Next
        End If
        Return sb.ToString()
    End Function

    Private Function Record(r As Reading) As String
        Dim tenths As Double = Math.Round(r.Value * 10, MidpointRounding.AwayFromZero)
        tenths = Math.Max(0, Math.Min(99999, tenths))
        Return CInt(tenths).ToString("00000") & r.Scale & r.Material & r.Direction
    End Function

    Private Sub Send(reply As String)
        Dim bytes As Byte() = Encoding.ASCII.GetBytes(reply & ChrW(10))
        StdOut.Write(bytes, 0, bytes.Length)
        StdOut.Flush()
    End Sub

    Private Sub WriteState()
        If StatePath.Length = 0 Then Return
        Dim sb As New StringBuilder()
        sb.Append("material=").Append(Material).Append(vbLf)
        sb.Append("unit=").Append(Unit).Append(vbLf)
        sb.Append("direction=").Append(Direction).Append(vbLf)
        sb.Append("average=").Append(Average).Append(vbLf)
        sb.Append("probe=").Append(Probe).Append(vbLf)
        For Each kv As KeyValuePair(Of Integer, String) In Limits
            sb.Append("limit").Append(kv.Key).Append("=").Append(kv.Value).Append(vbLf)
        Next
        sb.Append("ref=").Append(RefNo).Append(vbLf)
        sb.Append("part=").Append(Part).Append(vbLf)
        sb.Append("operator=").Append(OperatorName).Append(vbLf)
        sb.Append("blocks=").Append(Blocks.Count).Append(vbLf)
        For i As Integer = 0 To Blocks.Count - 1
            sb.Append("block").Append(i + 1).Append("=").Append(Blocks(i).Count).Append(vbLf)
        Next
        sb.Append("last=").Append(LastLine).Append(vbLf)
        Try
            File.WriteAllText(StatePath, sb.ToString(), New UTF8Encoding(False))
        Catch ex As Exception
            Console.Error.WriteLine("TesterStandIn: cannot write {0}: {1}", StatePath, ex.Message)
        End Try
    End Sub

End Module
