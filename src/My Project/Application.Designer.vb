Namespace My
    ' The splash F_Startup is the first form; its timer opens Form1, which closes the splash.
    ' The program ends when the last form, Form1, is closed.
    Partial Friend Class MyApplication
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterAllFormsClose
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.WSpriteWorkshop.F_Startup
        End Sub
    End Class
End Namespace
