Namespace My
    ' The Visual Basic application framework: Form1 is the main form.
    Partial Friend Class MyApplication
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.footerTest.Form1
        End Sub
    End Class
End Namespace
