''' <summary>
''' Startup form: the first tick of its STT timer disables the timer and makes Form1 visible.
''' </summary>
Public Class F_Startup

    Private Sub F_Startup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub STT_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles STT.Tick
        STT.Enabled = False
        Form1.Visible = True
    End Sub
End Class
