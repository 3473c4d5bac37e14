Namespace My

    ''' <summary>
    ''' The start of the program: Form_main is the main form, and My.Settings is saved on exit.
    ''' </summary>
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.AutoGraphicsUpdater.Form_main
            ' The window is made before Load, as Windows has it, so that the threads that Load
            ' starts see InvokeRequired and hand their work to this thread. Mono only records the
            ' form's thread once Load is over when Show makes the window.
            Dim window_made As IntPtr = Me.MainForm.Handle
        End Sub
    End Class

End Namespace
