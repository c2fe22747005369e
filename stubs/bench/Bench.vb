' Stand-in for the shock-absorber test bench (a device nobody has here). It speaks the serial
' protocol that the program's code implies (modulo.vb enviar, frmMain.Graficas.vb
' tmrReadCommPort_Tick, frmConfiguracion.vb) over standard input and output, and computes what it
' sends from what it is told: crank rpm and gear teeth give the tooth times, a plain damper model
' gives the load cell.
' Run it with its standard input and output joined to a pseudo-terminal, e.g.
'   socat pty,link=/dev/ttyS1,raw,echo=0 EXEC:"mono Bench.exe"
' A file named bench.load in the current directory, holding one integer, puts that static load
' (in raw counts) on the load cell; it is re-read about once a second.
Imports System.IO
Imports System.Threading

Module Program

    Const ClockHz As Double = 115200       ' the tooth timer counts at this rate
    Const MaxDriveRpm As Double = 400      ' open-loop drive value 1023 means this rpm
    Const Stroke As Double = 0.05          ' crank stroke in metres
    Const CountsPerMs As Double = 20000    ' load-cell raw counts per m/s of piston speed
    Const Accel As Double = 600            ' rpm a second the motor gains or loses at most
    Const Slowest As Double = 0.9          ' a tooth's speed is at least this part of the last one's, and at most its inverse
    Const MinRpm As Double = 20            ' slowing to 0, the crank stops below this rpm

    ReadOnly gate As New Object()
    ' Set by the reader thread, read by the sender loop, always under gate.
    Dim runMode As Boolean
    Dim rpm As Double, target As Double, toothRpm As Double
    Dim teeth As Integer = 120
    Dim kp As Integer = 3, ki As Integer = 2, offset As Integer = 0, zero As Integer = 0
    Dim reportWanted As Boolean

    ReadOnly output As Stream = Console.OpenStandardOutput()

    Sub Main()
        Dim reader As New Thread(AddressOf ReadCommands)
        reader.IsBackground = True
        reader.Start()

        Dim clock = Diagnostics.Stopwatch.StartNew()
        Dim last As Double = 0, lastId As Double = -1, lastIdle As Double = 0
        Dim angle As Double = 0, teethDue As Double = 0, toothCount As Long = 0
        Dim temperature As Double = 25, staticLoad As Integer = 0
        Dim gap As Boolean = False

        Do
            Thread.Sleep(20)
            Dim now = clock.Elapsed.TotalSeconds
            Dim dt = now - last
            last = now
            Dim out As New List(Of Byte)

            If now - lastId >= 1 Then
                lastId = now
                out.AddRange(Text.Encoding.ASCII.GetBytes("#SHK 2.0" & vbCr))
                staticLoad = ReadStaticLoad()
            End If

            SyncLock gate
                If reportWanted Then
                    reportWanted = False
                    AddSetting(out, "P", kp)
                    AddSetting(out, "I", ki)
                    AddSetting(out, "T", offset)
                    AddSetting(out, "X", teeth)
                End If

                ' The crank's speed moves toward the speed it is sent, as a motor's does: by Accel rpm
                ' a second at most, and while teeth pass, each one keeps between Slowest and
                ' 1 / Slowest of the last one's speed. The program takes a tooth read 1.5 times
                ' slower than the last one it kept for the missing tooth, and compares the tooth
                ' after that one with the tooth before it: 0.9 * 0.9 = 0.81 stays above 1 / 1.5, and
                ' the missing tooth, read at half the speed, below it. Slowing to 0, the crank stops
                ' below MinRpm.
                rpm = Math.Max(rpm - Accel * dt, Math.Min(rpm + Accel * dt, target))
                If toothRpm > 0 Then rpm = Math.Max(toothRpm * Slowest, Math.Min(toothRpm / Slowest, rpm))
                If target = 0 And rpm < MinRpm Then rpm = 0

                If runMode And rpm > 0 Then
                    ' Teeth passing the pickup in this tick at the current speed.
                    teethDue += rpm / 60 * teeth * dt
                    Dim n = CInt(Math.Min(Math.Floor(teethDue), 2000))
                    teethDue -= Math.Floor(teethDue)
                    Dim omega = rpm * 2 * Math.PI / 60
                    Dim count = Clip(Math.Round(ClockHz * 60 / (rpm * teeth)), 1, 65535)
                    For i = 1 To n
                        angle += 2 * Math.PI / teeth
                        ' The gear lacks its first tooth, which marks each turn: no pulse comes
                        ' there, so the next pulse reports twice the tooth time.
                        If angle >= 2 * Math.PI - 0.000001 Then
                            angle = 0
                            gap = True
                            Continue For
                        End If
                        Dim speed = Stroke / 2 * omega * Math.Cos(angle)
                        Dim force = Clip(Math.Round(speed * CountsPerMs), -32767, 32767)
                        AddSample(out, 1, CInt(Clip(force + staticLoad, -32768, 32767)))
                        AddSample(out, 0, CInt(Clip(count * If(gap, 2, 1), 1, 65535)))
                        gap = False
                        toothRpm = rpm
                        toothCount += 1
                        temperature = Math.Min(temperature + 0.0002, 80)
                        If toothCount Mod 50 = 0 Then AddSample(out, 2, CInt(temperature))
                    Next
                Else
                    teethDue = 0
                    toothRpm = 0
                    If runMode And now - lastIdle >= 0.05 Then
                        lastIdle = now
                        AddSample(out, 1, CInt(Clip(staticLoad, -32768, 32767)))
                        AddSample(out, 2, CInt(temperature))
                    End If
                End If
            End SyncLock

            If out.Count > 0 Then
                Try
                    output.Write(out.ToArray(), 0, out.Count)
                    output.Flush()
                Catch ex As IOException
                    Environment.Exit(0)
                End Try
            End If
        Loop
    End Sub

    ' Reads commands from the program: one-byte commands below 128, 4-byte packets from 128 up.
    Sub ReadCommands()
        Dim input = Console.OpenStandardInput()
        Dim buf(255) As Byte, packet(3) As Byte, inPacket As Integer = 0, teethNext As Boolean = False
        Do
            Dim n = input.Read(buf, 0, buf.Length)
            If n <= 0 Then Environment.Exit(0)
            SyncLock gate
                For i = 0 To n - 1
                    Dim b = buf(i)
                    If teethNext Then
                        teethNext = False
                        If b > 0 Then teeth = b
                    ElseIf inPacket > 0 Then
                        packet(inPacket) = b
                        inPacket += 1
                        If inPacket = 4 Then
                            inPacket = 0
                            If (packet(0) Xor packet(1) Xor packet(2)) = packet(3) Then
                                SetValue(Chr(packet(0) - 128), packet(1) + 256 * packet(2))
                            End If
                        End If
                    ElseIf b >= 128 Then
                        packet(0) = b
                        inPacket = 1
                    ElseIf b = Asc("R") Then
                        runMode = True
                    ElseIf b = Asc("S") Then
                        runMode = False
                        rpm = 0
                        target = 0
                        toothRpm = 0
                    ElseIf b = Asc("&") Then
                        reportWanted = True
                    ElseIf b = Asc("X") Then
                        teethNext = True
                    End If
                Next
            End SyncLock
        Loop
    End Sub

    Sub SetValue(key As Char, value As Integer)
        Select Case key
            Case "R"c : target = value
            Case "O"c : target = value / 1023 * MaxDriveRpm
            Case "P"c : kp = value
            Case "I"c : ki = value
            Case "T"c : offset = value
            Case "Z"c : zero = value
        End Select
    End Sub

    Function ReadStaticLoad() As Integer
        Dim load As Integer = 0
        Try
            If File.Exists("bench.load") Then Integer.TryParse(File.ReadAllText("bench.load").Trim(), load)
        Catch ex As IOException
        End Try
        Return load
    End Function

    ' A sample: channel digit, then the 16-bit value low byte first (negative values in two's complement).
    Sub AddSample(out As List(Of Byte), channel As Integer, value As Integer)
        out.Add(CByte(Asc("0") + channel))
        out.Add(CByte(value And &HFF))
        out.Add(CByte((value >> 8) And &HFF))
    End Sub

    ' A setting report: key + 128, then the value low byte first.
    Sub AddSetting(out As List(Of Byte), key As String, value As Integer)
        out.Add(CByte(Asc(key) + 128))
        out.Add(CByte(value And &HFF))
        out.Add(CByte((value >> 8) And &HFF))
    End Sub

    Function Clip(x As Double, lo As Double, hi As Double) As Double
        Return Math.Max(lo, Math.Min(hi, x))
    End Function

End Module
