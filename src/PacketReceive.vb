' Declares fixed-layout value types that mirror binary records: packets that open with a shared
' Size, Type and ReqI header, an OutGaugePack record, and a header plus per-node block for path
' data. The types hold no logic. Each relies on the default sequential layout of a Structure, so
' Marshal can copy it between raw bytes and fields, and fixed-width text is marked ByValTStr.
' Field order and type widths therefore fix every byte offset, and changing either shifts
' everything after it. CompCar is embedded eight times in IS_MCI, so its size drives that packet's
' size.
Imports System.Runtime.InteropServices
Module PacketReceive
    ''' <summary>
    ''' Holds only the four header bytes. IS_PLL below has the same layout, so code that needs just
    ''' PLID can read both the same way.
    ''' </summary>
    Public Structure IS_CRS
        Public Size As Byte
        Public Type As Byte
        Public ReqI As Byte
        Public PLID As Byte
    End Structure

    Public Structure IS_FIN
        Public Size As Byte
        Public Type As Byte
        Public ReqI As Byte
        Public PLID As Byte
        ''' <summary>
        ''' TTime and BTime sit at offsets 4 and 8, directly after the header. Every later field is
        ''' naturally aligned, so the structure marshals to 20 bytes with no padding.
        ''' </summary>
        Public TTime As UInt32
        Public BTime As UInt32
        Public SpA As Byte
        Public NumStops As Byte
        Public Confirm As Byte
        Public SpB As Byte
        Public LapsDone As UInt16
        Public Flags As UInt16
    End Structure

    Public Structure IS_ISM
        Public Size As Byte
        Public Type As Byte
        Public ReqI As Byte
        Public Zero As Byte
        Public Host As Byte
        Public Sp1 As Byte
        Public Sp2 As Byte
        Public Sp3 As Byte
        ''' <summary>
        ''' ByValTStr with SizeConst 32 makes HName an inline 32-byte field under the default ANSI
        ''' marshaling, which gives a 40-byte structure.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> Public HName As String
    End Structure

    Public Structure IS_LAP
        Public Size As Byte
        Public Type As Byte
        Public ReqI As Byte
        Public PLID As Byte
        Public LTime As UInt32
        Public ETime As UInt32
        ''' <summary>
        ''' LapsDone is a single Byte here but a UInt16 in IS_FIN and IS_PIT, so copying lap counts
        ''' between these types needs a conversion.
        ''' </summary>
        Public LapsDone As Byte
        Public Flags As Byte
        Public Sp0 As Byte
        Public Penalty As Byte
        Public NumStops As Byte
        Public Sp3 As Byte
    End Structure

    Public Structure IS_MCI
        Public Size As Byte
        Public Type As Byte
        Public ReqI As Byte
        Public NumC As Byte
        ''' <summary>
        ''' The eight CompCar slots are separate fields rather than an array. That keeps a flat 4 +
        ''' 8 × 28 = 228-byte layout that Marshal can copy without array attributes, but reading the
        ''' slots in turn means naming each field.
        ''' </summary>
        Public Info1 As CompCar
        Public Info2 As CompCar
        Public Info3 As CompCar
        Public Info4 As CompCar
        Public Info5 As CompCar
        Public Info6 As CompCar
        Public Info7 As CompCar
        Public Info8 As CompCar
    End Structure

    Public Structure IS_NPL
        Public Size As Byte
        Public Type As Byte
        Public ReqI As Byte
        Public PLID As Byte
        Public UCID As Byte
        Public PType As Byte
        Public Flags As UInt16
        ''' <summary>
        ''' The four strings take 24, 8, 4 and 16 bytes, which places PName at offset 8 and Tyre1 at
        ''' 60. Spare lands on offset 68 and the structure totals 76 bytes.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=24)> Public PName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=8)> Public Plate As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=4)> Public CName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)> Public SName As String
        Public Tyre1 As Byte
        Public Tyre2 As Byte
        Public Tyre3 As Byte
        Public Tyre4 As Byte
        Public H_Mass As Byte
        Public H_TRes As Byte
        Public SpB As Byte
        Public Pass As Byte
        Public Spare As UInt32
        Public Sp0 As Byte
        Public NumP As Byte
        Public Sp2 As Byte
        Public Sp3 As Byte
    End Structure

    Public Structure IS_PIT
        Public Size As Byte
        Public Type As Byte
        Public ReqI As Byte
        Public PLID As Byte
        Public LapsDone As UInt16
        Public Flags As UInt16
        Public Sp0 As Byte
        Public Penalty As Byte
        Public NumStops As Byte
        Public Sp3 As Byte
        Public Tyres1 As Byte
        Public Tyres2 As Byte
        Public Tyres3 As Byte
        Public Tyres4 As Byte
        ''' <summary>
        ''' Work starts at offset 16, after the four tyre bytes, so the structure is 24 bytes with
        ''' no padding.
        ''' </summary>
        Public Work As UInt32
        Public Spare As UInt32
    End Structure

    Public Structure IS_PLA
        Public Size As Byte
        Public Type As Byte
        Public ReqI As Byte
        Public PLID As Byte
        Public Fact As Byte
        Public Sp1 As Byte
        Public Sp2 As Byte
        Public Sp3 As Byte
    End Structure

    Public Structure IS_PLL
        Public Size As Byte
        Public Type As Byte
        Public ReqI As Byte
        Public PLID As Byte
    End Structure

    Public Structure IS_PSF
        Public Size As Byte
        Public Type As Byte
        Public ReqI As Byte
        Public PLID As Byte
        Public STime As UInt32
        Public Spare As UInt32
    End Structure

    Public Structure IS_RST
        Public Size As Byte
        Public Type As Byte
        Public ReqI As Byte
        Public Zero As Byte

        Public RaceLaps As Byte
        Public QualMins As Byte
        Public NumP As Byte
        Public Spare As Byte
        ''' <summary>
        ''' Track occupies offsets 8 to 13, so every Short that follows lands on an even offset
        ''' (Flags at 16, NodeSplit3 at 26) and the layout is 28 bytes.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=6)> Public Track As String
        Public Weather As Byte
        Public Wind As Byte
        Public Flags As Short
        Public NumNodes As Short
        Public NodeFinish As Short
        Public NodeSplit1 As Short
        Public NodeSplit2 As Short
        Public NodeSplit3 As Short
    End Structure

    Public Structure IS_SPX
        Public Size As Byte
        Public Type As Byte
        Public ReqI As Byte
        Public PLID As Byte
        Public STime As Integer
        Public ETime As Integer
        Public Split As Byte
        Public Penalty As Byte
        Public NumStops As Byte
        Public Sp3 As Byte
    End Structure

    Public Structure IS_STA
        Public Size As Byte
        Public Type As Byte
        Public ReqI As Byte
        Public Zero As Byte

        ''' <summary>
        ''' ReplaySpeed is a 4-byte Single right after the header. Track then starts at offset 20,
        ''' and Wind closes the 28-byte layout.
        ''' </summary>
        Public ReplaySpeed As Single
        Public Flags As Short
        Public InGameCam As Byte
        Public ViewPLID As Byte
        Public NumP As Byte
        Public NumConns As Byte
        Public NumFinished As Byte
        Public RaceInProg As Byte
        Public QualMins As Byte
        Public RaceLaps As Byte
        Public Spare2 As Byte
        Public Spare3 As Byte

        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=6)> Public Track As String

        Public Weather As Byte
        Public Wind As Byte

    End Structure

    Public Structure IS_VER
        Public Size As Byte
        Public Type As Byte
        Public ReqI As Byte
        Public Zero As Byte
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=8)> Public Version As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=6)> Public Product As String
        Public InSimVer As Byte
    End Structure

