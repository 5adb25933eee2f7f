Namespace My

    ' The VB application framework starts the program and opens Form1 as its main form.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.PlaneFigure5.Form1
        End Sub
    End Class
End Namespace
