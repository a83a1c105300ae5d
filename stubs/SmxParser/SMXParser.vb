''' <summary>
''' Stand-in for the outside SMX parser library, which no registry serves. The tool calls only
''' Load, so this reads the file and rejects one that is not an SMX file; it parses nothing more.
''' </summary>
Public Class SMXParser

    Public Sub Load(ByVal path As String)
        Dim data As Byte() = File.ReadAllBytes(path)
        If data.Length < 6 OrElse Encoding.ASCII.GetString(data, 0, 6) <> "LFSSMX" Then
            Throw New InvalidDataException("Not an SMX file: " & path)
        End If
    End Sub
End Class