#Region "OutGauge"
    Public Structure OutGaugePack
        ''' <summary>
        ''' Unlike the packet structures above, this record has no Size/Type/ReqI header. Sequential
        ''' layout puts Gear at offset 10, one pad byte after Flags, and the record totals 92 bytes.
        ''' </summary>
        Public Time As UInt32

        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=4)> Public Car As String
        Public Flags As Byte
        Public Gear As Short
        Public Speed As Single
        Public RPM As Single
        Public Turbo As Single
        Public EngTemp As Single
        Public Fuel As Single
        Public OilPress As Single
        Public Spare1 As Single
        Public Spare2 As Single
        Public Spare3 As Single
        Public Throttle As Single
        Public Brake As Single
        Public Clutch As Single
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)> Public Display1 As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)> Public Display2 As String
    End Structure
#End Region

    Public Structure PTHHeader
        ''' <summary>
        ''' LFSPTH is a 6-byte fixed text field. With the two version bytes after it, the Integer
        ''' counts begin at offset 8, making a 16-byte header.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=6)> Public LFSPTH As String
        Public version As Byte
        Public revision As Byte

        Public numnodes As Integer
        Public finishline As Integer
    End Structure

    Public Structure CompCar
        ''' <summary>
        ''' Each CompCar is 28 bytes: two UInt16 and four Byte fields fill the first 8, X, Y and Z
        ''' take offsets 8 to 19, and four UInt16 values finish it.
        ''' </summary>
        Public Node As UInt16
        Public Lap As UInt16
        Public UniqueId As Byte
        Public Position As Byte
        Public Sp2 As Byte
        Public Sp3 As Byte

        Public X As Int32
        Public Y As Int32
        Public Z As Int32
        Public Speed As UInt16
        Public Direction As UInt16
        Public Heading As UInt16
        Public AngVel As UInt16
    End Structure

    Public Structure NodeBlock
        ''' <summary>
        ''' Three Integer centre coordinates and seven Single values give a fixed 40-byte record
        ''' with no padding, so consecutive blocks sit 40 bytes apart in a byte buffer.
        ''' </summary>
        Public centreX As Integer
        Public centreY As Integer
        Public centreZ As Integer

        Public dirX As Single
        Public dirY As Single
        Public dirZ As Single

        Public limitleft As Single
        Public limitright As Single
        Public driveleft As Single
        Public driveright As Single
    End Structure
End Module
