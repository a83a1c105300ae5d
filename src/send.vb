' Builds outgoing packets and writes them to the TCP client's network stream. Each routine that
' builds a packet fills one of the shared packet values (sISI, sTiny, sBTN, sBFN, sMSL, sSmall),
' then converts it the same way. It allocates unmanaged memory of Marshal.SizeOf bytes, copies the
' structure in with StructureToPtr, copies that memory into a byte array, frees it, and writes the
' array in one call. tcpClient must be connected before any routine runs, since each starts by
' calling GetStream. DashStart, StateRequest and FahrerAbfragen only choose arguments for Tiny or
' Small.
Imports System.Net.Sockets
Imports System.Runtime.InteropServices
Module send
    ''' <summary>
    ''' The parameters are untyped, so each assignment below converts implicitly. A value outside
    ''' the target field's range, such as a UDPPort above 65535, raises an overflow exception before
    ''' anything is sent.
    ''' </summary>
    Public Sub InSimInit(UDPPort, Flags, Admin, Name)
        Dim NetStream As NetworkStream = tcpClient.GetStream
        ' 44 equals Marshal.SizeOf(sISI) under sequential layout, so the packet's declared size
        ' and the number of bytes written agree.
        sISI.Size = 44    '44   Pflicht!
        sISI.Type = 1
        sISI.ReqI = 1
        sISI.Zero = 0
        sISI.UDPPort = UDPPort
        sISI.Flags = Flags
        sISI.Sp0 = 0
        sISI.Prefix = 0
        sISI.Interval = 10
        sISI.Admin = Admin
        sISI.IName = Name

        ' Marshal.SizeOf includes alignment padding, so the buffer and array are sized from the
        ' structure itself rather than from the Size byte.
        Dim size As Integer = Marshal.SizeOf(sISI)
        Dim ptpStruct As IntPtr = Marshal.AllocHGlobal(size)
        Dim arrPacket(Marshal.SizeOf(sISI) - 1) As Byte
        ' fDeleteOld is False because the block was just allocated and holds no earlier structure
        ' to release. The ByValTStr strings are written inline into the block.
        Marshal.StructureToPtr(sISI, ptpStruct, False)
        Marshal.Copy(ptpStruct, arrPacket, 0, Marshal.SizeOf(sISI))
        Marshal.FreeHGlobal(ptpStruct)

        ' The whole packet goes out in one Write. If the stream has been closed this throws, and
        ' nothing here retries.
        NetStream.Write(arrPacket, 0, arrPacket.Length)
    End Sub

    ''' <summary>
    ''' Sends the same bytes as Tiny(0, 0): a 4-byte packet whose ReqI and SubT are both zero.
    ''' </summary>
    Public Sub KeepAlive()
        Dim NetStream As NetworkStream = tcpClient.GetStream
        sTiny.Size = 4
        sTiny.Type = 3
        sTiny.ReqI = 0
        sTiny.SubT = 0

        Dim Size As Integer = Marshal.SizeOf(sTiny)
        Dim ptpStruct As IntPtr = Marshal.AllocHGlobal(Size)
        Dim arrPacket(Marshal.SizeOf(sTiny) - 1) As Byte
        Marshal.StructureToPtr(sTiny, ptpStruct, False)
        Marshal.Copy(ptpStruct, arrPacket, 0, Marshal.SizeOf(sTiny))
        Marshal.FreeHGlobal(ptpStruct)

        NetStream.Write(arrPacket, 0, arrPacket.Length)
    End Sub

    ''' <summary>
    ''' An Aussehen of 0 means style 163, so a caller cannot send a BStyle of zero, while any other
    ''' value is sent as given. For example, createButton("Go", 10, 20, 30, 8, 5) sends ClickID 5 at
    ''' L 10, T 20 with BStyle 163.
    ''' </summary>
    Public Sub createButton(Text As String, PosX As Integer, PosY As Integer, width As Integer, height As Integer, id As Integer, Optional Aussehen As Integer = 0)
        Dim NetStream As NetworkStream = tcpClient.GetStream
        ' 32 matches Marshal.SizeOf(sBTN): twelve single-byte fields plus the 20-byte Text.
        sBTN.Size = 32
        sBTN.Type = 45
        sBTN.ReqI = 1
        sBTN.UCID = 0
        sBTN.ClickID = id  'anhand der clickid kann ich bim ausgeben die sachen stoppen bzw eben fortsetzen
        sBTN.Inst = 0
        If Aussehen = 0 Then
            sBTN.BStyle = 163
        Else
            sBTN.BStyle = Aussehen
        End If

        sBTN.TypeIn = 0  'Nur klicken um die ClickID auszulösen
        ' PosX, PosY, width, height and id are Integers stored in Byte fields, so anything outside
        ' 0 to 255 raises an overflow exception rather than wrapping.
        sBTN.L = PosX  'Oben Links
        sBTN.T = PosY 'Oben Links
        sBTN.W = width  'Breite
        sBTN.H = height  'Höhe
        ' Text longer than the fixed 20-byte field is truncated to fit when marshalled.
        sBTN.Text = Text  'Button Text

        Dim Size As Integer = Marshal.SizeOf(sBTN)
        Dim ptpStruct As IntPtr = Marshal.AllocHGlobal(Size)
        Dim arrPacket(Marshal.SizeOf(sBTN) - 1) As Byte
        Marshal.StructureToPtr(sBTN, ptpStruct, False)
        Marshal.Copy(ptpStruct, arrPacket, 0, Marshal.SizeOf(sBTN))
        Marshal.FreeHGlobal(ptpStruct)

        NetStream.Write(arrPacket, 0, arrPacket.Length)
    End Sub

    ''' <summary>
    ''' UCID and Inst are zero, the same values createButton sends. id is converted to Byte, so pass
    ''' the same ClickID that was used when the button was created.
    ''' </summary>
    Public Sub deleteButton(id)
        Dim NetStream As NetworkStream = tcpClient.GetStream

        ' 8 equals Marshal.SizeOf(sBFN), which is eight single-byte fields.
        sBFN.Size = 8
        sBFN.Type = 42
        sBFN.ReqI = 0
        sBFN.SubT = 0 'type der löschung, 0 = löscht alles vor ID 1, type 1 = löscht genau die ID
        sBFN.UCID = 0
        sBFN.ClickID = id  'welches element?
        sBFN.Inst = 0
        sBFN.Sp3 = 0

        Dim Size As Integer = Marshal.SizeOf(sBFN)
        Dim ptpStruct As IntPtr = Marshal.AllocHGlobal(Size)
        Dim arrPacket(Marshal.SizeOf(sBFN) - 1) As Byte
        Marshal.StructureToPtr(sBFN, ptpStruct, False)
        Marshal.Copy(ptpStruct, arrPacket, 0, Marshal.SizeOf(sBFN))
        Marshal.FreeHGlobal(ptpStruct)

        NetStream.Write(arrPacket, 0, arrPacket.Length)
    End Sub

    ''' <summary>
    ''' Text ends up in the fixed 128-byte Msg field, so longer messages are truncated. Size 132 is
    ''' the 4 header bytes plus that field.
    ''' </summary>
    Public Sub SendMSG(Text)
        Dim NetStream As NetworkStream = tcpClient.GetStream
        sMSL.Size = 132
        sMSL.Type = 40
        sMSL.ReqI = 0
        sMSL.Sound = 1
        sMSL.Msg = Text

        Dim Size As Integer = Marshal.SizeOf(sMSL)
        Dim ptpStruct As IntPtr = Marshal.AllocHGlobal(Size)
        Dim arrPacket(Marshal.SizeOf(sMSL) - 1) As Byte
        Marshal.StructureToPtr(sMSL, ptpStruct, False)
        Marshal.Copy(ptpStruct, arrPacket, 0, Marshal.SizeOf(sMSL))
        Marshal.FreeHGlobal(ptpStruct)

        NetStream.Write(arrPacket, 0, arrPacket.Length)
    End Sub

    ''' <summary>
    ''' Generic 4-byte request whose ReqI and SubT are untyped and must each fit in a Byte.
    ''' StateRequest and FahrerAbfragen call it with ReqI 1.
    ''' </summary>
    Public Sub Tiny(ReqI, SubT)
        Dim NetStream As NetworkStream = tcpClient.GetStream
        sTiny.Size = 4
        sTiny.Type = 3
        sTiny.ReqI = ReqI
        sTiny.SubT = SubT

        Dim Size As Integer = Marshal.SizeOf(sTiny)
        Dim ptpStruct As IntPtr = Marshal.AllocHGlobal(Size)
        Dim arrPacket(Marshal.SizeOf(sTiny) - 1) As Byte
        Marshal.StructureToPtr(sTiny, ptpStruct, False)
        Marshal.Copy(ptpStruct, arrPacket, 0, Marshal.SizeOf(sTiny))
        Marshal.FreeHGlobal(ptpStruct)

        NetStream.Write(arrPacket, 0, arrPacket.Length)
    End Sub

    ''' <summary>
    ''' Works like Tiny but adds a 4-byte UVal, giving 8 bytes. UVal is a signed Integer, so values
    ''' above 2147483647 overflow on assignment.
    ''' </summary>
    Public Sub Small(ReqI, SubT, Uval)
        Dim NetStream As NetworkStream = tcpClient.GetStream
        sSmall.Size = 8
        sSmall.Type = 4
        sSmall.ReqI = ReqI
        sSmall.SubT = SubT
        sSmall.UVal = Uval

        Dim Size As Integer = Marshal.SizeOf(sSmall)
        Dim ptpStruct As IntPtr = Marshal.AllocHGlobal(Size)
        Dim arrPacket(Marshal.SizeOf(sSmall) - 1) As Byte
        Marshal.StructureToPtr(sSmall, ptpStruct, False)
        Marshal.Copy(ptpStruct, arrPacket, 0, Marshal.SizeOf(sSmall))
        Marshal.FreeHGlobal(ptpStruct)

        NetStream.Write(arrPacket, 0, arrPacket.Length)
    End Sub

    Public Sub DashStart()
        ' Sends a Small with ReqI 0, SubT SMALL_SSG (2) and UVal 10.
        Small(0, E_SMALL.SMALL_SSG, 10)
    End Sub

    Public Sub StateRequest()
        Tiny(1, E_TINY.TINY_SST)
    End Sub

    Public Sub FahrerAbfragen()
        ' The logged count is whatever FahrerAnzahl held before this request went out.
        Console.WriteLine("Fahrerzahl = " & FahrerAnzahl)
        Tiny(1, E_TINY.TINY_NPL)
    End Sub


End Module
