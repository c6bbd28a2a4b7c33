Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.BackupSql.Form1
        End Sub
    End Class
End Namespace
