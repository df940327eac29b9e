Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.QVOD地址转Qsed种子.Form1
        End Sub
    End Class
End Namespace
