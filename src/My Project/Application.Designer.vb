Namespace My

    'Starts the program: the compiler's My.MyApplication supplies Sub Main, and this names its main form.
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.WindowsApplication1.MakeStage
        End Sub
    End Class
End Namespace
