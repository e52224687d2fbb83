''' <summary>
''' Plays the sprites from the start frame to the end frame in Form1's animation preview, over
''' and over, until stopped.
''' </summary>
Public Class cAnimator
    Private WithEvents AnimTimer As New Timer
    Private StartFrame As Integer = -1
    Private EndFrame As Integer = -1
    Private Frame As Integer = -1

    Public Sub New()
        UpdateInterval(0)
    End Sub
    Public Sub AnimPlay()
        AnimTimer.Start()
    End Sub
    Public Sub AnimStop()
        ' Frame keeps the sprite shown, so Play goes on from there.
        AnimTimer.Stop()
    End Sub
    Public Sub SetStartFrame(ByVal index As Integer)
        StartFrame = index
    End Sub
    Public Sub SetEndFrame(ByVal index As Integer)
        EndFrame = index
    End Sub
    Public Sub UpdateInterval(ByVal speed As Integer)
        ' The trackbar's -10 to 10 gives 190 down to 10 ms a frame; 0 is 100 ms.
        AnimTimer.Interval = 100 - speed * 9
    End Sub
    Private Sub AnimTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles AnimTimer.Tick
        ' The combos report -1 until a sheet is open and both frames are chosen.
        If StartFrame < 0 Or EndFrame < 0 Then Exit Sub
        If Frame < StartFrame Or Frame >= EndFrame Then Frame = StartFrame Else Frame += 1
        Form1.PB_AnimPreview.BackgroundImage = Form1.SprMgr.LoadSprite2(Frame)
    End Sub
End Class
