''' <summary>
''' Stand-in for the racing simulator's side of InSim (TCP) and OutGauge / MCI (UDP), which can't be
''' had here. It serves one tool on 127.0.0.1, prints the packets that the tool sends, answers the
''' requests the tool makes, and sends the packets typed on standard input, one a line:
''' NAME Field=value Field="text with spaces" ...  (fields named as in the tool's structures; MCI
''' car fields carry the car's number, as UniqueId1 or X2).
''' </summary>
Module Host

    ' Each layout lists Field:code in byte order. B byte, W 16 bits, I 32 bits, F single,
    ' Sn text of n bytes, Xn n bytes of padding. The end is padded as the structures are.
    Private Const Head As String = "Size:B Type:B ReqI:B "
    Private ReadOnly Layouts As New Dictionary(Of String, String) From {
        {"ISI", Head & "Zero:B UDPPort:W Flags:W Sp0:B Prefix:B Interval:B Admin:S16 IName:S16"},
        {"VER", Head & "Zero:B Version:S8 Product:S6 InSimVer:B"},
        {"TINY", Head & "SubT:B"},
        {"SMALL", Head & "SubT:B UVal:I"},
        {"STA", Head & "Zero:B ReplaySpeed:F Flags:W InGameCam:B ViewPLID:B NumP:B NumConns:B NumFinished:B RaceInProg:B QualMins:B RaceLaps:B Spare2:B Spare3:B Track:S6 Weather:B Wind:B"},
        {"ISM", Head & "Zero:B Host:B Sp1:B Sp2:B Sp3:B HName:S32"},
        {"RST", Head & "Zero:B RaceLaps:B QualMins:B NumP:B Spare:B Track:S6 Weather:B Wind:B Flags:W NumNodes:W NodeFinish:W NodeSplit1:W NodeSplit2:W NodeSplit3:W"},
        {"NPL", Head & "PLID:B UCID:B PType:B Flags:W PName:S24 Plate:S8 CName:S4 SName:S16 Tyre1:B Tyre2:B Tyre3:B Tyre4:B H_Mass:B H_TRes:B SpB:B Pass:B Spare:I Sp0:B NumP:B Sp2:B Sp3:B"},
        {"PLL", Head & "PLID:B"},
        {"CRS", Head & "PLID:B"},
        {"LAP", Head & "PLID:B LTime:I ETime:I LapsDone:B Flags:B Sp0:B Penalty:B NumStops:B Sp3:B"},
        {"SPX", Head & "PLID:B STime:I ETime:I Split:B Penalty:B NumStops:B Sp3:B"},
        {"PIT", Head & "PLID:B LapsDone:W Flags:W Sp0:B Penalty:B NumStops:B Sp3:B Tyres1:B Tyres2:B Tyres3:B Tyres4:B Work:I Spare:I"},
        {"PSF", Head & "PLID:B STime:I Spare:I"},
        {"PLA", Head & "PLID:B Fact:B Sp1:B Sp2:B Sp3:B"},
        {"FIN", Head & "PLID:B TTime:I BTime:I SpA:B NumStops:B Confirm:B SpB:B LapsDone:W Flags:W"},
        {"MCI", Head & "NumC:B" & String.Concat(Enumerable.Range(1, 8).Select(Function(n) String.Format(" Node{0}:W Lap{0}:W UniqueId{0}:B Position{0}:B Sp2{0}:B Sp3{0}:B X{0}:I Y{0}:I Z{0}:I Speed{0}:W Direction{0}:W Heading{0}:W AngVel{0}:W", n)))},
        {"MSL", Head & "Sound:B Msg:S128"},
        {"BFN", Head & "SubT:B UCID:B ClickID:B Inst:B Sp3:B"},
        {"BTN", Head & "UCID:B ClickID:B Inst:B BStyle:B TypeIn:B L:B T:B W:B H:B Text:S20"},
        {"OG", "Time:I Car:S4 Flags:B Pad:X1 Gear:W Speed:F RPM:F Turbo:F EngTemp:F Fuel:F OilPress:F Spare1:F Spare2:F Spare3:F Throttle:F Brake:F Clutch:F Display1:S16 Display2:S16"}}
    Private ReadOnly Types As New Dictionary(Of String, Byte) From {
        {"ISI", 1}, {"VER", 2}, {"TINY", 3}, {"SMALL", 4}, {"STA", 5}, {"ISM", 10}, {"RST", 17}, {"NPL", 21}, {"PLL", 23}, {"LAP", 24}, {"SPX", 25},
        {"PIT", 26}, {"PSF", 27}, {"PLA", 28}, {"FIN", 34}, {"MCI", 38}, {"MSL", 40}, {"CRS", 41}, {"BFN", 42}, {"BTN", 45}}
    ' What is printed of each packet the tool sends.
    Private ReadOnly Shown As New Dictionary(Of String, String()) From {
        {"ISI", {"Admin", "IName", "UDPPort", "Flags"}}, {"TINY", {"SubT"}}, {"SMALL", {"SubT", "UVal"}}, {"MSL", {"Msg"}},
        {"BTN", {"ClickID", "L", "T", "W", "H", "Text"}}, {"BFN", {"ClickID"}}}

    Private Const TINY_SST As Integer = 7
    Private Const TINY_NPL As Integer = 14

    Private stream As NetworkStream
    Private udpPort As Integer
    Private state As New Dictionary(Of String, String)
    Private ReadOnly players As New List(Of Dictionary(Of String, String))

    Sub Main(ByVal args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 29999)
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("Listening on 127.0.0.1:" & port)
        ' Only the first connection is accepted. The simulator's InSim accepts several tools at
        ' once.
        Dim client As TcpClient = listener.AcceptTcpClient()
        stream = client.GetStream()
        Console.WriteLine("Tool connected")
        Dim reader As New Thread(AddressOf ReadTool)
        reader.Start()

        Dim line As String = Console.ReadLine()
        Do Until line Is Nothing
            Try
                If line.Trim() <> "" Then Typed(line)
            Catch ex As Exception
                Console.WriteLine("Not sent: " & ex.Message)
            End Try
            line = Console.ReadLine()
        Loop
        reader.Join()
    End Sub

    ''' <summary>
    ''' Reads the tool's packets until it disconnects, prints each and answers the requests.
    ''' </summary>
    Private Sub ReadTool()
        Try
            ReadPackets()
        Catch ex As IOException
        End Try
        Console.WriteLine("Tool disconnected")
        Environment.Exit(0)
    End Sub

    Private Sub ReadPackets()
        Dim sizeByte(0) As Byte
        Do While stream.Read(sizeByte, 0, 1) = 1
            Dim data(sizeByte(0) - 1) As Byte
            data(0) = sizeByte(0)
            Dim got As Integer = 1
            Do While got < data.Length
                Dim n As Integer = stream.Read(data, got, data.Length - got)
                If n = 0 Then Exit Do
                got += n
            Loop
            Dim name As String = Types.FirstOrDefault(Function(t) t.Value = data(1)).Key
            If name Is Nothing OrElse Not Layouts.ContainsKey(name) Then
                Console.WriteLine("Packet type " & data(1) & ", " & data.Length & " bytes")
                Continue Do
            End If
            Dim f As Dictionary(Of String, String) = Decode(Layouts(name), data)
            If Shown.ContainsKey(name) Then
                Console.WriteLine(name & " " & String.Join(" ", Shown(name).Select(Function(k) k & "=" & f(k))))
            Else
                Console.WriteLine(name)
            End If
            ' The Admin password is printed but never checked. The simulator refuses an ISI whose
            ' password does not match its own.
            If name = "ISI" Then
                udpPort = CInt(f("UDPPort"))
                ' The version and product are fixed here, whereas the simulator reports its own.
                If f("ReqI") <> "0" Then Send("VER", Answer(New Dictionary(Of String, String) From {{"Version", "1.0"}, {"Product", "STUB"}}, f))
            ElseIf name = "TINY" AndAlso CInt(f("SubT")) = TINY_SST Then
                Send("STA", Answer(state, f))
            ElseIf name = "TINY" AndAlso CInt(f("SubT")) = TINY_NPL Then
                SyncLock players
                    For Each p In players
                        Send("NPL", Answer(p, f))
                    Next
                End SyncLock
            End If
        Loop
    End Sub

    ''' <summary>A copy of the packet's fields, with the ReqI of the request it answers.</summary>
    Private Function Answer(ByVal fields As Dictionary(Of String, String), ByVal request As Dictionary(Of String, String)) As Dictionary(Of String, String)
        Dim a As New Dictionary(Of String, String)(fields)
        a("ReqI") = request("ReqI")
        Return a
    End Function

    ''' <summary>
    ''' One line typed on standard input: the packet's name, then Field=value pairs.
    ''' </summary>
    Private Sub Typed(ByVal line As String)
        Dim name As String = line.Trim().Split(" "c)(0).ToUpperInvariant()
        If Not Layouts.ContainsKey(name) Then Throw New ArgumentException("unknown packet " & name)
        Dim f As New Dictionary(Of String, String)
        For Each m As Match In Regex.Matches(line, "(\w+)=(""[^""]*""|\S*)")
            f(m.Groups(1).Value) = m.Groups(2).Value.Trim(""""c)
        Next
        Select Case name
            Case "STA"
                state = f
            Case "NPL"
                SyncLock players
                    players.RemoveAll(Function(p) p.ContainsKey("PLID") AndAlso p("PLID") = f("PLID"))
                    players.Add(f)
                End SyncLock
            Case "PLL"
                SyncLock players
                    players.RemoveAll(Function(p) p.ContainsKey("PLID") AndAlso p("PLID") = f("PLID"))
                End SyncLock
            Case "MCI"
                If Not f.ContainsKey("NumC") Then
                    f("NumC") = Enumerable.Range(1, 8).Where(Function(n) f.Keys.Any(Function(k) k.EndsWith(n.ToString()))).DefaultIfEmpty(0).Max().ToString()
                End If
        End Select
        If name = "MCI" OrElse name = "OG" Then
            Dim data As Byte() = Encode(name, f)
            Using udp As New UdpClient()
                ' MCI and OutGauge go out only when typed. The simulator sends MCI at the interval
                ' the ISI asks for, and OutGauge to the address and port in its own configuration,
                ' not to the InSim UDPPort.
                udp.Send(data, data.Length, "127.0.0.1", udpPort)
            End Using
        Else
            Send(name, f)
        End If
    End Sub

    Private Sub Send(ByVal name As String, ByVal f As Dictionary(Of String, String))
        Dim data As Byte() = Encode(name, f)
        SyncLock stream
            stream.Write(data, 0, data.Length)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Lays the fields out in the structure's byte order; Size and Type are filled in here.
    ''' </summary>
    Private Function Encode(ByVal name As String, ByVal f As Dictionary(Of String, String)) As Byte()
        Dim ms As New MemoryStream()
        Dim w As New BinaryWriter(ms)
        For Each field In Layouts(name).Split(" "c)
            Dim key As String = field.Split(":"c)(0)
            Dim code As String = field.Split(":"c)(1)
            Dim v As String = If(f.ContainsKey(key), f(key), "")
            Dim num As Double = If(v = "", 0, Double.Parse(If(code.StartsWith("S"), "0", v), Globalization.CultureInfo.InvariantCulture))
            Select Case code(0)
                Case "B"c : w.Write(CByte(If(key = "Type", Types(name), CLng(num) And 255)))
                Case "W"c : w.Write(CUShort(CLng(num) And 65535))
                Case "I"c : w.Write(CUInt(CLng(num) And &HFFFFFFFFL))
                Case "F"c : w.Write(CSng(num))
                Case "S"c
                    Dim text(CInt(code.Substring(1)) - 1) As Byte
                    Dim b As Byte() = Encoding.ASCII.GetBytes(v)
                    Array.Copy(b, text, Math.Min(b.Length, text.Length - 1))
                    w.Write(text)
                Case "X"c : w.Write(New Byte(CInt(code.Substring(1)) - 1) {})
            End Select
        Next
        Dim align As Integer = If(Layouts(name).Contains(":I") OrElse Layouts(name).Contains(":F"), 4, If(Layouts(name).Contains(":W"), 2, 1))
        Do While ms.Length Mod align <> 0
            w.Write(CByte(0))
        Loop
        Dim data As Byte() = ms.ToArray()
        If Types.ContainsKey(name) Then data(0) = CByte(data.Length)
        Return data
    End Function

    Private Function Decode(ByVal layout As String, ByVal data As Byte()) As Dictionary(Of String, String)
        Dim f As New Dictionary(Of String, String)
        Dim r As New BinaryReader(New MemoryStream(data))
        For Each field In layout.Split(" "c)
            Dim key As String = field.Split(":"c)(0)
            Dim code As String = field.Split(":"c)(1)
            If r.BaseStream.Position >= data.Length Then Exit For
            Select Case code(0)
                Case "B"c : f(key) = r.ReadByte().ToString()
                Case "W"c : f(key) = r.ReadUInt16().ToString()
                Case "I"c : f(key) = r.ReadInt32().ToString()
                Case "F"c : f(key) = r.ReadSingle().ToString(Globalization.CultureInfo.InvariantCulture)
                Case "S"c : f(key) = Encoding.ASCII.GetString(r.ReadBytes(CInt(code.Substring(1)))).Split(Chr(0))(0)
                Case "X"c : r.ReadBytes(CInt(code.Substring(1)))
            End Select
        Next
        Return f
    End Function
End Module
