Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global._3DMMMIDIConverter.frmMain
        End Sub
    End Class
End Namespace
