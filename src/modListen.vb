Imports System.Net
Imports System.Net.Sockets
Imports System.IO

''' <summary>
''' Receives data on two channels. listenTCP splits the TCP byte stream into packets using each
''' packet's leading size byte, carries an incomplete packet over to the next read, and prints what
''' PACKETTYPES returns for each packet. ListenUDP sends 92-byte datagrams to aOG and all others to
''' aMCI. Both loop on blocking reads.
''' </summary>
Module modListen


    Sub listenTCP()
        Dim stream As NetworkStream = tcpClient.GetStream
        ' Upper bound is inclusive, so the buffer has one more element than Read ever fills.
        Dim bytes(tcpClient.ReceiveBufferSize) As Byte
        Dim bytesByte(0) As Byte
        Dim bytesi, letztebytes, ii, anzahl As Integer

        letztebytes = 0
        anzahl = 0
        Do
            bytesi = stream.Read(bytes, 0, tcpClient.ReceiveBufferSize)
            If bytesi > 0 Then
                Dim jj As Integer = 0

                ' anzahl bytes of a split packet were kept from the last read; the rest is read
                ' from the start of the new buffer, up to index letztebytes.
                If anzahl > 0 Then
                    For j As Integer = anzahl To (letztebytes)
                        bytesByte(j) = bytes(jj)
                        jj += 1

                    Next
                    Console.WriteLine(PACKETTYPES(bytesByte, bytesByte(1), bytesByte(3)))
                End If
                anzahl = 0
                ' The first byte of each packet is its total size, so size minus 1 is its last
                ' index; for example, size 8 copies indexes 0 to 7.
                letztebytes = bytes(jj) - 1

                ' Stops when the next packet would extend past the bytes read or its size byte is
                ' 0 or 1.
                Do Until (jj + letztebytes >= bytesi Or letztebytes <= 0)
                    ReDim bytesByte(letztebytes)
                    For ii = 0 To (letztebytes)

                        bytesByte(ii) = bytes(jj)
                        jj += 1


                    Next
                    Console.WriteLine(PACKETTYPES(bytesByte, bytesByte(1), bytesByte(3)))
                    letztebytes = bytes(jj) - 1
                Loop
                ' Keeps the unfinished tail of the buffer in bytesByte and counts it in anzahl for
                ' the next read.
                If jj < bytesi And letztebytes > 0 Then
                    ReDim bytesByte(letztebytes)
                    For ii = 0 To (bytesi - jj - 1)

                        bytesByte(ii) = bytes(jj)
                        jj += 1
                        anzahl += 1
                    Next
                End If

            End If
        Loop Until stream Is Nothing Or bytesi = 0


    End Sub

    Public IP As String
    Public port As Integer

    Sub ListenUDP()
        Static dof As Boolean = False

        ' IP and port must be set before this runs; Receive overwrites ipe with each sender's
        ' endpoint.
        Dim ipe As New IPEndPoint(IPAddress.Parse(modListen.IP), modListen.port)

        Do Until dof = True

            Dim myByte As Byte() = receivingUdpClient.Receive(ipe)

            If myByte.GetLength(0) = 92 Then
                aOG(myByte)
            Else
                aMCI(myByte)

            End If

        Loop

    End Sub

End Module
