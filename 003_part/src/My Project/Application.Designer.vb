Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.读写图形属性.Form1
        End Sub
    End Class
End Namespace
