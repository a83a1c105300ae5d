' Reads a binary track file named after RaceLocation from the Karten folder. It splits the file
' into a 16-byte header and 40-byte node records, then draws the node centres in Box1 as a closed
' polygon. A timer repeatedly redraws the track and then marks the current driver's position and
' name on top. Scale comes from txtZoom, which the mouse wheel changes. StreckeEinlesen must run
' before any drawing because it sizes myPoints and fills TrackNodes.
Imports System.IO
Imports SmxParser
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Public Class frmTrack


    Private path As String
    Private fs() As Byte
    Private Anzahl As Integer
    Private myPoints() As Point

    Private Sub frmDiagramm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        StreckeEinlesen()
        StreckeZeichnen()
    End Sub
    Private Sub frmDiagramm_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        StreckeEinlesen()
        StreckeZeichnen()
    End Sub
   
    Private Sub frmDiagramm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        StreckeEinlesen()
        Box1.Show()
    End Sub

    Public Sub StreckeEinlesen()
        path = Application.StartupPath & "\Karten\" & RaceLocation & ".pth"
        fs = File.ReadAllBytes(path)
        ' Takes the length after the 16-byte header and divides it by the 40-byte record size. For
        ' example, an 8016-byte file gives 200 nodes.
        Anzahl = (fs.Length - 16) / 40

        ReDim TrackNodes(0 To (Anzahl - 1))
        ReDim myPoints(0 To (Anzahl - 1))

        Dim h(0 To 15) As Byte
        For i As Integer = 0 To 15
            h(i) = fs(i)
        Next i

        aPTH(h)

        For d As Integer = 0 To (Anzahl - 1)

            Dim size As Integer = 40
            Dim ptr As IntPtr = Marshal.AllocHGlobal(size)

            ' Record d starts at byte 16 + d*40, so d = 2 starts at byte 96. It is copied into the
            ' unmanaged buffer so PtrToStructure can read it as a NodeBlock.
            Marshal.Copy(fs, 16 + (d * 40), ptr, size)
            TrackNodes(d) = CType(Marshal.PtrToStructure(ptr, TrackNodes(d).GetType()), NodeBlock)

            Marshal.FreeHGlobal(ptr)
        Next d
    End Sub

    ''' <summary>
    ''' Clears Box1 and draws the nodes that StreckeEinlesen read, on the same scale and origin as
    ''' AutoEinzeichnen, so the car sits on the track.
    ''' </summary>
    Public Sub StreckeZeichnen()
        For i As Integer = 0 To (Anzahl - 1)
            myPoints(i) = New Point(300 + TrackNodes(i).centreX / txtZoom.Text, 300 - TrackNodes(i).centreY / txtZoom.Text)
        Next i

        Dim myGrafic As Graphics
        myGrafic = Graphics.FromHwnd(Box1.Handle)
        myGrafic.Clear(Box1.BackColor)
        myGrafic.DrawPolygon(Pens.Black, myPoints)
        myGrafic.Dispose()
    End Sub

    Public Sub AutoEinzeichnen(ByVal x, ByVal y)


        Dim myGrafic As Graphics
        myGrafic = Graphics.FromHwnd(Box1.Handle)
        myGrafic.TranslateTransform(300, 300)
        myGrafic.RotateTransform(0)

        Dim gX As Single
        ' The timer already negates both coordinates, so x flips back and y stays negated. This
        ' gives 300 + X/zoom and 300 - Y/zoom, the same mapping the track uses. For example,
        ' ActDriverX 6000 with zoom 100 gives gX 60.
        gX = (x / txtZoom.Text) * -1

        Dim gY As Single
        gY = (y / txtZoom.Text)
        myGrafic.DrawPie(Pens.AliceBlue, gX, gY, 10, 10, 0, 360)

        Dim sText As String = DriverName(AktPlayerID)
        Dim f As Font = New Font("Arial", 8)
        Dim s As SolidBrush = New SolidBrush(Color.Black)
        Dim p As PointF = New PointF(gX, gY)
        myGrafic.DrawString(sText, f, s, p)
        f.Dispose() : s.Dispose() : myGrafic.Dispose()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The track must be drawn first because StreckeZeichnen clears Box1. In the reverse order,
        ' the car marker would be wiped.
        StreckeZeichnen()
        AutoEinzeichnen(ActDriverX * -1, ActDriverY * -1)
    End Sub

    Private Sub frmDiagramm_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        ' A larger wheel Delta lowers the zoom divisor, which enlarges the drawing on the next
        ' tick.
        Me.txtZoom.Text = CDbl(Me.txtZoom.Text) - (100 * e.Delta)
    End Sub
End Class
