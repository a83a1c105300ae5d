Imports System.Net.Sockets

''' <summary>
''' Decodes the start of a byte array into the shared sPTH header by copying it into unmanaged
''' memory and marshalling it back as that structure.
''' </summary>
Module modReceivePTH


    Public Sub aPTH(ByVal Bytes As Byte())

        ' Only the first SizeOf bytes are used; Bytes must be at least that long, or Copy throws.
        Dim AnzahlBytes As Integer = Runtime.InteropServices.Marshal.SizeOf(sPTH)
        Dim memsection As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(AnzahlBytes)
        Runtime.InteropServices.Marshal.Copy(Bytes, 0, memsection, AnzahlBytes)
        Dim structObject As Object = Runtime.InteropServices.Marshal.PtrToStructure(memsection, sPTH.GetType())
        Dim emptyHeader As PacketReceive.PTHHeader
        If structObject Is Nothing Then
            sPTH = emptyHeader
        Else
            sPTH = CType(structObject, PacketReceive.PTHHeader)
        End If
        Runtime.InteropServices.Marshal.FreeHGlobal(memsection)
        structObject = Nothing
        memsection = Nothing
        ' Forces a full garbage collection before returning.
        GC.GetTotalMemory(True)

    End Sub
End Module
