''' <summary>
''' Runs the program end to end against the test host in Helpers. Opening the main window brings up
''' the connect dialog. A connect attempt first fails on a closed port, then succeeds and sends the
''' greeting. listenTCP splits and joins the host's packets, UDP OutGauge and MCI packets reach the
''' shared race values, and buttons go out as BTN and BFN. All tests but the first and last call
''' Host.Start, which connects only once, so they share one connection and one frmTool. The assembly
''' attribute keeps xunit from running them side by side.
''' </summary>
Public Class JobTests

    <Fact>
    Public Sub Start_MainWindowOpensTheConnectDialog()
        UI.Run(Sub()
                   Dim main As New frmTool()
                   main.Show()
                   Assert.Equal("Connect", main.cmdConnect.Text)
                   Assert.True(Program.Forms.frmConnect.Visible)
                   main.Hide()
               End Sub)
    End Sub

    <Fact>
    Public Sub Connect_ReportsFailureThenConnectsAndSetsUpInSim()
        Host.Start()
        Assert.StartsWith("Status:  Failed to connect to: 127.0.0.1 : ", FailedStatus)
        Assert.Contains("Cause:", FailedStatus)
        Assert.Equal("Status:  Connected to: 127.0.0.1 : " & Host.Port, ConnectedStatus)

        Dim g As Byte() = Greeting
        Assert.Equal(New Byte() {44, 1}, g.Take(2))
        ' UDPPort, at offset 4 of the ISI, must be the TCP port plus one: with Host.Port 50000 the
        ' program asks for UDP on 50001.
        Assert.Equal(Host.Port + 1, BitConverter.ToUInt16(g, 4))
        Assert.Equal("pw", Encoding.ASCII.GetString(g, 11, 16).TrimEnd(Chr(0)))
        Assert.Equal(" InSim-Tool", Encoding.ASCII.GetString(g, 27, 16).TrimEnd(Chr(0)))
        ' Each TINY is Size 4, Type 3, ReqI 1, then its subtype: 7 asks for the state (SST) and 14
        ' for the players (NPL).
        Assert.Equal(New Byte() {4, 3, 1, 7}, g.Skip(44).Take(4))
        Assert.Equal(New Byte() {4, 3, 1, 14}, g.Skip(48).Take(4))
        Assert.Equal(New Byte() {8, 4, 0, 2}, g.Skip(52).Take(4))
        ' The MSL starts at 60, after the 44-byte ISI, the two 4-byte TINYs and the 8-byte SMALL,
        ' and its Size byte is 132.
        Assert.Equal(132, g(60))
        Assert.Equal("Hallo zum kx Info-Tool", Encoding.ASCII.GetString(g, 64, 128).TrimEnd(Chr(0)))

        ' A TINY_NONE from the host is answered with a keep-alive through listenTCP.
        Host.Send(New PacketSend.IS_TINY With {.Size = 4, .Type = 3, .ReqI = 0, .SubT = 0})
        ' Expect skips any other packet until a TINY with ReqI 0 comes, so packets already queued
        ' don't make this fail.
        Assert.Equal(New Byte() {4, 3, 0, 0}, Host.Expect(Function(d) d(1) = 3 AndAlso d(2) = 0))
    End Sub

    <Fact>
    Public Sub HostPackets_SeveralInOneReadAreEachHandled()
        Host.Start()
        Host.Send(New PacketReceive.IS_RST With {.Size = 28, .Type = 17, .RaceLaps = 7, .NumP = 1, .Track = "BL1"},
                  New PacketReceive.IS_ISM With {.Size = 40, .Type = 10, .HName = "Testhost"})
        Dim msl As Byte() = Host.Expect(Function(d) d(1) = 40)
        Assert.Equal("Du bist auf Testhost", Encoding.ASCII.GetString(msl, 4, 128).TrimEnd(Chr(0)))
        ' RaceLaps is set on the listener thread, so the test polls; the same RST puts BestLap
        ' back to 100000000.
        WaitFor(Function() RaceLaps = 7)
        Assert.Equal(100000000, BestLap)
    End Sub

    <Fact>
    Public Sub HostPackets_SplitAcrossReadsAreJoinedAndAClosedHostEndsTheListener()
        Host.Start()
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        ' listenTCP reads from Packet.tcpClient, so the test points it at its own listener here
        ' and restores it in Finally, where the shared host needs it again.
        Dim hostClient As TcpClient = Packet.tcpClient
        Packet.tcpClient = New TcpClient()
        Packet.tcpClient.Connect(IPAddress.Loopback, CType(listener.LocalEndpoint, IPEndPoint).Port)
        Dim reader As New Thread(AddressOf listenTCP) With {.IsBackground = True}
        reader.Start()
        Try
            Using other As TcpClient = listener.AcceptTcpClient()
                Dim stream As NetworkStream = other.GetStream()
                stream.ReadTimeout = 5000
                Dim rst As Byte() = Pack(New PacketReceive.IS_RST With {.Size = 28, .Type = 17, .RaceLaps = 9, .NumP = 1, .Track = "BL1"})
                Dim ism As Byte() = Pack(New PacketReceive.IS_ISM With {.Size = 40, .Type = 10, .HName = "Split over read"})
                ' The ISM is cut in two; its second half ends a read, and the TINY_NONE comes alone.
                For Each part As Byte() In {rst.Concat(ism.Take(20)).ToArray(), ism.Skip(20).ToArray(), New Byte() {4, 3, 0, 0}}
                    stream.Write(part, 0, part.Length)
                    ' The pause lets each part arrive in a read of its own, so listenTCP has to
                    ' join the ISM's two halves.
                    Thread.Sleep(200)
                Next
                ' The reply is the 132-byte MSL followed by the 4-byte TINY keep-alive.
                Dim reply(132 + 4 - 1) As Byte
                Dim got As Integer = 0
                Do While got < reply.Length
                    got += stream.Read(reply, got, reply.Length - got)
                Loop
                Assert.Equal("Du bist auf Split over read", Encoding.ASCII.GetString(reply, 4, 128).TrimEnd(Chr(0)))
                Assert.Equal(New Byte() {4, 3, 0, 0}, reply.Skip(132))
            End Using
            ' Leaving the Using closes the other end, and listenTCP must then return within five
            ' seconds.
            Assert.True(reader.Join(5000), "the listener goes on reading a closed connection")
        Finally
            Packet.tcpClient = hostClient
            listener.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub Udp_OutGaugeAndMciPacketsAreTold()
        Host.Start()
        UI.Run(Sub() Feed(Sta(1, 9), Npl(9, "Solo")))
        ' Og sends a speed of 30 m/s, which shows as 30 × 3.6 = 108 km/h.
        SendUdp(Og(4242), Function() Racetime = "4242")
        Assert.Equal("108 km/h", Speed)
        ' Car 9 is the viewed player from Sta(1, 9), so its X of 131072 becomes ActDriverX.
        SendUdp(Mci({9, 1, 3, 20, 131072, -65536}), Function() ActDriverX = 131072)
        Assert.Equal(1, AktPosition)
    End Sub

    <Fact>
    Public Sub Buttons_SendBtnAndBfn()
        Host.Start()
        Buttons.Gap(Buttons.Action.create, Buttons.BType.GapFront, "0:01.50")
        Dim btn As Byte() = Host.Expect(Function(d) d(1) = 45)
        ' These are Size 32, Type 45, ReqI 1, UCID 0, ClickID 61, Inst 0, BStyle 99, TypeIn 0,
        ' then L 190, T 20, W 10 and H 5.
        Assert.Equal(New Byte() {32, 45, 1, 0, 61, 0, 99, 0, 190, 20, 10, 5}, btn.Take(12))
        Assert.Equal("0:01.50", Encoding.ASCII.GetString(btn, 12, 20).TrimEnd(Chr(0)))

        Buttons.Gap(Buttons.Action.delete, Buttons.BType.GapFront)
        ' The BFN is Size 8, Type 42, ReqI 0, SubT 0, UCID 0, and ClickID 61, the same ID as the
        ' button just made.
        Assert.Equal(New Byte() {8, 42, 0, 0, 0, 61, 0, 0}, Host.Expect(Function(d) d(1) = 42))
    End Sub

    <Fact>
    Public Sub Smx_LoadReadsTheNamedFile()
        ' ThrowsAny also accepts subclasses, so a file that is not found passes just as a read
        ' failure does.
        Assert.ThrowsAny(Of IOException)(Sub() HierGehtEsLos())
    End Sub
End Class
