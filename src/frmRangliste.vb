''' <summary>
''' lstRanking sorts rows alphabetically by Pos text, so "10" lists before "2".
''' </summary>
Class frmRangliste

End Class
