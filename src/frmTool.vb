' Main window of a tool that connects over TCP to an InSim interface, opens the tool's child
' windows from menu buttons and keeps them current from shared values such as Speed, DriverList
' and the best split times. Connect has to run first: it opens the connection, sends the init
' packet, starts both listener threads and the request routines, and only then enables the two
' timers. Timer1 copies telemetry, race, driver and split values into frmInCar, frmDriverRaceInfo,
' frmActiveDriver and frmSplitTimes. Timer2 rebuilds the ranking list in frmRangliste and
' highlights the current driver.
Partial Public Class frmTool
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The bare Catch handles an exception from any step and shows Err.Description in lblStatus.
    ''' Steps that already ran, such as a started listener thread, are not undone.
    ''' </summary>
    Public Sub Connect(ByVal IP As String, ByVal Port As Integer, ByVal Pass As String)
        Try
            tcpClient.Connect(IP, Port)
            lblStatus.Text = "Status:  Connected to: " & IP & " : " & CStr(Port)

            ' The second port is the connection port plus one, so port 29999 sends 30000. The
            ' values 44 and " InSim-Tool" are passed as they stand.
            send.InSimInit(Port + 1, 44, Pass, " InSim-Tool")

            'Threads starten
            trdListenerTCP.Start()
            StateRequest()
            FahrerAbfragen()
            DashStart()
            trdListenerUDP.Start()
            SendMSG("Hallo zum kx Info-Tool")

            ' The timers are enabled last, so the display only starts refreshing after every step
            ' above has succeeded. If any earlier step throws, both timers stay disabled.
            Timer1.Enabled = True
            Timer2.Enabled = True

        Catch
            lblStatus.Text = "Status:  Failed to connect to: " & IP & " : " & CStr(Port) & ".   Cause:  " & Err.Description
        End Try
    End Sub


#Region " Tool Strip Menu Items "

    ''' <summary>
    ''' Each menu handler calls Show and then BringToFront on the form's default instance. A window
    ''' that is already open is raised to the front rather than opened a second time.
    ''' </summary>
    Private Sub cmdConnect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdConnect.Click
        frmConnect.Show()
        frmConnect.BringToFront()
    End Sub

    Private Sub cmdRangliste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRangliste.Click
        frmRangliste.Show()
        frmRangliste.BringToFront()
    End Sub

    ''' <summary>
    ''' End stops the whole process when this form closes, which also ends the listener threads.
    ''' </summary>
    Private Sub frmTool_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        End
    End Sub

    Private Sub cmdInCar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdInCar.Click
        frmInCar.Show()
        frmInCar.BringToFront()
    End Sub

    Private Sub cmdDriverRaceInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDriverRaceInfo.Click
        frmDriverRaceInfo.Show()
        frmDriverRaceInfo.BringToFront()
    End Sub

    Private Sub cmdActiveDriver_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdActiveDriver.Click
        frmActiveDriver.Show()
        frmActiveDriver.BringToFront()
    End Sub

    Private Sub cmdSplitTimes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSplitTimes.Click
        frmSplitTimes.Show()
        frmSplitTimes.BringToFront()
    End Sub

    ''' <summary>
    ''' The connect dialog opens as soon as the main window loads, in front of it.
    ''' </summary>
    Private Sub frmTool_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmConnect.Show()
        frmConnect.BringToFront()
    End Sub

    Private Sub cmdDiagramm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDiagramm.Click
        frmTrack.Show()
        frmTrack.BringToFront()
    End Sub

