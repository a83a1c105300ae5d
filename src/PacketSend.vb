' Declares the outgoing packet layouts that the routines in send.vb fill and marshal, a connection
' settings record, and enum values used as sub-type codes for the small fixed-size packets. Each
' packet structure starts with Size, Type and ReqI bytes and relies on sequential layout, so field
' order is the byte order written to the stream.
Imports System.Net
Imports System.Runtime.InteropServices

Module PacketSend
    Public Structure IS_BFN
        Public Size As Byte
        Public Type As Byte
        Public ReqI As Byte
        Public SubT As Byte
        Public UCID As Byte
        Public ClickID As Byte
        Public Inst As Byte
        Public Sp3 As Byte
    End Structure

    Public Structure IS_BTN
        Public Size As Byte
        Public Type As Byte
        Public ReqI As Byte
        Public UCID As Byte
        Public ClickID As Byte
        Public Inst As Byte
        Public BStyle As Byte
        Public TypeIn As Byte
        Public L As Byte
        Public T As Byte
        Public W As Byte
        Public H As Byte
        ''' <summary>
        ''' Text is a fixed 20-byte field, which makes the whole structure 12 + 20 = 32 bytes, the
        ''' value createButton writes into Size.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=20)> Public Text As String
    End Structure

    Public Structure IS_MSL
        Public Size As Byte
        Public Type As Byte
        Public ReqI As Byte
        Public Sound As Byte
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=128)> Public Msg As String
    End Structure

    Public Structure IS_SMALL
        Public Size As Byte
        Public Type As Byte
        Public ReqI As Byte
        Public SubT As Byte
        Public UVal As Integer
    End Structure

    Public Structure IS_TINY
        Public Size As Byte
        Public Type As Byte
        Public ReqI As Byte
        Public SubT As Byte
    End Structure

    ''' <summary>
    ''' UDPPort and Flags start at offset 4, and the two 16-byte strings end at offset 43. Alignment
    ''' to 2 then rounds the marshalled size up to 44, matching the Size that InSimInit assigns.
    ''' </summary>
    Public Structure InSimInit
        Public Size As Byte
        Public Type As Byte
        Public ReqI As Byte
        Public Zero As Byte
        Public UDPPort As UInt16
        Public Flags As Int16
        Public Sp0 As Byte
        Public Prefix As Byte
        Public Interval As Byte
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)> Public Admin As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)> Public IName As String
    End Structure

    ''' <summary>
    ''' structCFG is not a byte layout: it holds an IPAddress reference and an unsized String, so
    ''' Marshal cannot copy it as a fixed block.
    ''' </summary>
    Public Structure structCFG
        Public IPAddress As IPAddress
        Public RemotePort As UInt16
        Public LocalPort As UInt16
        Public Connected As Boolean
        Public Password As String
        Public AutoReconnect As Boolean
    End Structure

    ''' <summary>
    ''' These values are the SubT codes passed to Tiny and Small. They are converted to Byte when
    ''' assigned, so any new member must stay within 0 to 255.
    ''' </summary>
    Public Enum E_TINY
        TINY_SST = 7
        TINY_NPL = 14
    End Enum

    Public Enum E_SMALL
        SMALL_SSG = 2
    End Enum

End Module
