Namespace My

    Partial Friend Class MyApplication

        'Opens Form1 at start.
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Doom_Wad_Launcher_2.Form1
        End Sub
    End Class

End Namespace
