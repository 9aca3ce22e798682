Option Strict On
Option Explicit On


Namespace My
    
    'The project's part of My.Application: it names Conversion as the form that starts the program.
    Partial Friend Class MyApplication
        
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.MetricConversion.Conversion
        End Sub
    End Class
End Namespace
