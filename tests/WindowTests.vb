''' <summary>
''' Each window is opened from the toolbar and filled by frmTool's timers from the packets fed in.
''' </summary>
Public Class WindowTests

    ''' <summary>
    ''' The fifth column (index 4) holds the player ID. Single throws on no match or on several, so
    ''' a duplicated row fails the test too.
    ''' </summary>
    Private Shared Function Row(ByVal id As String) As ListViewItem
        Return Program.Forms.frmRangliste.lstRanking.Items.Cast(Of ListViewItem)().Single(Function(r) r.SubItems(4).Text = id)
    End Function

    <Fact>
    Public Sub GridList_RowPerDriverWithLastActionAndViewedRowBlue()
        Host.Start()
        ' Carl leaves before his NPL comes: the list must follow the new count.
        UI.Run(Sub() Feed(Sta(3, 2), Npl(1, "^1Anna^7Rot"), Npl(2, "Ben"), Sta(2, 2), Npl(1, "^1Anna^7Rot"), Npl(2, "Ben")))
        ' In each car array the fields are id, position, lap, node, x and y: Anna is 1st on lap 3,
        ' and Ben 12th on lap 2, which are the first two columns expected below.
        FeedUdp(Mci({1, 1, 3, 10, 0, 0}, {2, 12, 2, 90, 0, 0}))
        UI.Run(Sub()
                   ' The last-action column takes its text from these packets: the CRS gives Anna
                   ' "Car Reset !!" and the PLA with Fact 1 gives Ben "Driver enter Pitlane". The
                   ' LAP's NumStops of 1 fills Ben's fourth column.
                   Feed(New PacketReceive.IS_CRS With {.Size = 4, .Type = 41, .PLID = 1},
                        New PacketReceive.IS_PLA With {.Size = 8, .Type = 28, .PLID = 2, .Fact = 1},
                        New PacketReceive.IS_LAP With {.Size = 20, .Type = 24, .PLID = 2, .LTime = 90000, .NumStops = 1})
                   Program.Forms.frmTool.cmdRangliste.PerformClick()
                   Pump(1200)
                   ' Only two rows are expected, because the second STA brought NumP down from 3
                   ' to 2.
                   Assert.Equal(2, Program.Forms.frmRangliste.lstRanking.Items.Count)
                   Assert.Equal({"01", "3", "AnnaRot", "", "1", "Car Reset !!"}, Row("1").SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(c) c.Text))
                   Assert.Equal({"12", "2", "Ben", "1", "2", "Driver enter Pitlane"}, Row("2").SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(c) c.Text))
                   ' Ben's row is blue because ViewPLID is 2 in both STAs.
                   Assert.Equal(Color.Blue, Row("2").BackColor)
                   Assert.NotEqual(Color.Blue, Row("1").BackColor)
               End Sub)
    End Sub

    <Fact>
    Public Sub InCar_ShowsGaugesAndGears()
        Host.Start()
        UI.Run(Sub() Program.Forms.frmTool.cmdInCar.PerformClick())
        ' OutGauge gear 0 shows as R and 1 as N, and a forward gear shows one less than the sent
        ' value: 3 shows as 2.
        For Each shown In New Dictionary(Of Short, String) From {{0, "R"}, {1, "N"}, {3, "2"}}
            FeedUdp(Og(1000, shown.Key))
            UI.Run(Sub()
                       Pump(120)
                       Assert.Equal(shown.Value, Program.Forms.frmInCar.lblGear.Text)
                   End Sub)
        Next
        UI.Run(Sub()
                   Assert.Equal("108 km/h", Program.Forms.frmInCar.lblSpeed.Text)
                   Assert.Equal(6500, Program.Forms.frmInCar.PBRPM.Value)
                   ' The Fuel of 0.5 shows as a percentage in the current culture's number format,
                   ' so the expected text is built the same way.
                   Assert.Equal((50.0).ToString("0.00") & " %", Program.Forms.frmInCar.lblFuel.Text)
                   Assert.Equal("Fuel 50%", Program.Forms.frmInCar.lblDM1.Text)
                   Assert.Equal("Lap 1000", Program.Forms.frmInCar.lblDM2.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub DriverAndRaceInfo_ShowsRaceAndViewedDriver()
        Host.Start()
        UI.Run(Sub() Feed(Sta(2, 2), Npl(1, "Anna"), Npl(2, "^4Ben")))
        FeedUdp(Og(83450), Mci({2, 2, 1, 5, 0, 0}))
        UI.Run(Sub()
                   Program.Forms.frmTool.cmdDriverRaceInfo.PerformClick()
                   Pump(120)
                   Dim f = Program.Forms.frmDriverRaceInfo
                   ' A race time of 83450 ms reads 1:23.45. Weather 1, wind 2 and 5 laps come from
                   ' Sta, and BL1 becomes Blackwood.
                   Assert.Equal({"2", "5", "Blackwood", "1", "2", "1:23.45"}, {f.txtNumberOfDrivers.Text, f.txtRaceLaps.Text, f.txtLocation.Text, f.txtWeather.Text, f.txtWind.Text, f.txtRacetime.Text})
                   ' The viewed driver is PLID 2, whose name "^4Ben" loses its colour code.
                   Assert.Equal({"2", "2", "Ben", "FZ5"}, {f.txtDriverID.Text, f.txtDriverPosition.Text, f.txtDriverName.Text, f.txtDriverCar.Text})
               End Sub)
    End Sub

    <Fact>
    Public Sub ActiveDriver_ShowsCarsInFrontAndBehindWithGaps()
        Host.Start()
        UI.Run(Sub() Feed(Sta(3, 2), Npl(1, "Anna"), Npl(2, "Ben"), Npl(3, "Carl")))
        ' Anna passes node 77 of lap 7 and Ben node 10 at 60.00 s; 1.5 s later Ben is at node 77 and
        ' Carl at node 10.
        FeedUdp(Og(60000), Mci({1, 1, 7, 77, 0, 0}, {2, 2, 7, 10, 0, 0}, {3, 3, 6, 90, 0, 0}),
                Mci({1, 1, 7, 77, 0, 0}, {2, 2, 7, 10, 0, 0}, {3, 3, 6, 90, 0, 0}),
                Og(61500), Mci({1, 1, 8, 5, 0, 0}, {2, 2, 7, 77, 0, 0}, {3, 3, 7, 10, 0, 0}))
        ' Each gap is the time since the other car passed the same node. Anna passed node 77 at
        ' 60.00 s and Ben reaches it at 61.50 s, giving 0:01.50. Ben passed node 10 at 60.00 s and
        ' Carl reaches it at 61.50 s. The lap reads 7 / 5: Ben's lap over RaceLaps.
        UI.Run(Sub()
                   Program.Forms.frmTool.cmdActiveDriver.PerformClick()
                   Pump(120)
                   Dim f = Program.Forms.frmActiveDriver
                   Assert.Equal({"2 / 3", "7 / 5"}, {f.lblPosition.Text, f.lblLaps.Text})
                   Assert.Equal({"Anna", "0:01.50"}, {f.lblFrontName.Text, f.lblFrontGap.Text})
                   Assert.Equal({"Carl", "0:01.50"}, {f.lblBehindName.Text, f.lblBehindGap.Text})
               End Sub)
    End Sub

    <Fact>
    Public Sub SplitTimes_BestInRaceAndViewedDriversOwn()
        Host.Start()
        ' Each helper builds a packet with its Size and Type filled in, so Feed passes them on
        ' like real host packets.
        Dim spx = Function(plid As Byte, split As Byte, time As Integer) New PacketReceive.IS_SPX With {.Size = 16, .Type = 25, .PLID = plid, .Split = split, .STime = time}
        Dim lap = Function(plid As Byte, time As UInteger) New PacketReceive.IS_LAP With {.Size = 20, .Type = 24, .PLID = plid, .LTime = time}
        ' The first STA has RaceInProg 2. The comment below calls that qualifying, where Anna's
        ' 10.00 s split must not count; her 30.50 s in the race becomes the best split 1 instead.
        UI.Run(Sub()
                   Feed(New PacketReceive.IS_ISM With {.Size = 40, .Type = 10, .HName = "Testhost"},
                        Sta(2, 2, 2), Npl(1, "Anna"), Npl(2, "Ben"), spx(1, 1, 10000),
                        Sta(2, 2), Npl(1, "Anna"), Npl(2, "Ben"),
                        spx(2, 1, 31250), spx(1, 1, 30500), spx(2, 2, 62000), lap(1, 92340), lap(2, 95120))
                   Program.Forms.frmTool.cmdSplitTimes.PerformClick()
                   Pump(120)
                   Dim f = Program.Forms.frmSplitTimes
                   ' A split in qualifying counts for nothing.
                   Assert.Equal({"0:30.50", "Anna"}, {f.lblBestSplit1.Text, f.lblBestSplit1DriverName.Text})
                   Assert.Equal({"1:02.00", "Ben"}, {f.lblBestSplit2.Text, f.lblBestSplit2DriverName.Text})
                   Assert.False(f.lblBestSplit3.Visible)
                   Assert.Equal({"1:32.34", "Anna"}, {f.lblBestLap.Text, f.lblBestLapDriverName.Text})
                   ' Ben is the viewed driver, so these are his: splits of 31.25 and 62.00 s and a
                   ' lap of 95120 ms.
                   Assert.Equal({"0:31.25", "1:02.00", "1:35.12"}, {f.lblMySplit1.Text, f.lblMySplit2.Text, f.lblMyLap.Text})
                   Assert.False(f.lblMySplit3.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub Track_ReadsThePathFileAndMapsItsNodes()
        Host.Start()
        ' The program looks for Karten beside the running program, here the test host; the build
        ' puts the shipped file beside test.exe.
        Dim karten As String = Path.Combine(Application.StartupPath, "Karten")
        ' made remembers whether the test created Karten, so Finally deletes only a folder it made
        ' itself.
        Dim made As Boolean = Not Directory.Exists(karten)
        Directory.CreateDirectory(karten)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Karten", "BL1.pth"), Path.Combine(karten, "BL1.pth"), True)
        Try
            ShowTrack()
        Finally
            If made Then Directory.Delete(karten, True)
        End Try
    End Sub

    Private Sub ShowTrack()
        UI.Run(Sub()
                   Feed(Sta(1, 2))
                   Program.Forms.frmTool.cmdDiagramm.PerformClick()
                   Pump(250)
                   Dim f = Program.Forms.frmTrack
                   ' myPoints is private, so it is read by reflection each time and reflects the
                   ' latest redraw.
                   Dim points = Function() CType(GetType(frmTrack).GetField("myPoints", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), Point())
                   Assert.Equal(100, points().Length)
                   ' At the first zoom, point 0 lies 250 right of the centre (300, 300), and point
                   ' 25 lies 200 above it.
                   Assert.Equal(New Point(300 + 250, 300), points()(0))
                   Assert.Equal(New Point(300, 300 - 200), points()(25))
                   f.txtZoom.Text = "125000"
                   Pump(250)
                   ' With the zoom box set to 125000, point 0's offset from the centre doubles
                   ' from 250 to 500.
                   Assert.Equal(New Point(300 + 500, 300), points()(0))
               End Sub)
    End Sub
End Class