#End Region

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        GridlisteFüllen()
    End Sub

    ''' <summary>
    ''' The list is cleared and refilled on every Timer2 tick with one row for each of FahrerAnzahl
    ''' drivers. When FahrerAnzahl is 0 the list stays empty. The columns take DriverList rows 3, 4,
    ''' 1, 5, 0 and 6 in that order, so row 0 lands in subitem 4, which is the column ListeFärben
    ''' compares.
    ''' </summary>
    Private Sub GridlisteFüllen()
        frmRangliste.lstRanking.Items.Clear()
        For i = 0 To FahrerAnzahl - 1
            frmRangliste.lstRanking.Items.Add(New ListViewItem(New String() {DriverList(3, i), DriverList(4, i), DriverList(1, i), DriverList(5, i), DriverList(0, i), DriverList(6, i)}))
        Next
        ListeFärben(AktPlayerID)
    End Sub

    ''' <summary>
    ''' ID is untyped and is matched as text against subitem 4. For example, if AktPlayerID is 5 and
    ''' DriverList(0, i) is "5", that row turns blue on white. Every matching row is coloured.
    ''' Because the rows are rebuilt on each tick, a driver who stops matching loses the colour on
    ''' the next refill.
    ''' </summary>
    Sub ListeFärben(ByVal ID)
        'färbt den aktuellen Fahrer in der Grid-List ein
        Dim mItems As ListViewItem
        For Each mItems In frmRangliste.lstRanking.Items
            If mItems.SubItems(4).Text = ID.ToString Then
                mItems.BackColor = Color.Blue
                mItems.ForeColor = Color.White
            End If
        Next
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        frmInCar.lblSpeed.Text = Speed
        ' RPM must lie within PBRPM's Minimum to Maximum range; otherwise setting Value throws
        ' inside the tick handler.
        frmInCar.PBRPM.Value = RPM
        frmInCar.lblFuel.Text = fuel
        frmInCar.lblGear.Text = Gear
        frmInCar.lblDM1.Text = DM1
        frmInCar.lblDM2.Text = DM2

        frmDriverRaceInfo.txtNumberOfDrivers.Text = CStr(FahrerAnzahl)
        frmDriverRaceInfo.txtRaceLaps.Text = CStr(RaceLaps)
        frmDriverRaceInfo.txtLocation.Text = FullTrackName(RaceLocation)
        frmDriverRaceInfo.txtWeather.Text = Weather
        frmDriverRaceInfo.txtWind.Text = Wind
        frmDriverRaceInfo.txtRacetime.Text = Time(Racetime)

        frmActiveDriver.lblPosition.Text = AktPosition.ToString + " / " + FahrerAnzahl.ToString
        frmActiveDriver.lblLaps.Text = AktLap.ToString + " / " + RaceLaps.ToString

        frmActiveDriver.lblFrontName.Text = FrontDriverName
        frmActiveDriver.lblFrontGap.Text = FrontGap
        frmActiveDriver.lblBehindName.Text = BehindDriverName
        frmActiveDriver.lblBehindGap.Text = BehindGap

        frmDriverRaceInfo.txtDriverID.Text = AktPlayerID.ToString
        frmDriverRaceInfo.txtDriverPosition.Text = AktPosition.ToString
        frmDriverRaceInfo.txtDriverName.Text = DriverName(AktPlayerID)
        frmDriverRaceInfo.txtDriverCar.Text = AktDriverCar

        ' A best time of 100000000 or more hides the label, the time and the driver-name fields
        ' and resets their text to "0". A smaller value such as 95000 is formatted by Time and
        ' shown with the driver's name. The same rule applies to the next two splits and to the
        ' best lap.
        If BestSplit1 < 100000000 Then
            frmSplitTimes.Label21.Visible = True
            frmSplitTimes.lblBestSplit1.Visible = True
            frmSplitTimes.lblBestSplit1DriverName.Visible = True
            frmSplitTimes.lblBestSplit1.Text = Time(BestSplit1)
            frmSplitTimes.lblBestSplit1DriverName.Text = BestSplit1Driver
        Else
            frmSplitTimes.Label21.Visible = False
            frmSplitTimes.lblBestSplit1.Visible = False
            frmSplitTimes.lblBestSplit1DriverName.Visible = False
            frmSplitTimes.lblBestSplit1.Text = "0"
            frmSplitTimes.lblBestSplit1DriverName.Text = "0"
        End If

        If BestSplit2 < 100000000 Then
            frmSplitTimes.Label23.Visible = True
            frmSplitTimes.lblBestSplit2.Visible = True
            frmSplitTimes.lblBestSplit2DriverName.Visible = True
            frmSplitTimes.lblBestSplit2.Text = Time(BestSplit2)
            frmSplitTimes.lblBestSplit2DriverName.Text = BestSplit2Driver
        Else
            frmSplitTimes.Label23.Visible = False
            frmSplitTimes.lblBestSplit2.Visible = False
            frmSplitTimes.lblBestSplit2DriverName.Visible = False
            frmSplitTimes.lblBestSplit2.Text = "0"
            frmSplitTimes.lblBestSplit2DriverName.Text = "0"
        End If

        If BestSplit3 < 100000000 Then
            frmSplitTimes.Label31.Visible = True
            frmSplitTimes.lblBestSplit3.Visible = True
            frmSplitTimes.lblBestSplit3DriverName.Visible = True
            frmSplitTimes.lblBestSplit3.Text = Time(BestSplit3)
            frmSplitTimes.lblBestSplit3DriverName.Text = BestSplit3Driver
        Else
            frmSplitTimes.Label31.Visible = False
            frmSplitTimes.lblBestSplit3.Visible = False
            frmSplitTimes.lblBestSplit3DriverName.Visible = False
            frmSplitTimes.lblBestSplit3.Text = "0"
            frmSplitTimes.lblBestSplit3DriverName.Text = "0"
        End If

        If BestLap < 100000000 Then
            frmSplitTimes.Label28.Visible = True
            frmSplitTimes.lblBestLap.Visible = True
            frmSplitTimes.lblBestLapDriverName.Visible = True
            frmSplitTimes.lblBestLap.Text = Time(BestLap)
            frmSplitTimes.lblBestLapDriverName.Text = BestLapDriver
        Else
            frmSplitTimes.Label28.Visible = False
            frmSplitTimes.lblBestLap.Visible = False
            frmSplitTimes.lblBestLapDriverName.Visible = False
            frmSplitTimes.lblBestLap.Text = "0"
            frmSplitTimes.lblBestLapDriverName.Text = "0"
        End If

        ' A personal split of zero only hides its label. The previous text is kept and reappears
        ' once the value becomes nonzero again.
        If MySPlit1 <> 0 Then
            frmSplitTimes.lblMySplit1.Visible = True
            frmSplitTimes.lblMySplit1.Text = Time(MySPlit1)
        Else
            frmSplitTimes.lblMySplit1.Visible = False
        End If

        If MySPlit2 <> 0 Then
            frmSplitTimes.lblMySplit2.Visible = True
            frmSplitTimes.lblMySplit2.Text = Time(MySPlit2)
        Else
            frmSplitTimes.lblMySplit2.Visible = False
        End If

        If MySPlit3 <> 0 Then
            frmSplitTimes.lblMySplit3.Visible = True
            frmSplitTimes.lblMySplit3.Text = Time(MySPlit3)
        Else
            frmSplitTimes.lblMySplit3.Visible = False
        End If

        If MyLap <> 0 Then
            ' AktLap.ToString - 1 relies on Visual Basic turning the string back into a number.
            ' With AktLap 4 and a nonzero MyLap, the caption reads "My Lap 3". When MyLap is zero,
            ' the caption shows the current lap number instead.
            frmSplitTimes.Label6.Text = "My Lap " & CStr(AktLap.ToString - 1)
            frmSplitTimes.lblMyLap.Visible = True
            frmSplitTimes.lblMyLap.Text = Time(MyLap)
        Else
            frmSplitTimes.lblMyLap.Visible = False
            frmSplitTimes.Label6.Text = "My Lap " & AktLap.ToString
        End If

    End Sub
End Class
