Namespace My
    ' Startup form of the program (what Application.myapp names in a Visual Studio project).
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.CALRALIX.frmMenu
        End Sub
    End Class
End Namespace
