' Stand-in for the SUR receiver (the real device cannot be had here). It speaks the line protocol of
' sur-protocol.md on its standard input and output, which socat joins to a pseudo-terminal such as
' /dev/ttyUSB0: a 256-byte EEPROM holding factory values of its own, a clock kept as an offset from
' this machine's clock, the records of the file it is started with, and debug lines every 200 ms.
' Usage: mono SurStandIn.exe <records file>
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Threading

Module SurStandIn

    ReadOnly Identity As String = "0042,3.1RC"
    ReadOnly Eeprom(255) As Byte
    ReadOnly Records As New List(Of String)
    ReadOnly Output As Stream = Console.OpenStandardOutput()
    Dim ClockOffset As TimeSpan = TimeSpan.Zero
    Dim DebugOn As Boolean

    Sub Main(ByVal args() As String)
        FactoryDefaults()
        Records.AddRange(File.ReadAllLines(args(0)))
        Dim debugThread As New Thread(AddressOf SendDebugLines)
        debugThread.IsBackground = True
        debugThread.Start()

        Dim input As Stream = Console.OpenStandardInput()
        Dim command As New StringBuilder
        Dim b As Integer = input.ReadByte()
        While b >= 0
            If b = 13 Then
                Answer(command.ToString())
                command.Clear()
            ElseIf b <> 10 Then
                command.Append(ChrW(b))
            End If
            b = input.ReadByte()
        End While
    End Sub

    Sub FactoryDefaults()
        Array.Clear(Eeprom, 0, Eeprom.Length)
        For channel As Integer = 1 To 15
            Eeprom(channel) = CByte(channel * 4)     'channel n at 28 + 2n kHz
        Next
        Eeprom(&H10) = &H40                          'Rcode frequency 60 kHz
        Eeprom(&H11) = &HFF                          'Ping/Response off
        Eeprom(&H12) = 5                             'channels scanned
        Eeprom(&H13) = &H35                          'channel delay 3, scan delay 5
        Eeprom(&H14) = 4                             'PIMIN 20
        Eeprom(&H15) = 12                            'PIMAX 240
        Eeprom(&H16) = 10                            'AGCc
        Eeprom(&H17) = 20                            'lowG
        Eeprom(&H18) = 8                             'gain
        Eeprom(&H19) = 1                             'filter
        Eeprom(&H1A) = 30                            'Rcode listening
    End Sub

    Sub Send(ByVal line As String)
        Dim bytes() As Byte = Encoding.ASCII.GetBytes(line & vbCr)
        SyncLock Output
            Output.Write(bytes, 0, bytes.Length)
            Output.Flush()
        End SyncLock
    End Sub

    Function IsHex(ByVal text As String) As Boolean
        Dim value As Integer
        Return Integer.TryParse(text, NumberStyles.HexNumber, CultureInfo.InvariantCulture, value)
    End Function

    Sub Answer(ByVal command As String)
        Dim now As DateTime = DateTime.Now + ClockOffset
        Dim stamp As DateTime
        If command.Length = 3 AndAlso command(0) = "r"c AndAlso IsHex(command.Substring(1)) Then
            Send(command & Eeprom(Convert.ToInt32(command.Substring(1), 16)).ToString("X2"))
        ElseIf command.Length = 5 AndAlso command(0) = "w"c AndAlso IsHex(command.Substring(1)) Then
            Dim address As Integer = Convert.ToInt32(command.Substring(1, 2), 16)
            Eeprom(address) = Convert.ToByte(command.Substring(3, 2), 16)
            Send(command.Substring(0, 3) & Eeprom(address).ToString("X2"))
        ElseIf command = "i" Then
            Send("i" & Identity)
        ElseIf command = "t" Then
            Send("t" & now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture))
        ElseIf command.StartsWith("t") AndAlso DateTime.TryParseExact(command.Substring(1), "yyyyMMddHHmmss",
                CultureInfo.InvariantCulture, DateTimeStyles.None, stamp) Then
            ClockOffset = stamp - DateTime.Now
            Send(command)
        ElseIf command = "n" Then
            Send("n" & Records.Count)
        ElseIf command = "d" OrElse command = "h" Then
            Send(command & Records.Count)
            If command = "h" Then
                Thread.Sleep(200)                    'both ends switch to 115200 here
            End If
            For Each record As String In Records
                Send(record)
            Next
        ElseIf command = "e" Then
            Records.Clear()
            Send("e")
        ElseIf command = "f" Then
            FactoryDefaults()
            Send("f")
        ElseIf command = "z1" OrElse command = "z0" Then
            DebugOn = (command = "z1")
            Send(command)
        ElseIf command <> "" Then
            Send("?")
        End If
    End Sub

    ' While debug is on, one line every 200 ms for each scanned channel in turn.
    Sub SendDebugLines()
        Dim channel As Integer = 0
        Do
            Thread.Sleep(200)
            If DebugOn Then
                channel = channel Mod Math.Max(1, Math.Min(15, CInt(Eeprom(&H12)))) + 1
                Send("ch" & channel & " " & (Eeprom(channel) / 2 + 28).ToString(CultureInfo.InvariantCulture))
            End If
        Loop
    End Sub

End Module
