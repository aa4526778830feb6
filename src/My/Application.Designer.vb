Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.IPS_JSONRPC.Form1
        End Sub
    End Class
End Namespace
