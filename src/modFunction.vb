' Holds the program's shared global state and three helpers: listener thread objects, race and
' driver fields, a lookup from short track codes to display names, a decoder for caret escapes in
' message text, and a dispatcher that labels a packet by its type byte. PACKETTYPES is the only
' routine that hands data to the receive and send modules; it runs their handlers on the calling
' thread before returning its label. All fields are Public module members, so any code in the
' program can read or overwrite them.
Imports System.Threading

Module modFunction

#Region "UDP Listener"
    ''' <summary>
    ''' Both thread objects are built when the module is first touched but are not started here. A
    ''' Thread can be started only once, so a listener that has stopped needs a new Thread object
    ''' rather than a second Start on this one.
    ''' </summary>
    Public trdListenerTCP As New Thread(AddressOf listenTCP)
    Public trdListenerUDP As New Thread(AddressOf ListenUDP)

#End Region

#Region "Fahrer erfassen"
    
    ''' <summary>
    ''' These fields are initialised to "" and 0, so code that reads them before any update gets
    ''' empty values rather than Nothing.
    ''' </summary>
    Public AktDriverCar As String = ""
    Public AktDriverNode As Integer = 0
    Public AktDriverSpeed As Integer = 0
    Public NodeSplit1 As Integer = 0
    Public NodeSplit2 As Integer = 0
    Public NodeSplit3 As Integer = 0
    Public NodeLap As Integer = 0
    ''' <summary>
    ''' Bounds (0, 0) give a two-dimensional array with exactly one element; a ReDim is needed
    ''' before any other index can be used.
    ''' </summary>
    Public PitLaneTime(0, 0) As Integer

    ''' <summary>
    ''' Unlike the fields above, the String fields in this group have no initializer and start as
    ''' Nothing; the Integer fields start at 0.
    ''' </summary>
    Public Speed As String
    Public RPM As Integer
    Public fuel As String
    Public MaxRPM As Integer
    Public Car As String
    Public DM1 As String
    Public DM2 As String
    Public Gear As String
    Public Drivers As Integer
    Public RaceLocation As String
    Public RaceLaps As Integer
    Public Weather As String
    Public Wind As String
    Public Position As String
    Public AktLap As Integer
    Public Pitstops As Integer
    Public FrontDriverName As String
    Public BehindDriverName As String
    Public BehindGap As String
    Public FrontGap As String
#End Region

    ''' <summary>
    ''' ShortTrackName has no type, so it is an Object, and Trackname is also declared Object, so
    ''' the Add and indexer calls are late-bound. The table is rebuilt on every call, with 53
    ''' distinct keys; a repeated key would make Add throw ArgumentException. For example, "AS3R"
    ''' returns "Aston National Rev".
    ''' </summary>
    Public Function FullTrackName(ByVal ShortTrackName) As String
        Dim Trackname As Object
        Trackname = New Hashtable(53)

        Trackname.Add("BL1", "Blackwood")
        Trackname.Add("BL1R", "Blackwood Rev")
        Trackname.Add("BL2", "Blackwood Rallyx")
        Trackname.Add("BL2R", "Blackwood Rallyx Rev")
        Trackname.Add("BL3", "Blackwood Car Park")
        Trackname.Add("SO1", "South City Classic")
        Trackname.Add("SO1R", "South City Classic Rev")
        Trackname.Add("SO2", "South City Sprint 1")
        Trackname.Add("SO2R", "South City Sprint 1 Rev")
        Trackname.Add("SO3", "South City Sprint 2")
        Trackname.Add("SO3R", "South City Sprint 2 Rev")
        Trackname.Add("SO4", "South City Long")
        Trackname.Add("SO4R", "South City Long Rev")
        Trackname.Add("SO5", "South City Town")
        Trackname.Add("SO5R", "South City Town Rev")
        Trackname.Add("FE1", "Fern Bay Club")
        Trackname.Add("FE1R", "Fern Bay Club Rev")
        Trackname.Add("FE2", "Fern Bay Green")
        Trackname.Add("FE2R", "Fern Bay Green Rev")
        Trackname.Add("FE3", "Fern Bay Gold")
        Trackname.Add("FE3R", "Fern Bay Gold Rev")
        Trackname.Add("FE4", "Fern Bay Black")
        Trackname.Add("FE4R", "Fern Bay Black Rev")
        Trackname.Add("FE5", "Fern Bay Rally Cross")
        Trackname.Add("FE5R", "Fern Bay Rally Cross Rev")
        Trackname.Add("FE6", "Fern Bay Rallyx Green")
        Trackname.Add("FE6R", "Fern Bay Rallyx Green Rev")
        Trackname.Add("AU1", "Autocross")
        Trackname.Add("AU2", "Skid Pad")
        Trackname.Add("AU3", "Drag Strip")
        Trackname.Add("AU4", "Drag Strip 8 plyr")
        Trackname.Add("KY1", "Kyoto Oval")
        Trackname.Add("KY1R", "Kyoto Oval Rev")
        Trackname.Add("KY2", "Kyoto National")
        Trackname.Add("KY2R", "Kyoto National Rev")
        Trackname.Add("KY3", "Kyoto GP Long")
        Trackname.Add("KY3R", "Kyoto GP Long Rev")
        Trackname.Add("WE1", "Westhill International")
        Trackname.Add("WE1R", "Westhill International Rev")
        Trackname.Add("AS1", "Aston Cadet")
        Trackname.Add("AS1R", "Aston Cadet Rev")
        Trackname.Add("AS2", "Aston Club")
        Trackname.Add("AS2R", "Aston Club Rev")
        Trackname.Add("AS3", "Aston National")
        Trackname.Add("AS3R", "Aston National Rev")
        Trackname.Add("AS4", "Aston Historic")
        Trackname.Add("AS4R", "Aston Historic Rev")
        Trackname.Add("AS5", "Aston Grand Prix")
        Trackname.Add("AS5R", "Aston Grand Prix Rev")
        Trackname.Add("AS6", "Aston Grand Touring")
        Trackname.Add("AS6R", "Aston Grand Touring Rev")
        Trackname.Add("AS7", "Aston North")
        Trackname.Add("AS7R", "Aston North Rev")
        ' Hashtable keys here are case-sensitive strings, so "as3r" or an unknown code finds no
        ' entry and the function returns Nothing; a Nothing key makes the Hashtable indexer throw
        ' ArgumentNullException.
        Return Trackname(ShortTrackName)

    End Function
#Region " Muss berarbeitet werden "

    ''' <summary>
    ''' Turns caret escape pairs into the characters they stand for and strips caret-digit pairs,
    ''' using one Replace per pair in a fixed order. Each Replace works on the output of the one
    ''' before it. For example, "A^sB^3C^t" becomes "A/B" after the "^s" step, then "A/BC" after
    ''' "^3", then "A/BC" followed by a double quote after "^t".
    ''' </summary>
    Public Function Clean(ByVal Meldung As String) As String
        Dim sMeldung As String
        Dim LngPos As Byte
        sMeldung = Meldung
        ' None of the replacement characters is a caret, so no replacement can create a new escape
        ' pair that a later step would consume.
        sMeldung = Replace(sMeldung, "^a", "*")
        sMeldung = Replace(sMeldung, "^c", ":")
        sMeldung = Replace(sMeldung, "^d", "\")
        sMeldung = Replace(sMeldung, "^l", "<")
        ' This runs before "^q" becomes "?", so a question mark sent as "^q" stays one.
        sMeldung = Replace(sMeldung, "?", "ö")
        sMeldung = Replace(sMeldung, "^q", "?")
        sMeldung = Replace(sMeldung, "^r", ">")
        sMeldung = Replace(sMeldung, "^s", "/")
        ' Chr(34) is the double quote character; using it avoids a doubled quote inside a string
        ' literal.
        sMeldung = Replace(sMeldung, "^t", Chr(34))
        sMeldung = Replace(sMeldung, "^v", "|")
        ' The ten digit escapes "^0" to "^9" are deleted outright rather than mapped to a
        ' character, so "^7Name" comes out as "Name".
        sMeldung = Replace(sMeldung, "^0", "")
        sMeldung = Replace(sMeldung, "^1", "")
        sMeldung = Replace(sMeldung, "^2", "")
        sMeldung = Replace(sMeldung, "^3", "")
        sMeldung = Replace(sMeldung, "^4", "")
        sMeldung = Replace(sMeldung, "^5", "")
        sMeldung = Replace(sMeldung, "^6", "")
        sMeldung = Replace(sMeldung, "^7", "")
        sMeldung = Replace(sMeldung, "^8", "")
        sMeldung = Replace(sMeldung, "^9", "")
        LngPos = InStr(1, sMeldung, Chr(0))
        Clean = sMeldung
    End Function
#End Region

#Region " Muss berarbeitet werden "

    ''' <summary>
    ''' The parameters have no types, so they are Objects and Select Case compares their values at
    ''' run time. DataByte2 picks the packet type. DataByte4 is examined only when DataByte2 is 3.
    ''' data is passed unchanged to whichever receive handler the matching case calls. For example,
    ''' DataByte2 = 24 calls receive.aLAP(data) and then returns "ISP_LAP: lap time".
    ''' </summary>
    Public Function PACKETTYPES(ByVal data, ByVal DataByte2, ByVal DataByte4) As String
        ' This default is what the function returns when no case matches. That happens for a
        ' DataByte2 above 47, and for DataByte2 = 3 with a DataByte4 outside 0 to 19.
        PACKETTYPES = ""

        Select Case DataByte2
            Case 0
                PACKETTYPES = "ISP_NONE: not used"
            Case 1
                PACKETTYPES = "ISP_ISI: insim initialise"
            Case 2
                PACKETTYPES = "ISP_VER: version info"
                receive.aVER(data)
            Case 3
                ' This subtype table covers 0 through 19, and only subtype 0 also makes a call.
                ' Every other subtype returns its label and nothing more.
                Select Case DataByte4
                    Case 0
                        PACKETTYPES = "ISP_TINY: multi purpose TINY_NONE"
                        ' This calls send.KeepAlive before returning, so an incoming packet of
                        ' type 3 with subtype 0 leads to an outgoing call on the send module.
                        send.KeepAlive()
                    Case 1
                        PACKETTYPES = "ISP_TINY: multi purpose TINY_VER"
                    Case 2
                        PACKETTYPES = "ISP_TINY: multi purpose TINY_CLOSE"
                    Case 3
                        PACKETTYPES = "ISP_TINY: multi purpose TINY_PING"
                    Case 4
                        PACKETTYPES = "ISP_TINY: multi purpose TINY_REPLY"
                    Case 5
                        PACKETTYPES = "ISP_TINY: multi purpose TINY_VTC"
                    Case 6
                        PACKETTYPES = "ISP_TINY: multi purpose TINY_SCP"
                    Case 7
                        PACKETTYPES = "ISP_TINY: multi purpose TINY_SST"
                    Case 8
                        PACKETTYPES = "ISP_TINY: multi purpose TINY_GTH"
                    Case 9
                        PACKETTYPES = "ISP_TINY: multi purpose TINY_MPE"
                    Case 10
                        PACKETTYPES = "ISP_TINY: multi purpose TINY_ISM"
                    Case 11
                        PACKETTYPES = "ISP_TINY: multi purpose TINY_REN"
                    Case 12
                        PACKETTYPES = "ISP_TINY: multi purpose TINY_CLR"
                    Case 13
                        PACKETTYPES = "ISP_TINY: multi purpose TINY_NCN"
                    Case 14
                        PACKETTYPES = "ISP_TINY: multi purpose TINY_NPL"
                    Case 15
                        PACKETTYPES = "ISP_TINY: multi purpose TINY_RES"
                    Case 16
                        PACKETTYPES = "ISP_TINY: multi purpose TINY_NLP"

                    Case 17
                        PACKETTYPES = "ISP_TINY: multi purpose TINY_MCI"
                    Case 18
                        PACKETTYPES = "ISP_TINY: multi purpose TINY_REO"
                    Case 19
                        PACKETTYPES = "ISP_TINY: multi purpose TINY_RST"
                End Select
            Case 4
                ' For this case and the others that only assign a label, the packet is named but
                ' no handler gets its data.
                PACKETTYPES = "ISP_SMALL: multi purpose"
            Case 5
                PACKETTYPES = "ISP_STA: state info"
                receive.aSTA(data)
            Case 6
                PACKETTYPES = "ISP_SCH: single character"
            Case 7
                PACKETTYPES = "ISP_SFP: state flags pack"
            Case 8
                PACKETTYPES = "ISP_SCC: set car camera"
            Case 9
                PACKETTYPES = "ISP_CPP: cam pos pack"
            Case 10
                PACKETTYPES = "ISP_ISM: start multiplayer"
                receive.aISM(data)
            Case 11
                PACKETTYPES = "ISP_MSO: message out"
            Case 12
                PACKETTYPES = "ISP_III: hidden /i message"
            Case 13
                PACKETTYPES = "ISP_MST: type message or /command"
            Case 14
                PACKETTYPES = "ISP_MTC: message to a connection"
            Case 15
                PACKETTYPES = "ISP_MOD: set screen mode"
            Case 16
                PACKETTYPES = "ISP_VTN: vote notification"
            Case 17
                PACKETTYPES = "ISP_RST: new connection"
                receive.aRST(data)
            Case 18
                PACKETTYPES = "ISP_NCN: new connection"
            Case 19
                PACKETTYPES = "ISP_CNL: connection left"
            Case 20
                PACKETTYPES = "ISP_CPR: connection renamed"
            Case 21
                PACKETTYPES = "ISP_NPL: new player (joined race)"
                receive.aNPL(data)
            Case 22
                PACKETTYPES = "ISP_PLP: player pit (keeps slot in race)"
            Case 23
                PACKETTYPES = "ISP_PLL: player leave (spectate - loses slot)"
                ' This case calls send.FahrerAbfragen and does not pass on data, so the contents
                ' of a type-23 packet are not read here.
                send.FahrerAbfragen()
            Case 24
                PACKETTYPES = "ISP_LAP: lap time"
                receive.aLAP(data)
            Case 25
                PACKETTYPES = "ISP_SPX: split x time"
                receive.aSPX(data)
            Case 26
                PACKETTYPES = "ISP_PIT: pit stop start"
                receive.aPIT(data)
            Case 27
                PACKETTYPES = "ISP_PSF: pit stop finish"
                receive.aPSF(data)
            Case 28
                PACKETTYPES = "ISP_PLA: pit lane enter / leave"
                receive.aPLA(data)
            Case 29
                PACKETTYPES = "ISP_CCH: camera changed"
            Case 30
                PACKETTYPES = "ISP_PEN: penalty given or cleared"
            Case 31
                PACKETTYPES = "ISP_TOC: take over car"
            Case 32
                PACKETTYPES = "ISP_FLG: flag (yellow or blue)"
            Case 33
                PACKETTYPES = "ISP_PFL: player flags (help flags)"
            Case 34
                PACKETTYPES = "ISP_FIN: finished race"
                receive.aFIN(data)
            Case 35
                PACKETTYPES = "ISP_RES: result confirmed"
            Case 36
                PACKETTYPES = "ISP_REO: reorder (info or instruction)"
            Case 37
                PACKETTYPES = "ISP_NLP: node and lap packet"
            Case 38
                PACKETTYPES = "ISP_MCI: multi car info"
                ' The receive handlers run synchronously inside this Select, so the label is
                ' returned only after the handler finishes. An exception raised by a handler
                ' leaves PACKETTYPES without a return value and passes to the caller.
                receive.aMCI(data)
            Case 39
                PACKETTYPES = "ISP_MSX: type message"
            Case 40
                PACKETTYPES = "ISP_MSL: message to local computer"
            Case 41
                PACKETTYPES = "ISP_CRS: car reset"
                receive.aCRS(data)
            Case 42
                PACKETTYPES = "ISP_BFN: delete buttons / receive button requests"
            Case 43
                ' Types 43 and 44 get only these numbered labels, with no description and no
                ' handler.
                PACKETTYPES = "ISP_43"
            Case 44
                PACKETTYPES = "ISP_44"
            Case 45
                PACKETTYPES = "ISP_BTN: show a button on local or remote screen"
            Case 46
                PACKETTYPES = "ISP_BTC: sent when a user clicks a button"
            Case 47
                PACKETTYPES = "ISP_BTT: sent after typing into a button"
        End Select
    End Function

#End Region

End Module
