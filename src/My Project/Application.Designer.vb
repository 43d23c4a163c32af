Namespace My

    ' Start of the program: with MyType WindowsForms the compiler supplies Sub Main, which runs
    ' this application class; its main form is the default instance of frmTransIn.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.TIApp.frmTransIn
        End Sub
    End Class

End Namespace
