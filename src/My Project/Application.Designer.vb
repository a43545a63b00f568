Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.MAIN_MENU_EDITOR.Form1
        End Sub
    End Class
End Namespace
