' Splash screen form whose Load handler takes no action.
Partial Public Class frmSplashScreen
    Inherits System.Windows.Forms.Form

    Private Sub frmSplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
