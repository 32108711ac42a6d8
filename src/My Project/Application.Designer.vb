Namespace My
    ''' <summary>
    ''' Visual Basic's application framework starts the program with Form1, the quote form, as
    ''' its main window.
    ''' </summary>
    Partial Friend Class MyApplication
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.InsuranceQuote.Form1
        End Sub
    End Class
End Namespace
