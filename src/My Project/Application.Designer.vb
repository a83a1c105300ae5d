Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.test.frmTool
        End Sub
    End Class

End Namespace
