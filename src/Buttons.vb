''' <summary>
''' Places on-screen buttons for a driving display: each Sub maps a group of BType values to a fixed
''' position and size, then either creates the button with the given text or deletes it through
''' send. All four Subs follow the same two steps: a Select Case on ButtonType fills x, y and the
''' two size arguments, and a Select Case on Action makes the create or delete call. The BType value
''' is passed to both createButton and deleteButton, so a later delete must use the same BType as
''' the create.
''' </summary>
Module Buttons
    ''' <summary>
    ''' Values are grouped by tens, and 4 is unused. Within each timing group the units digit gives
    ''' the role: 0 own time, 1 fastest, 2 difference to fastest, 3 car in front, 4 car behind.
    ''' </summary>
    Public Enum BType
        'Animations
        Lap = 0
        Position = 1
        Speed = 2
        Gear = 3
        Fuel = 5
        schalten = 6
        RPM_Progress = 7

        'TimeDelta
        TimeLap = 10
        TimeLapFastest = 11
        TimeLapFastestDiff = 12
        TimeLapFront = 13
        TimeLapBehind = 14

        TimeSplit1 = 20
        TimeSplit1Fastest = 21
        TimeSplit1FastestDiff = 22
        TimeSplit1Front = 23
        TimeSplit1Behind = 24

        TimeSplit2 = 30
        TimeSplit2Fastest = 31
        TimeSplit2FastestDiff = 32
        TimeSplit2Front = 33
        TimeSplit2Behind = 34

        TimeSplit3 = 40
        TimeSplit3Fastest = 41
        TimeSplit3FastestDiff = 42
        TimeSplit3Front = 43
        TimeSplit3Behind = 44

        'Driver
        DriverFront = 51
        DriverMe = 52
        DriverBehind = 53

        'Gap
        GapFrontText = 60
        GapFront = 61
        GabBehindText = 62
        GapBehind = 63
    End Enum
    ''' <summary>
    ''' The Subs test Action with Case 0 and Case 1, so these numbers must stay 0 and 1.
    ''' </summary>
    Public Enum Action
        create = 0
        delete = 1
    End Enum

    ''' <summary>
    ''' Lays out Lap, Position, Speed, Gear, Fuel and schalten. Any other type, such as
    ''' RPM_Progress, keeps x, y and both sizes at 0 and is still created or deleted.
    ''' </summary>
    Public Sub OutGauge(ByVal Action As Action, ByVal ButtonType As BType, Optional ByVal Value As String = "")
        Dim x As Object = 0
        Dim y As Object = 0
        Dim hight As Object = 0
        Dim widht As Object = 0

        ' Lap, Position and Speed stack at x 0 with y 120, 127 and 135, steps of 7 and 8 against a
        ' fourth argument of 7. Gear is offset to x 7.
        Select Case ButtonType
            Case BType.Lap
                x = 0
                y = 120
                hight = 12
                widht = 7
            Case BType.Position
                x = 0
                y = 127
                hight = 12
                widht = 7
            Case BType.Speed
                x = 0
                y = 135
                hight = 12
                widht = 7
            Case BType.Gear
                x = 7
                y = 142
                hight = 5
                widht = 7
            Case BType.Fuel
                x = 0
                y = 160
                hight = 12
                widht = 7
            Case BType.schalten
                x = 100
                y = 100
                hight = 10
                widht = 10
        End Select

        ' A delete needs only the type, so Value is ignored there. A create without Value sends
        ' the default empty text.
        Select Case Action
            Case 0
                Call send.createButton(Value, x, y, hight, widht, ButtonType, 0)
            Case 1
                Call send.deleteButton(ButtonType)
        End Select
    End Sub

    ''' <summary>
    ''' The three driver rows share x 80 and sit at y 90, 100 and 110. That step of 10 matches the
    ''' fourth argument. Types outside these three get all zeros.
    ''' </summary>
    Public Sub Driver(ByVal Action As Action, ByVal ButtonType As BType, Optional ByVal Value As String = "")
        Dim x As Object = 0
        Dim y As Object = 0
        Dim hight As Object = 0
        Dim widht As Object = 0

        Select Case ButtonType
            Case BType.DriverFront
                x = 80
                y = 90
                hight = 20
                widht = 10
            Case BType.DriverMe
                x = 80
                y = 100
                hight = 20
                widht = 10
            Case BType.DriverBehind
                x = 80
                y = 110
                hight = 20
                widht = 10
        End Select

        Select Case Action
            Case 0
                Call send.createButton(Value, x, y, hight, widht, ButtonType, 0)
            Case 1
                Call send.deleteButton(ButtonType)
        End Select
    End Sub

    ''' <summary>
    ''' Builds a grid with columns at x 0, 17 and 34 for own time, fastest and difference, and rows
    ''' at y 100 for the lap and 25, 45 and 65 for splits 1 to 3. Front and behind sit at x 0, 5
    ''' above and 5 below the own-time row. For example, TimeSplit2Front gets y 45 - 5 = 40. The
    ''' step of 5 matches the fourth argument of 5.
    ''' </summary>
    Public Sub LapSplit(ByVal Action As Action, ByVal ButtonType As BType, Optional ByVal Value As String = "")
        Dim x As Object = 0
        Dim y As Object = 0
        Dim hight As Object = 0
        Dim widht As Object = 0

        Select Case ButtonType

            Case BType.TimeLap
                x = 0
                y = 100
                hight = 15
                widht = 5
            Case BType.TimeLapFastest
                x = 17
                y = 100
                hight = 15
                widht = 5
            Case BType.TimeLapFastestDiff
                x = 34
                y = 100
                hight = 15
                widht = 5
            Case BType.TimeLapFront
                x = 0
                y = 95
                hight = 15
                widht = 5
            Case BType.TimeLapBehind
                x = 0
                y = 105
                hight = 15
                widht = 5

            Case BType.TimeSplit1
                x = 0
                y = 25
                hight = 15
                widht = 5
            Case BType.TimeSplit1Fastest
                x = 17
                y = 25
                hight = 15
                widht = 5
            Case BType.TimeSplit1FastestDiff
                x = 34
                y = 25
                hight = 15
                widht = 5
            Case BType.TimeSplit1Front
                x = 0
                y = 20
                hight = 15
                widht = 5
            Case BType.TimeSplit1Behind
                x = 0
                y = 30
                hight = 15
                widht = 5

            Case BType.TimeSplit2
                x = 0
                y = 45
                hight = 15
                widht = 5
            Case BType.TimeSplit2Fastest
                x = 17
                y = 45
                hight = 15
                widht = 5
            Case BType.TimeSplit2FastestDiff
                x = 34
                y = 45
                hight = 15
                widht = 5
            Case BType.TimeSplit2Front
                x = 0
                y = 40
                hight = 15
                widht = 5
            Case BType.TimeSplit2Behind
                x = 0
                y = 50
                hight = 15
                widht = 5

            Case BType.TimeSplit3
                x = 0
                y = 65
                hight = 15
                widht = 5
            Case BType.TimeSplit3Fastest
                x = 17
                y = 65
                hight = 15
                widht = 5
            Case BType.TimeSplit3FastestDiff
                x = 34
                y = 65
                hight = 15
                widht = 5
            Case BType.TimeSplit3Front
                x = 0
                y = 60
                hight = 15
                widht = 5
            Case BType.TimeSplit3Behind
                x = 0
                y = 70
                hight = 15
                widht = 5

        End Select

        Select Case Action
            Case 0
                Call send.createButton(Value, x, y, hight, widht, ButtonType, 0)
            Case 1
                Call send.deleteButton(ButtonType)
        End Select
    End Sub

    ''' <summary>
    ''' Text labels sit at x 160 and their values at x 190. The label's third argument, 30, equals
    ''' that 30-unit x step. The front pair uses y 20 and the behind pair y 25.
    ''' </summary>
    Public Sub Gap(ByVal Action As Action, ByVal ButtonType As BType, Optional ByVal Value As String = "")
        Dim x As Object = 0
        Dim y As Object = 0
        Dim hight As Object = 0
        Dim widht As Object = 0

        Select Case ButtonType
            Case BType.GapFrontText
                x = 160
                y = 20
                hight = 30
                widht = 5
            Case BType.GapFront
                x = 190
                y = 20
                hight = 10
                widht = 5
            Case BType.GabBehindText
                x = 160
                y = 25
                hight = 30
                widht = 5
            Case BType.GapBehind
                x = 190
                y = 25
                hight = 10
                widht = 5
        End Select

        Select Case Action
            Case 0
                ' Gap passes 99 as the final argument, where the other three Subs pass 0.
                Call send.createButton(Value, x, y, hight, widht, ButtonType, 99)
            Case 1
                Call send.deleteButton(ButtonType)
        End Select
    End Sub
End Module
