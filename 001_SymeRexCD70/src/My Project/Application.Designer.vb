Namespace My

    'NOTA: el Diseñador de proyectos mantiene este archivo.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.SymeRex.CD70.FormInterface
        End Sub
    End Class
End Namespace
