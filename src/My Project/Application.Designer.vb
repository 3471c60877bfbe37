Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Text_to_Speech_Minimalist.Form1
        End Sub
    End Class
End Namespace
