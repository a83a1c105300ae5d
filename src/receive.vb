Imports System.Runtime.InteropServices
Module receive

#Region "Paketdeklaration"
#Region "IN PACKETS"
    ''' <summary>
    ''' Each handler below repeats one decoding pattern: allocate an unmanaged block the size of the
    ''' target structure, copy the raw bytes into it, let PtrToStructure build the structure, then
    ''' free the block. Marshal.Copy requires Bytes to hold at least size bytes, otherwise it throws
    ''' before the structure is replaced.
    ''' </summary>
    Public Sub aVER(Bytes() As Byte)
        Dim size As Integer = Marshal.SizeOf(sVer)
        Dim pnt As IntPtr = Marshal.AllocHGlobal(size)
        Marshal.Copy(Bytes, 0, pnt, size)
        sVer = CType(Marshal.PtrToStructure(pnt, sVer.GetType), IS_VER)
        Marshal.FreeHGlobal(pnt)
        Console.WriteLine("Size = " & sVer.Size)
        Console.WriteLine("Product = " & sVer.Product)
        Console.WriteLine("Version = " & sVer.Version)
        Console.WriteLine("InSim Version = " & sVer.InSimVer)
        Exit Sub
    End Sub
    ''' <summary>
    ''' A reset starts a fresh session, so the split nodes, lap count and driver count are taken
    ''' from the packet and every per-driver table is rebuilt.
    ''' </summary>
    Public Sub aRST(Bytes() As Byte)
        Dim size As Integer = Marshal.SizeOf(sRst)
        Dim pnt As IntPtr = Marshal.AllocHGlobal(size)
        Marshal.Copy(Bytes, 0, pnt, size)
        sRst = CType(Marshal.PtrToStructure(pnt, sRst.GetType), IS_RST)
        Marshal.FreeHGlobal(pnt)
        NodeSplit1 = sRst.NodeSplit1
        NodeSplit2 = sRst.NodeSplit2
        NodeSplit3 = sRst.NodeSplit3
        NodeLap = sRst.NodeFinish
        RaceLaps = sRst.RaceLaps
        FahrerAnzahl = sRst.NumP
        ReDim PitLaneTime(1, FahrerAnzahl - 1)
        ReDim DriverList(6, FahrerAnzahl - 1)
        RaceLocation = sRst.Track
        ' These sentinels are larger than any realistic time, so the first split or lap reported
        ' afterwards always becomes the new best.
        BestSplit1 = 100000000
        BestSplit2 = 100000000
        BestSplit3 = 100000000
        BestLap = 100000000
        Exit Sub
    End Sub
    Public Sub aSTA(Bytes() As Byte)
        Dim size As Integer = Marshal.SizeOf(sSTA)
        Dim pnt As IntPtr = Marshal.AllocHGlobal(size)
        Marshal.Copy(Bytes, 0, pnt, size)
        sSTA = CType(Marshal.PtrToStructure(pnt, sSTA.GetType), IS_STA)
        Marshal.FreeHGlobal(pnt)
        RaceLocation = sSTA.Track
        AktPlayerID = sSTA.ViewPLID
        Weather = sSTA.Weather
        Wind = sSTA.Wind
        RaceLaps = sSTA.RaceLaps
        FahrerAnzahl = sSTA.NumP
        ReDim PitLaneTime(1, FahrerAnzahl - 1)
        ReDim DriverList(6, FahrerAnzahl - 1)
        ' The fill index is reset before FahrerAbfragen, so any aNPL calls that follow fill
        ' DriverList from column 0.
        FahrerZähler = 0
        ' A RaceInProg value other than 0, 1 or 2 leaves FahrModus unchanged. aSPX only records
        ' splits while it equals "Race".
        Select Case sSTA.RaceInProg
            Case 0
                FahrModus = "Kein Rennen"
            Case 1
                FahrModus = "Race"
            Case 2
                FahrModus = "Quali"
        End Select
        Call FahrerAbfragen()
        Exit Sub
    End Sub
    Public Sub aLAP(Bytes() As Byte)
        Dim size As Integer = Marshal.SizeOf(sLap)
        Dim pnt As IntPtr = Marshal.AllocHGlobal(size)
        Marshal.Copy(Bytes, 0, pnt, size)
        sLap = CType(Marshal.PtrToStructure(pnt, sLap.GetType), IS_LAP)
        Marshal.FreeHGlobal(pnt)

        ' A lap only replaces the best when it is strictly faster, so on a tie the earlier driver
        ' keeps the record.
        If sLap.LTime < BestLap Then
            BestLap = sLap.LTime
            BestLapDriver = DriverName(sLap.PLID)
        End If
        ' AktPlayerID is the viewed player set by aSTA, so MyLap follows whichever car is being
        ' watched.
        If sLap.PLID = AktPlayerID Then
            MyLap = sLap.LTime
        End If
        Dim I As Integer

        ' Row 0 holds the player ID used to find a driver's column. Row 5 holds the stop count,
        ' which is refreshed here and in aSPX.
        For I = 0 To FahrerAnzahl - 1
            If DriverList(0, I) = sLap.PLID Then
                DriverList(5, I) = sLap.NumStops
                Exit For
            End If
        Next
        Exit Sub
    End Sub
    Public Sub aSPX(Bytes() As Byte)
        Dim size As Integer = Marshal.SizeOf(sSPX)
        Dim pnt As IntPtr = Marshal.AllocHGlobal(size)
        Marshal.Copy(Bytes, 0, pnt, size)
        sSPX = CType(Marshal.PtrToStructure(pnt, sSPX.GetType), IS_SPX)
        Marshal.FreeHGlobal(pnt)
        Dim STime As String
        STime = Time(sSPX.STime)
        If FahrModus = "Race" Then
            Dim I As Integer
            For I = 0 To FahrerAnzahl - 1
                If DriverList(0, I) = sSPX.PLID Then
                    DriverList(5, I) = sSPX.NumStops
                    Exit For
                End If
            Next
            ' Split 1 also clears MyLap, so the previous lap time stops showing once the watched
            ' car begins a new lap.
            Select Case sSPX.Split
                Case 1
                    If sSPX.STime < BestSplit1 Then
                        BestSplit1 = sSPX.STime
                        BestSplit1Driver = DriverName(sSPX.PLID)
                    End If
                    If sSPX.PLID = AktPlayerID Then
                        MySPlit1 = sSPX.STime
                        MyLap = 0
                    End If
                Case 2
                    If sSPX.STime < BestSplit2 Then
                        BestSplit2 = sSPX.STime
                        BestSplit2Driver = DriverName(sSPX.PLID)
                    End If
                    If sSPX.PLID = AktPlayerID Then
                        MySPlit2 = sSPX.STime
                    End If
                Case 3
                    If sSPX.STime < BestSplit3 Then
                        BestSplit3 = sSPX.STime
                        BestSplit3Driver = DriverName(sSPX.PLID)
                    End If
                    If sSPX.PLID = AktPlayerID Then
                        MySPlit3 = sSPX.STime
                    End If
            End Select
        End If
        Exit Sub
    End Sub
    Public Sub aMCI(Bytes() As Byte)
        Dim size As Integer = Marshal.SizeOf(sMCI)
        Dim CopyLength As Integer = Math.Min(Bytes.Length, size)
        Dim pnt As IntPtr = Marshal.AllocHGlobal(size)
        ' The block is zero-filled first and only min(Bytes.Length, size) bytes are copied. A
        ' short packet therefore leaves the missing trailing cars with all fields zero instead of
        ' throwing.
        Marshal.Copy(New Byte(size - 1) {}, 0, pnt, size)
        Marshal.Copy(Bytes, 0, pnt, CopyLength)
        sMCI = CType(Marshal.PtrToStructure(pnt, sMCI.GetType), IS_MCI)
        Marshal.FreeHGlobal(pnt)
        Dim Offset As Integer
        Dim I As Integer
        Dim PositionText As String
        Dim Trackinfo(7) As CompCar
        Trackinfo(0) = sMCI.Info1
        Trackinfo(1) = sMCI.Info2
        Trackinfo(2) = sMCI.Info3
        Trackinfo(3) = sMCI.Info4
        Trackinfo(4) = sMCI.Info5
        Trackinfo(5) = sMCI.Info6
        Trackinfo(6) = sMCI.Info7
        Trackinfo(7) = sMCI.Info8

        ' Only the first NumC of the eight unpacked entries are processed.
        For Offset = 0 To sMCI.NumC - 1
            ' TrackList is used as a ring of 10000 samples. The counter wraps to 0 so the oldest
            ' sample is overwritten.
            If TrackCounter = 10000 Then
                TrackCounter = 0
            End If
            TrackList(0, TrackCounter) = Trackinfo(Offset).UniqueId
            ' Lap and node are combined into one key, for example lap 3, node 250 gives 3250. The
            ' key stays unique per lap only while node numbers are below 1000.
            TrackList(1, TrackCounter) = (Trackinfo(Offset).Lap * 1000) + Trackinfo(Offset).Node
            TrackList(2, TrackCounter) = Racetime
            TrackCounter += 1
            For I = 0 To UBound(DriverList, 2)

                If DriverList(0, I) = Trackinfo(Offset).UniqueId Then
                    PositionText = Trackinfo(Offset).Position.ToString()
                    ' Position 0 is replaced by 99, and single digits get a leading zero, for
                    ' example 7 becomes "07". Two-digit text then orders the same way as the
                    ' numbers do.
                    If CDbl(PositionText) = 0 Then
                        PositionText = 99
                    End If
                    If PositionText.Length = 1 Then
                        PositionText = "0" & PositionText
                    End If
                    DriverList(3, I) = PositionText
                    DriverList(4, I) = Trackinfo(Offset).Lap
                    Exit For
                End If
            Next
            frmTrack.AutoEinzeichnen(Trackinfo(Offset).X, Trackinfo(Offset).Y)

            'Vordermann und Hintermann: Position
            If Trackinfo(Offset).Position = AktPosition - 1 Then
                IDVor = Trackinfo(Offset).UniqueId
            End If
            If Trackinfo(Offset).Position = AktPosition + 1 Then
                IDHinter = Trackinfo(Offset).UniqueId
                BehindDriverName = DriverName(IDHinter)
                ' This gap is the time since the watched player passed the lap/node the car behind
                ' has now reached. Abstand searches TrackList for the player's sample with that
                ' key.
                BehindGap = Time(Abstand(AktPlayerID, (Trackinfo(Offset).Lap * 1000) + Trackinfo(Offset).Node, Racetime))
            End If

            If Trackinfo(Offset).UniqueId = AktPlayerID Then
                AktDriverNode = Trackinfo(Offset).Node
                AktDriverSpeed = Trackinfo(Offset).Speed * 3.6
                AktPosition = Trackinfo(Offset).Position
                AktLap = Trackinfo(Offset).Lap
                ActDriverX = Trackinfo(Offset).X
                ActDriverY = Trackinfo(Offset).Y
                FrontDriverName = DriverName(IDVor)
                ' This gap is the time since the car ahead passed the watched car's current
                ' lap/node. For example, if it passed key 3250 at Racetime 120500 and Racetime is
                ' now 122300, the gap is 1800, which Time shows as "0:01.80".
                FrontGap = Time(Abstand(IDVor, (Trackinfo(Offset).Lap * 1000) + Trackinfo(Offset).Node, Racetime))
            End If
        Next
        Exit Sub
    End Sub
    Public Sub aNPL(Bytes() As Byte)
        Dim size As Integer = Marshal.SizeOf(sNPL)
        Dim pnt As IntPtr = Marshal.AllocHGlobal(size)
        Marshal.Copy(Bytes, 0, pnt, size)
        sNPL = CType(Marshal.PtrToStructure(pnt, sNPL.GetType), IS_NPL)
        Marshal.FreeHGlobal(pnt)
        ' Entries land at FahrerZähler and the counter wraps at FahrerAnzahl. Any exception, such
        ' as an index outside the tables, is swallowed and that entry is dropped.
        Try
            DriverList(0, FahrerZähler) = sNPL.PLID
            DriverList(1, FahrerZähler) = Clean(sNPL.PName)
            ' The ID is written into PitLaneTime at the same column, so aPLA can use the
            ' DriverList index to reach the matching pit-lane timestamp.
            PitLaneTime(0, FahrerZähler) = sNPL.PLID
            FahrerZähler = FahrerZähler + 1
            If FahrerZähler = FahrerAnzahl Then FahrerZähler = 0
        Catch
        End Try
        Exit Sub
    End Sub
    ''' <summary>
    ''' When a player leaves, the driver list is requested again through FahrerAbfragen.
    ''' </summary>
    Public Sub aPLL()
        Call FahrerAbfragen()
    End Sub
    Public Sub aCRS(Bytes() As Byte)
        Dim size As Integer = Marshal.SizeOf(sCRS)
        Dim pnt As IntPtr = Marshal.AllocHGlobal(size)
        Marshal.Copy(Bytes, 0, pnt, size)
        sCRS = CType(Marshal.PtrToStructure(pnt, sCRS.GetType), IS_CRS)
        Marshal.FreeHGlobal(pnt)
        Dim I As Integer
        For I = 0 To FahrerAnzahl - 1
            If DriverList(0, I) = sCRS.PLID Then
                DriverList(6, I) = "Car Reset !!"
                Exit For
            End If
        Next
        Exit Sub
    End Sub
    Public Sub aFIN(Bytes() As Byte)
        Dim size As Integer = Marshal.SizeOf(sFIN)
        Dim pnt As IntPtr = Marshal.AllocHGlobal(size)
        Marshal.Copy(Bytes, 0, pnt, size)
        sFIN = CType(Marshal.PtrToStructure(pnt, sFIN.GetType), IS_FIN)
        Marshal.FreeHGlobal(pnt)
        Call FahrerAbfragen()
        Exit Sub
    End Sub
    Public Sub aPIT(Bytes() As Byte)
        Dim size As Integer = Marshal.SizeOf(sPIT)
        Dim pnt As IntPtr = Marshal.AllocHGlobal(size)
        Marshal.Copy(Bytes, 0, pnt, size)
        sPIT = CType(Marshal.PtrToStructure(pnt, sPIT.GetType), IS_PIT)
        Marshal.FreeHGlobal(pnt)
        Dim I As Integer
        For I = 0 To FahrerAnzahl - 1
            If DriverList(0, I) = sPIT.PLID Then
                ' The flags are shown as their raw number and are not decoded.
                DriverList(6, I) = "Driver Pits - " & sPIT.Flags
                Exit For
            End If
        Next
        Exit Sub
    End Sub
    Public Sub aPSF(Bytes() As Byte)
        Dim size As Integer = Marshal.SizeOf(sPSF)
        Dim pnt As IntPtr = Marshal.AllocHGlobal(size)
        Marshal.Copy(Bytes, 0, pnt, size)
        sPSF = CType(Marshal.PtrToStructure(pnt, sPSF.GetType), IS_PSF)
        Marshal.FreeHGlobal(pnt)
        Dim I As Integer
        For I = 0 To FahrerAnzahl - 1
            If DriverList(0, I) = sPSF.PLID Then
                DriverList(6, I) = "Pitstop finished in " & Time(sPSF.STime)
                Exit For
            End If
        Next
        Exit Sub
    End Sub
    Public Sub aPLA(Bytes() As Byte)
        Dim size As Integer = Marshal.SizeOf(sPLA)
        Dim pnt As IntPtr = Marshal.AllocHGlobal(size)
        Marshal.Copy(Bytes, 0, pnt, size)
        sPLA = CType(Marshal.PtrToStructure(pnt, sPLA.GetType), IS_PLA)
        Marshal.FreeHGlobal(pnt)
        Dim I As Integer
        For I = 0 To FahrerAnzahl - 1
            If DriverList(0, I) = sPLA.PLID Then
                ' Entering stores the current Racetime, and leaving shows the difference. For
                ' example, entering at 300000 and leaving at 318250 gives 18250, shown as
                ' "0:18.25". A Fact other than 0 or 1 changes nothing.
                Select Case sPLA.Fact
                    Case 0
                        DriverList(6, I) = "Driver left Pitlane after " & Time(Racetime - PitLaneTime(1, I))
                    Case 1
                        DriverList(6, I) = "Driver enter Pitlane"
                        PitLaneTime(1, I) = Racetime
                End Select
                Exit For
            End If
        Next
        Exit Sub
    End Sub
    Public Sub aISM(Bytes() As Byte)
        Dim size As Integer = Marshal.SizeOf(sISM)
        Dim pnt As IntPtr = Marshal.AllocHGlobal(size)
        Marshal.Copy(Bytes, 0, pnt, size)
        sISM = CType(Marshal.PtrToStructure(pnt, sISM.GetType), IS_ISM)
        Marshal.FreeHGlobal(pnt)
        ' Joining a host announces its name and clears the best times, so records from the
        ' previous host are not carried over.
        Call SendMSG("Du bist auf " & sISM.HName)
        BestSplit1 = 100000000
        BestSplit2 = 100000000
        BestSplit3 = 100000000
        BestLap = 100000000
        Exit Sub
    End Sub
#End Region
#Region "OUTGAUGE PACKETS"
    Public Sub aOG(Bytes() As Byte)
        Dim size As Integer = Marshal.SizeOf(og)
        Dim pnt As IntPtr = Marshal.AllocHGlobal(size)
        Marshal.Copy(Bytes, 0, pnt, size)
        og = CType(Marshal.PtrToStructure(pnt, og.GetType), OutGaugePack)
        Marshal.FreeHGlobal(pnt)
        AktDriverCar = og.Car
        ' Speed is scaled by 3.6, the factor that matches the "km/h" label. The formatted text
        ' always has at least three digits, for example 5 gives "005".
        AktDriverSpeed = og.Speed * 3.6
        Speed = Format(og.Speed.ToString * 3.6, "###000") & " km/h"
        RPM = Format(og.RPM, "###0000")
        ' Fuel is multiplied by 100 and labelled as a percentage, so the value is treated as a
        ' fraction.
        fuel = Format(og.Fuel * 100, "##0.00") & " %"
        ' The first matching Case wins, so 1 gives "N" even though it also falls in 1 To 8. Values
        ' 2 to 8 become 1 to 7. Values above 8 leave Gear unchanged.
        Select Case og.Gear
            Case 0
                Gear = "R"
            Case 1
                Gear = "N"
            Case 1 To 8
                Gear = og.Gear - 1
        End Select
        ' Racetime is the clock the other handlers use: aMCI stamps TrackList with it, aPLA uses
        ' it for pit-lane durations, and Abstand measures gaps from it.
        Racetime = og.Time
        DM1 = og.Display1
        DM2 = og.Display2

        Exit Sub
    End Sub
#End Region

#End Region
#Region "UDP FUNCTIONS"
    ''' <summary>
    ''' Only a single-character string is padded. Empty or longer strings are returned unchanged.
    ''' </summary>
    Function AddZeroes(ByVal strAdd As String) As String

        If Len(strAdd) = 1 Then
            AddZeroes = "0" & strAdd
        Else
            AddZeroes = strAdd
        End If
    End Function
    ''' <summary>
    ''' Wert is in milliseconds. For example, 83456 gives 83 seconds, hence 1 minute and "23", and
    ''' 456 \ 10 = 45 hundredths, so the result is "1:23.45". Remaining milliseconds below 10
    ''' produce "00".
    ''' </summary>
    Function Time(ByVal Wert As Object) As String
        Dim iMinutes As String
        Dim iSeconds As String
        Dim iSecPart As String
        Dim iHundredths As String
        iSeconds = Wert \ 1000
        iMinutes = Trim(Str(iSeconds \ 60))
        iSecPart = AddZeroes(Trim(Str(iSeconds - (60 * (iSeconds \ 60)))))
        iHundredths = AddZeroes(Trim((Str(Wert - (iSeconds * 1000))) \ 10))
        Time = iMinutes & ":" & iSecPart & "." & iHundredths
    End Function
    ''' <summary>
    ''' Abstand returns 0 when no sample matches. Otherwise it returns how long ago, in Racetime
    ''' units, car IDFront was recorded at that lap/node key. The first matching slot in TrackList
    ''' order wins, which after wrapping is not necessarily the newest.
    ''' </summary>
    Function Abstand(ByVal IDFront As Integer, ByVal Node As String, ByVal RTime As Integer) As String
        Abstand = 0
        For I As Integer = 0 To UBound(TrackList, 2) - 1
            If TrackList(1, I) = Node Then
                If TrackList(0, I) = IDFront Then
                    Dim Abst As Double
                    Abst = Racetime - TrackList(2, I)
                    Abstand = Abst
                    Exit For
                End If
            End If
        Next I
    End Function
    ''' <summary>
    ''' DriverName returns the name from row 1 for the first column whose row 0 matches id. If
    ''' nothing matches, or any exception occurs during the search, it returns an empty string.
    ''' </summary>
    Function DriverName(ByVal id As Object) As String
        DriverName = ""
        Try
            For A As Integer = 0 To UBound(DriverList, 2)
                If DriverList(0, A) = id Then
                    DriverName = DriverList(1, A)
                    Exit For
                End If
            Next
        Catch
        End Try
    End Function
#End Region
End Module
