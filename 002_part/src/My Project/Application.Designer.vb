Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.图形的管理.Form1
        End Sub
    End Class
End Namespace
