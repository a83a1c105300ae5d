''' <summary>
''' Creates an SMX parser and loads one fixed file path.
''' </summary>
Module modSMX

    Public Sub HierGehtEsLos()
        Dim Parser As New SmxParser.SMXParser

        Parser.Load("G:\VB net\SMX und PTH\Blackwood_3DH.smx")

    End Sub
End Module
