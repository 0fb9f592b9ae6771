Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.VB_USBIICMS.fmMain
        End Sub
    End Class
End Namespace
