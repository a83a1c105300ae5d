''' <summary>
''' lstRanking sorts rows by Pos text; aMCI pads it to two digits, so "02" lists before "10".
''' </summary>
Class frmRangliste

End Class
