Imports System.Net.Sockets
Imports System.Net


''' <summary>
''' Holds the program's shared state: a TCP client, a UDP client bound to a local port, and one
''' module-wide slot per packet structure where decoders such as aPTH store the latest decoded
''' packet. It also keeps the track node array, the driver and track tables with their counters, the
''' current player's position data, and the running best splits and lap with their drivers.
''' </summary>
Module Packet


    ''' <summary>
    ''' Read by the receivingUdpClient initialiser below, so it must stay declared above it; later
    ''' changes do not rebind the socket.
    ''' </summary>
    Dim SocketNO As Integer = 30000
    Public tcpClient As New TcpClient

    Public receivingUdpClient = New UdpClient(SocketNO)

    Public RemoteIpEndPoint As New IPEndPoint(IPAddress.Any, 0)

    Public sISI As PacketSend.InSimInit
    Public sVer As PacketReceive.IS_VER

    Public sRst As PacketReceive.IS_RST

    Public sSTA As PacketReceive.IS_STA

    Public sLap As PacketReceive.IS_LAP

    Public sSPX As PacketReceive.IS_SPX

    Public sMSL As PacketSend.IS_MSL


    Public sMCI As PacketReceive.IS_MCI

    Public sNPL As PacketReceive.IS_NPL

    Public sISM As PacketReceive.IS_ISM

    Public sCRS As PacketReceive.IS_CRS

    Public sPIT As PacketReceive.IS_PIT

    Public sPSF As PacketReceive.IS_PSF

    Public sPLA As PacketReceive.IS_PLA

    Public sPLL As PacketReceive.IS_PLL

    Public sFIN As PacketReceive.IS_FIN

    Public sTiny As PacketSend.IS_TINY

    Public sSmall As PacketSend.IS_SMALL

    Public sBTN As PacketSend.IS_BTN

    Public sBFN As PacketSend.IS_BFN

    Public og As PacketReceive.OutGaugePack


    Public cfg As PacketSend.structCFG

    Public sPTH As PacketReceive.PTHHeader
    Public TrackNodes() As PacketReceive.NodeBlock

    ''' <summary>
    ''' VB bounds are inclusive, so this is 7 rows by 51 columns.
    ''' </summary>
    Public DriverList(6, 50) As String

    ''' <summary>
    ''' 5 rows by 10000 columns, filled up to TrackCounter.
    ''' </summary>
    Public TrackList(4, 9999) As String
    Public TrackCounter As Integer = 0
    Public FahrerZähler As Integer = 0

    Public AktPlayerID As Integer
    Public AktPosition As Integer

    Public IDVor As Integer
    Public IDHinter As Integer

    Public ActDriverX As Single
    Public ActDriverY As Single


    Public Racetime As String, FahrerAnzahl As Integer, FahrModus As String


    Public MySPlit1, MySPlit2, MySPlit3, MyLap As Integer
    Public WorkOnNPL As Boolean


    ''' <summary>
    ''' Best times start at 100000000, far above any real split or lap value.
    ''' </summary>
    Public BestSplit1 As Integer = 100000000
    Public BestSplit1Driver As String = ""
    Public BestSplit2 As Integer = 100000000
    Public BestSplit2Driver As String = ""
    Public BestSplit3 As Integer = 100000000
    Public BestSplit3Driver As String = ""
    Public BestLap As Integer = 100000000
    Public BestLapDriver As String = ""


End Module
