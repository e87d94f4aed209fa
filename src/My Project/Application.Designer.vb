Namespace My

    'Startet das Programm mit dem Hauptfenster DFComDLLSample.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.DFComDll_VB_Sample.DFComDLLSample
        End Sub
    End Class
End Namespace
