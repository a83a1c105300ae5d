''' <summary>
''' Asks for the host's address, its InSim TCP port and the admin password, then hands them to
''' frmTool.Connect, which reports the result in the status bar.
''' </summary>
Public Class frmConnect

    Private Sub cmdConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConnect.Click
        ' ListenUDP builds its end point from these two.
        modListen.IP = txtIP.Text
        modListen.port = CInt(txtPort.Text)
        frmTool.Connect(modListen.IP, modListen.port, txtPass.Text)
        Me.Close()
    End Sub
End Class
