Namespace My
    ' The start: the compiler's My.MyApplication.Main runs the application with Form1 as its main form.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.WindowsApplication1.Form1
        End Sub
    End Class
End Namespace
