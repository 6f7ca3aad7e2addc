' A plain stand-in for the T-Pad hardware, written from the two programs' serial code (what they
' send and how their parsers read the replies); no part of the real firmware. It opens the device
' end of a virtual serial cable (first argument, default /dev/ttyTPAD; 115200 8N1), answers the
' commands, keeps the device state, and turns inputs typed on standard input into the current
' mode's serial events. Run it under Mono with LD_PRELOAD=libptyshim.so (see stubs/start-device.sh).
Imports System.Collections.Generic
Imports System.IO.Ports
Imports System.Threading

Module TPadDevice

    ' Inputs, one per line on standard input:
    '   press b1 .. press b10     release b1 .. release b10     buttons 1-10
    '   press opto1 / opto2       release opto1 / opto2         optical keys
    '   press vk                  release vk                    voice key
    '   press ttl                 release ttl                   TTL input (port T)
    '   level opto1 N .. level opto4 N    light at the opto, 0 (black) .. 255 (white)
    '   level vk N                        sound at the voice key, 0 .. 255
    '   state                             print mode, timer, thresholds and levels
    '   quit
    ' A press or release goes to the program in the current mode's form:
    '   mode 2      one character, the key-down / key-up byte of settings lines 21-48
    '   modes 3, 5  a line "A P 3 12345" + LF: port (A buttons, 0 = button 10; C optos; M voice
    '               key; T TTL), P/R, input number, ms since the last R
    '   mode 6      two hex digits of the input state: bit7 TTL, bit6 voice key, bit5/4 opto 2/1,
    '               bits 3-0 buttons 4-1
    '   mode 4      kept for DUMP (and typed as a key, shown here only); modes 0 and 1 send nothing.
    ' Sweeps: "AAO1 v" / "AAO2 v" (0-255) answer 1 when v + light >= 255, so the level found over
    ' black is high and over white low; 001's "AAO<n>" then "<v>" (0-127) compares 2v + light.
    ' "AAVK v" answers 1 when the sound level is at least v. Each sets that input's threshold.

    Private Const Usage As String = "Inputs: press|release b1..b10|opto1|opto2|vk|ttl, level opto1..opto4|vk 0-255, state, quit"
    Private ReadOnly InputNames() As String = {"b1", "b2", "b3", "b4", "b5", "b6", "b7", "b8", "b9", "b10", "opto1", "opto2", "vk", "ttl"}
    Private Const TtlOn As String = "1234567890[]-"
    Private Const TtlOff As String = "!@#$%^&*(){}_"

    Private port As SerialPort
    Private ReadOnly gate As New Object

    Private mode As Integer
    ' GETS lines 0-53: header, default mode, VK threshold, opto1 gain/threshold, opto2
    ' gain/threshold, 14 HID keys, 14 key-down bytes, 14 key-up bytes, serial keystroke, debounce,
    ' opto smoothing, VK smoothing, firmware. SNDS replaces lines 1-52; SAVS keeps a power-on copy.
    Private settings() As String = ("GETS|1|40|128|160|128|160|A|B|C|D|E|F|G|H|I|J|K|L|M|N|" &
        "1|2|3|4|5|6|7|8|9|0|[|]|-|=|!|@|#|$|%|^|&|*|(|)|{|}|_|+|0|10|5|5|20251204").Split("|"c)
    Private saved() As String = CType(settings.Clone(), String())
    Private sepv() As String = {"0", "0", "0", "0", "0", "0", "0", "0"}   ' 001's SEPV; values
    Private ReadOnly timer As Stopwatch = Stopwatch.StartNew()            ' ms since the last R
    Private ReadOnly stored As New List(Of String)                        ' mode-4 events
    Private ReadOnly pressed(13) As Boolean
    Private ReadOnly optoLevel(4) As Integer
    Private vkLevel As Integer

    Private rx As String = ""                                 ' command text received so far
    Private ReadOnly lastRx As Stopwatch = Stopwatch.StartNew()
    Private pending As String = ""                            ' SNDS, SEPV or AAO<n>: lines follow
    Private pendingCount As Integer
    Private ReadOnly probe As Stopwatch = Stopwatch.StartNew()

    Sub Main(ByVal args() As String)
        port = New SerialPort(If(args.Length > 0, args(0), "/dev/ttyTPAD"), 115200, Parity.None, 8, StopBits.One)
        port.Open()
        mode = CInt(Val(settings(1)))
        Console.WriteLine("T-Pad stand-in on " & port.PortName & ", mode " & mode)
        Console.WriteLine(Usage)

        Dim reader As New Thread(AddressOf ReadSerial)
        reader.IsBackground = True
        reader.Start()

        Do
            Dim line As String = Console.ReadLine()
            ' With standard input closed the device goes on answering the program.
            If line Is Nothing Then Thread.Sleep(Timeout.Infinite)
            Dim w() As String = line.Trim().ToLower().Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            If w.Length = 0 Then Continue Do
            SyncLock gate
                If w(0) = "quit" Then Exit Do
                If (w(0) = "press" Or w(0) = "release") AndAlso w.Length = 2 AndAlso Array.IndexOf(InputNames, w(1)) >= 0 Then
                    InputChanged(Array.IndexOf(InputNames, w(1)), w(0) = "press")
                ElseIf w(0) = "level" AndAlso w.Length = 3 AndAlso w(1) Like "opto[1-4]" Then
                    optoLevel(CInt(w(1).Substring(4))) = CInt(Val(w(2)))
                ElseIf w(0) = "level" AndAlso w.Length = 3 AndAlso w(1) = "vk" Then
                    vkLevel = CInt(Val(w(2)))
                ElseIf w(0) = "state" Then
                    Console.WriteLine("mode " & mode & ", timer " & timer.ElapsedMilliseconds & " ms, stored " & stored.Count &
                                      ", thresholds VK " & settings(2) & " opto1 " & settings(4) & " opto2 " & settings(6) &
                                      ", levels opto " & optoLevel(1) & " " & optoLevel(2) & " " & optoLevel(3) & " " & optoLevel(4) & " vk " & vkLevel & ", SEPV " & String.Join(" ", sepv))
                Else
                    Console.WriteLine(Usage)
                End If
            End SyncLock
        Loop
        port.Close()
    End Sub

    ' ---- inputs from standard input ----

    Private Sub InputChanged(ByVal i As Integer, ByVal down As Boolean)
        pressed(i) = down
        Select Case mode
            Case 2
                Write(settings(If(down, 21, 35) + i))
            Case 3, 4, 5
                Dim ev As String = EventLine(i, down)
                If mode = 4 Then stored.Add(ev) Else Write(ev & vbLf)
                If mode <> 5 Then Console.WriteLine("(HID key " & settings(7 + i) & If(down, " down)", " up)"))
            Case 6
                Dim bits As Integer = 0
                For Each b As Integer In New Integer() {13, 12, 11, 10, 3, 2, 1, 0}
                    bits = bits * 2 + If(pressed(b), 1, 0)
                Next
                Write(bits.ToString("X2"))
            Case 1
                Console.WriteLine("(HID key " & settings(7 + i) & If(down, " down)", " up)"))
        End Select
    End Sub

    ' "A P 3 12345": port, P/R, input number, ms since the last R.
    Private Function EventLine(ByVal i As Integer, ByVal down As Boolean) As String
        Dim portAndNumber As String
        If i < 10 Then
            portAndNumber = "A " & If(down, "P", "R") & " " & ((i + 1) Mod 10)
        ElseIf i < 12 Then
            portAndNumber = "C " & If(down, "P", "R") & " " & (i - 9)
        Else
            portAndNumber = If(i = 12, "M ", "T ") & If(down, "P", "R") & " 1"
        End If
        Return portAndNumber & " " & timer.ElapsedMilliseconds
    End Function

    ' ---- commands from the program ----

    Private Sub ReadSerial()
        Do
            SyncLock gate
                If port.BytesToRead > 0 Then
                    For Each c As Char In port.ReadExisting()
                        Received(c)
                    Next
                    lastRx.Restart()
                ElseIf rx <> "" AndAlso pending = "" AndAlso lastRx.ElapsedMilliseconds >= 100 Then
                    ' Z, T, R, a bare X and TTL output bytes come without a line end; the 002
                    ' program sends a command 25 ms a character, so 100 ms quiet ends it.
                    Dim cmd As String = rx
                    rx = ""
                    Command(cmd)
                End If
            End SyncLock
            Thread.Sleep(1)
        Loop
    End Sub

    Private Sub Received(ByVal c As Char)
        ' A lone R or T followed by anything but the E of RESE/REST/TEST was a whole command.
        If pending = "" AndAlso (rx = "R" Or rx = "T") AndAlso c <> "E"c Then
            Command(rx)
            rx = ""
        End If
        ' TTL output bytes have no line end and may run straight into the next command: in modes
        ' 1-5 a line character at the start of a command acts at once, and in mode 6 two hex
        ' digits followed by anything but the O of AAO were a whole port byte.
        If pending = "" AndAlso rx = "" AndAlso mode >= 1 AndAlso mode <= 5 AndAlso (TtlOn & TtlOff).IndexOf(c) >= 0 Then
            Command(c)
            Exit Sub
        End If
        If pending = "" AndAlso mode = 6 AndAlso rx Like "[0-9A-F][0-9A-F]" AndAlso c <> "O"c Then
            Command(rx)
            rx = ""
        End If
        rx = rx & c
        If rx.EndsWith(">>") Then
            rx = rx.Substring(0, rx.Length - 2)
            probe.Restart()
        ElseIf rx.EndsWith("<<") Then
            ' The latency probe answers the time between >> and << in units of 1.742 us
            ' (the program multiplies by 0.001742 to get ms).
            rx = rx.Substring(0, rx.Length - 2)
            Reply(CStr(CLng(probe.Elapsed.TotalMilliseconds / 0.001742)))
        ElseIf rx = "Z" AndAlso pending = "" Then
            rx = ""
            Command("Z")
        ElseIf c = vbLf Then
            Dim line As String = rx.TrimEnd(ControlChars.Cr, ControlChars.Lf).Trim()
            rx = ""
            If line <> "" Then Command(line)
        End If
    End Sub

    Private Sub Command(ByVal cmd As String)
        Console.WriteLine("PC>  " & cmd)

        ' Lines that follow SNDS (52), SEPV; (8) or 001's AAO<n> (1).
        If pending = "SNDS" Then
            pendingCount += 1
            settings(pendingCount) = cmd
            If pendingCount = 52 Then pending = ""
            Exit Sub
        ElseIf pending = "SEPV" Then
            sepv(pendingCount) = cmd
            pendingCount += 1
            If pendingCount = 8 Then pending = ""
            Exit Sub
        ElseIf pending.StartsWith("AAO") Then
            Dim n As Integer = CInt(pending.Substring(3))
            pending = ""
            sepv(3 + n) = cmd
            Reply(If(2 * Val(cmd) + optoLevel(n) >= 255, "1", "0"))
            Exit Sub
        End If

        Dim w() As String = cmd.Split(" "c)
        Select Case w(0)
            Case "X"
                mode = 0
                Reply("MODE 0")
            Case "MOD1", "MOD2", "MOD3", "MOD4", "MOD5", "MOD6"
                mode = CInt(cmd.Substring(3, 1))
                If mode = 4 Then stored.Clear()
                Reply("MODE " & mode)
            Case "Z"
                Reply(CStr(mode))
            Case "T"
                Reply(CStr(timer.ElapsedMilliseconds))
            Case "R"
                timer.Restart()
            Case "GETS"
                Reply(String.Join(vbCrLf, settings) & vbCrLf & "DONE")
            Case "FIRM"
                Reply(settings(53))
            Case "AAO1", "AAO2", "AAO3", "AAO4"
                If w.Length = 1 Then
                    pending = w(0)
                Else
                    Dim n As Integer = CInt(w(0).Substring(3))
                    If n <= 2 Then settings(2 + 2 * n) = w(1)
                    Reply(If(Val(w(1)) + optoLevel(n) >= 255, "1", "0"))
                End If
            Case "AAVK"
                settings(2) = w(w.Length - 1)
                Reply(If(vkLevel >= Val(settings(2)), "1", "0"))
            Case "SAVS"
                saved = CType(settings.Clone(), String())
            Case "SNDS"
                pending = "SNDS"
                pendingCount = 0
            Case "SEPV;", "SEPV"
                pending = "SEPV"
                pendingCount = 0
            Case "RESE"
                settings = CType(saved.Clone(), String())
                mode = CInt(Val(settings(1)))
                timer.Restart()
            Case "DUMP"
                Reply("DUMP" & vbCrLf & stored.Count)
                For Each ev As String In stored
                    Reply(ev)
                Next
                Reply("DONE")
            Case "SPIF"
                stored.Clear()
                Reply("DONE;")
            Case Else
                TtlOutput(cmd)
        End Select
    End Sub

    ' Output lines driven by the program: modes 1-5 one character per change, mode 6 a hex byte
    ' (bits 7-0 = lines 5, 13, 12, 11, 4, 3, 2, 1).
    Private Sub TtlOutput(ByVal cmd As String)
        If mode = 6 AndAlso cmd.Length = 2 AndAlso Uri.IsHexDigit(cmd(0)) AndAlso Uri.IsHexDigit(cmd(1)) Then
            Dim value As Integer = Convert.ToInt32(cmd, 16)
            Dim lines As String = ""
            Dim names() As Integer = {5, 13, 12, 11, 4, 3, 2, 1}
            For b As Integer = 0 To 7
                If (value And (128 >> b)) <> 0 Then lines = lines & " " & names(b)
            Next
            Console.WriteLine("(TTL out lines on:" & lines & ")")
        ElseIf mode >= 1 AndAlso mode <= 5 AndAlso cmd.Trim((TtlOn & TtlOff).ToCharArray()) = "" Then
            For Each c As Char In cmd
                If TtlOn.IndexOf(c) >= 0 Then Console.WriteLine("(TTL out line " & (TtlOn.IndexOf(c) + 1) & " on)")
                If TtlOff.IndexOf(c) >= 0 Then Console.WriteLine("(TTL out line " & (TtlOff.IndexOf(c) + 1) & " off)")
            Next
        Else
            Console.WriteLine("(unknown command)")
        End If
    End Sub

    ' ---- sending ----

    ' Replies end in CR LF: the program's parser drops the two characters before the LF.
    Private Sub Reply(ByVal s As String)
        Write(s & vbCrLf)
    End Sub

    Private Sub Write(ByVal s As String)
        port.Write(s)
        Console.WriteLine("dev> " & s.TrimEnd(ControlChars.Cr, ControlChars.Lf))
    End Sub

End Module
