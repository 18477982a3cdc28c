Namespace My

    'The compiler's My template holds Sub Main for MyType WindowsForms; it starts Form1.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.SaveGame_Backup_Manager.Form1
        End Sub
    End Class
End Namespace
