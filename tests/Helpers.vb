<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs test code on one thread with a message loop of its own: the forms' default instances
''' belong to the thread that makes them, and frmTool's timers tick on that thread.
''' </summary>
Friend Module UI
    Private ReadOnly work As New BlockingCollection(Of Action)
    Private failure As Exception
    Private ReadOnly loopThread As Thread = StartLoop()

    Private Function StartLoop() As Thread
        Dim t As New Thread(Sub()
                                AddHandler Application.ThreadException, Sub(s, e) If failure Is Nothing Then failure = e.Exception
                                For Each a In work.GetConsumingEnumerable()
                                    a()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    Sub Run(ByVal a As Action)
        Dim err As Exception = Nothing
        Dim done As New ManualResetEventSlim()
        work.Add(Sub()
                     Try
                         a()
                     Catch ex As Exception
                         err = ex
                     End Try
                     If err Is Nothing Then err = failure
                     failure = Nothing
                     done.Set()
                 End Sub)
        done.Wait()
        If err IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(err).Throw()
    End Sub

    ''' <summary>Lets the message loop run, so the timers tick, for the given time.</summary>
    Sub Pump(ByVal ms As Integer)
        Dim until As Date = Now.AddMilliseconds(ms)
        Do While Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>Waits up to five seconds for a listener thread's work to show.</summary>
    Sub WaitFor(ByVal done As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(5)
        Do Until done() OrElse Now > until
            Thread.Sleep(10)
        Loop
        Assert.True(done(), "timed out")
    End Sub

    ''' <summary>The bytes of one of the program's packet structures.</summary>
    Function Pack(ByVal s As Object) As Byte()
        Dim data(Marshal.SizeOf(s) - 1) As Byte
        Dim p As IntPtr = Marshal.AllocHGlobal(data.Length)
        Marshal.StructureToPtr(s, p, False)
        Marshal.Copy(p, data, 0, data.Length)
        Marshal.FreeHGlobal(p)
        Return data
    End Function

    ''' <summary>Hands a TCP packet on as listenTCP does.</summary>
    Sub Feed(ByVal ParamArray packets As Object())
        For Each s In packets
            Dim data As Byte() = Pack(s)
            PACKETTYPES(data, data(1), data(3))
        Next
    End Sub

    ''' <summary>Sends a UDP packet to the port the program listens on, then waits for its effect.</summary>
    Sub SendUdp(ByVal s As Object, ByVal done As Func(Of Boolean))
        Using udp As New UdpClient()
            Dim data As Byte() = Pack(s)
            udp.Send(data, data.Length, "127.0.0.1", 30000)
        End Using
        WaitFor(done)
    End Sub

    ''' <summary>Hands a UDP packet on as ListenUDP does, on a thread of its own.</summary>
    Sub FeedUdp(ByVal ParamArray packets As Object())
        For Each s In packets
            Dim data As Byte() = Pack(s)
            Dim t As New Thread(Sub() If data.Length = 92 Then aOG(data) Else aMCI(data))
            t.Start()
            t.Join()
        Next
    End Sub

    Function Sta(ByVal numP As Byte, ByVal viewPLID As Byte, Optional ByVal raceInProg As Byte = 1) As PacketReceive.IS_STA
        Return New PacketReceive.IS_STA With {.Size = 28, .Type = 5, .Track = "BL1", .NumP = numP, .ViewPLID = viewPLID, .RaceInProg = raceInProg, .RaceLaps = 5, .Weather = 1, .Wind = 2}
    End Function

    Function Npl(ByVal plid As Byte, ByVal name As String) As PacketReceive.IS_NPL
        Return New PacketReceive.IS_NPL With {.Size = 76, .Type = 21, .PLID = plid, .PName = name, .Plate = "", .CName = "XRT", .SName = ""}
    End Function

    ''' <summary>An MCI packet; each car is (id, position, lap, node, x, y).</summary>
    Function Mci(ByVal ParamArray cars As Integer()()) As PacketReceive.IS_MCI
        Dim m As New PacketReceive.IS_MCI With {.Size = 228, .Type = 38, .NumC = cars.Length}
        Dim info(7) As PacketReceive.CompCar
        For i = 0 To cars.Length - 1
            info(i) = New PacketReceive.CompCar With {.UniqueId = cars(i)(0), .Position = cars(i)(1), .Lap = cars(i)(2), .Node = cars(i)(3), .X = cars(i)(4), .Y = cars(i)(5)}
        Next
        m.Info1 = info(0) : m.Info2 = info(1) : m.Info3 = info(2) : m.Info4 = info(3)
        m.Info5 = info(4) : m.Info6 = info(5) : m.Info7 = info(6) : m.Info8 = info(7)
        Return m
    End Function

    Function Og(ByVal time As UInteger, Optional ByVal gear As Short = 2) As PacketReceive.OutGaugePack
        Return New PacketReceive.OutGaugePack With {.Time = time, .Car = "FZ5", .Gear = gear, .Speed = 30, .RPM = 6500, .Fuel = 0.5, .Display1 = "Fuel 50%", .Display2 = "Lap " & time}
    End Function
End Module

''' <summary>
''' The test's own host on 127.0.0.1. Start connects the program to it once, as a user does
''' through the connect dialog, first to a port where nothing listens.
''' </summary>
Friend Module Host
    Public Port As Integer
    Public FailedStatus, ConnectedStatus As String
    Public Greeting As Byte()
    Private stream As NetworkStream

    Sub Start()
        If stream IsNot Nothing Then Return
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Port = CType(listener.LocalEndpoint, IPEndPoint).Port
        Dim closed As New TcpListener(IPAddress.Loopback, 0)
        closed.Start()
        Dim closedPort As Integer = CType(closed.LocalEndpoint, IPEndPoint).Port
        closed.Stop()

        UI.Run(Sub()
                   Program.Forms.frmTool.Show()
                   FailedStatus = ConnectVia(closedPort)
                   ConnectedStatus = ConnectVia(Port)
               End Sub)
        stream = listener.AcceptTcpClient().GetStream()
        stream.ReadTimeout = 5000
        ' ISI, TINY_SST, TINY_NPL, SMALL_SSG and the MSL, in that order.
        Greeting = New Byte(44 + 4 + 4 + 8 + 132 - 1) {}
        Dim got As Integer = 0
        Do While got < Greeting.Length
            got += stream.Read(Greeting, got, Greeting.Length - got)
        Loop
        ' The host answers TINY_SST with the race state, before the timers first tick.
        Send(Sta(0, 0))
        WaitFor(Function() RaceLocation = "BL1")
    End Sub

    Private Function ConnectVia(ByVal toPort As Integer) As String
        Program.Forms.frmConnect.Show()
        Program.Forms.frmConnect.txtIP.Text = "127.0.0.1"
        Program.Forms.frmConnect.txtPort.Text = toPort.ToString()
        Program.Forms.frmConnect.txtPass.Text = "pw"
        Program.Forms.frmConnect.cmdConnect.PerformClick()
        Return Program.Forms.frmTool.lblStatus.Text
    End Function

    Sub Send(ByVal ParamArray packets As Object())
        Dim all As Byte() = packets.SelectMany(Function(p) Pack(p)).ToArray()
        stream.Write(all, 0, all.Length)
    End Sub

    ''' <summary>Reads the program's packets until one that fits comes.</summary>
    Function Expect(ByVal fits As Func(Of Byte(), Boolean)) As Byte()
        Do
            Dim size(0) As Byte
            Assert.Equal(1, stream.Read(size, 0, 1))
            Dim data(size(0) - 1) As Byte
            data(0) = size(0)
            Dim got As Integer = 1
            Do While got < data.Length
                got += stream.Read(data, got, data.Length - got)
            Loop
            If fits(data) Then Return data
        Loop
    End Function
End Module
