Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.PROCESA_LLUVIA___AME.frmPpal
        End Sub

        Protected Overrides Sub OnCreateSplashScreen()
            Me.SplashScreen = Global.PROCESA_LLUVIA___AME.SplashScreen1
        End Sub
    End Class
End Namespace
