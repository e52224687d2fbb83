Public Class Form1
    Public SprMgr As cSpriteShtMgr
    Public Animator As cAnimator

    'Editor variables
    Structure S_Animbox
        Dim Pic As PictureBox
        Dim Enabled As Boolean
        Dim P3Color As Integer
    End Structure
    ''' <summary>
    ''' Structure elements in an array are edited in place. Copying a cell into a local and changing
    ''' that copy would leave the grid untouched.
    ''' </summary>
    Public AnimEdtor(63, 63) As S_Animbox
    Public PalBoxes(15, 15) As PictureBox
    Dim WorkingColorFG As Color
    Dim WorkingColorBG As Color
    'End of Editor

    'Form Subs and functions
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SprMgr = New cSpriteShtMgr
        Animator = New cAnimator

        Build_Pallete()
        SprMgr.LoadPal()

        ' Build_Animator has to run before any sprite is selected, because ClearAnimEdtor reads
        ' every Pic.
        Build_Animator()
        F_Startup.Close()
        MsgBox("NOTICE: This is a BETA version of this program, it is a good idea to back up your sprite files before messing around with them!")

    End Sub
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        If OFD.ShowDialog() <> DialogResult.OK Then Exit Sub
        If OFD.FileName <> "" Then SprMgr.LoadSprSht(OFD.FileName)
    End Sub
    Private Sub LB_Sprites_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LB_Sprites.SelectedIndexChanged
        ' SelectedIndex is -1 when the selection is cleared, and that would index outside Sprite.
        If LB_Sprites.SelectedIndex <> -1 Then
            ClearAnimEdtor()
            SprMgr.Select_Sprite(LB_Sprites.SelectedIndex, spr_prev)
            ' This relies on list positions matching SprMgr.Sprite indices.
            SprMgr.CurrentSprite = SprMgr.Sprite(LB_Sprites.SelectedIndex)
        End If
    End Sub
    Private Sub c_ExportSp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ExportSp.Click
        If LB_Sprites.SelectedIndex <> -1 Then
            ' The saves folder under the startup path must already exist. The file is named by
            ' list index, so index 5 writes Spr5.bmp over any earlier export.
            ' Saved through a FileStream as BMP: Image.Save with only a file name writes the
            ' bitmap's PNG format.
            Using bmpFile As New IO.FileStream(Application.StartupPath & "\saves\Spr" & LB_Sprites.SelectedIndex & ".bmp", IO.FileMode.Create)
                spr_prev.BackgroundImage.Save(bmpFile, Imaging.ImageFormat.Bmp)
            End Using
        Else
            MsgBox("Nothing to export!")
        End If
    End Sub
    'End of Form Subs and Functions

    'Editor Subs
    Private Sub Build_Animator()
        For x = 0 To 63
            For y = 0 To 63
                ' Cells are 3 pixels wide on a 4 pixel pitch, so the one pixel gap shows the dark
                ' MainPanel behind them as grid lines. 64 cells span 255 pixels, inside the 267 by
                ' 278 panel.
                Me.AnimEdtor(x, y).Pic = New PictureBox
                Me.AnimEdtor(x, y).Pic.Parent = MainPanel
                Me.AnimEdtor(x, y).Pic.BringToFront()
                Me.AnimEdtor(x, y).Pic.BorderStyle = BorderStyle.None
                Me.AnimEdtor(x, y).Pic.Width = 3
                Me.AnimEdtor(x, y).Pic.Height = 3
                Me.AnimEdtor(x, y).Pic.Left = x * 4
                Me.AnimEdtor(x, y).Pic.Top = y * 4
                Me.AnimEdtor(x, y).Pic.Visible = True
                Me.AnimEdtor(x, y).Pic.BackColor = Color.White
                Me.AnimEdtor(x, y).Pic.Cursor = Cursors.Cross
                AddHandler Me.AnimEdtor(x, y).Pic.Click, AddressOf Me.AnimEdtor_Click
                AddHandler Me.AnimEdtor(x, y).Pic.MouseMove, AddressOf Me.AnimEdtor_Over
            Next
        Next
    End Sub
    Sub Set_Animator_Size(ByVal w As Integer, ByVal h As Integer)
        For x = 0 To 63
            For y = 0 To 63
                ' Every cell is reset first, so cells blacked out by an earlier, smaller size come
                ' back.
                Me.AnimEdtor(x, y).Pic.BackColor = Color.White
                Me.AnimEdtor(x, y).Enabled = True
                ' Columns 0 through w and rows 0 through h stay enabled, so w = 7 leaves 8 white
                ' columns.
                If x > w Or y > h Then
                    Me.AnimEdtor(x, y).Pic.BackColor = Color.Black
                    Me.AnimEdtor(x, y).Enabled = False
                End If
            Next
        Next
    End Sub
    Private Sub ClearAnimEdtor()

        For x = 0 To 63
            For y = 0 To 63
                Me.AnimEdtor(x, y).Pic.BackColor = Color.White
            Next
        Next
    End Sub
    Private Sub Build_Pallete()
        'Creates the pallete tiles.. Honestly, pictureboxes are a PITA but the only way otherwise.. after a while at least :(
        For x = 0 To 15
            For y = 0 To 15
                PalBoxes(x, y) = New PictureBox
                PalBoxes(x, y).Parent = P_Pallete
                ' Palette tiles touch with no gap. 16 tiles of 5 pixels take 80 of the 92 pixel
                ' panel.
                PalBoxes(x, y).Width = 5
                PalBoxes(x, y).Height = 5
                PalBoxes(x, y).Left = x * 5
                PalBoxes(x, y).Top = y * 5
                PalBoxes(x, y).Cursor = Cursors.Cross
                AddHandler Me.PalBoxes(x, y).Click, AddressOf Me.PalBoxes_Click
            Next
        Next
    End Sub
    Private Sub AnimEdtor_Over(ByVal sender As System.Object, ByVal e As MouseEventArgs)
        Dim obj As PictureBox = CType(sender, PictureBox)
        LRV.Text = "R: " & obj.BackColor.R
        LBV.Text = "B: " & obj.BackColor.B
        LGV.Text = "G: " & obj.BackColor.G
    End Sub
    Private Sub AnimEdtor_Click(ByVal sender As System.Object, ByVal e As MouseEventArgs)
        Dim obj As PictureBox
        obj = CType(sender, PictureBox)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            'Draw FG
            obj.BackColor = WorkingColorFG
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            'Draw BG
            obj.BackColor = WorkingColorBG
        End If
    End Sub
    Private Sub PalBoxes_Click(ByVal sender As System.Object, ByVal e As MouseEventArgs)
        Dim obj As PictureBox = CType(sender, PictureBox)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            WorkingColorFG = obj.BackColor
            Me.PB_CurrentPal.BackColor = obj.BackColor
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            WorkingColorBG = obj.BackColor
            Me.PB_CurrentPal2.BackColor = obj.BackColor
        End If
        SprMgr.CurrentSprite.HasChanged = True
    End Sub

    Private Sub C_AnimStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_AnimStart.Click
        Animator.AnimPlay()
    End Sub

    Private Sub C_AnimStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_AnimStop.Click
        Animator.AnimStop()
    End Sub

    Private Sub CB_Start_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Start.SelectedIndexChanged
        Animator.SetStartFrame(CB_Start.SelectedIndex)
    End Sub

    Private Sub CB_Stop_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Stop.SelectedIndexChanged
        Animator.SetEndFrame(CB_Stop.SelectedIndex)
    End Sub

    Private Sub C_ApplyChanges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_ApplyChanges.Click
        SprMgr.SaveChangesToSprite()
        If LB_Sprites.SelectedIndex <> -1 Then spr_prev.BackgroundImage = SprMgr.LoadSprite2(LB_Sprites.SelectedIndex)
    End Sub

    Private Sub TB_AnimSpeed_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_AnimSpeed.Scroll

    End Sub

    Private Sub TB_AnimSpeed_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_AnimSpeed.ValueChanged
        ' The trackbar runs from -10 to its default maximum of 10, so zero and negative values
        ' reach UpdateInterval. The text box then shows a whole number in place of "1.0".
        Animator.UpdateInterval(TB_AnimSpeed.Value)
        t_animspeed.Text = TB_AnimSpeed.Value
    End Sub

    Private Sub RB_Icons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Icons.Click
        SprMgr.ListMode = cSpriteShtMgr.E_LstModes.Icons
        Me.LB_Sprites.Visible = False
        Me.LV_Sprites.Visible = True
        ' Only the icon view is rebuilt here. The list box keeps its items, so List mode just
        ' swaps visibility.
        SprMgr.ReloadSprShtList()
    End Sub

    Private Sub RB_List_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_List.Click
        SprMgr.ListMode = cSpriteShtMgr.E_LstModes.List
        Me.LV_Sprites.Visible = False
        Me.LB_Sprites.Visible = True
    End Sub

    Private Sub LV_Sprites_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LV_Sprites.SelectedIndexChanged
        If LV_Sprites.SelectedItems.Count > 0 Then
            ' ListView item order is taken to match the sprite order in SprMgr.
            ' The list follows, and its handler shows this sprite and makes it the current one for
            ' Apply and Export BMP.
            LB_Sprites.SelectedIndex = LV_Sprites.SelectedItems(0).Index
        End If
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        SprMgr.SaveSpriteSheet()
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        Dim SFD As New SaveFileDialog
        SFD.Filter = OFD.Filter
        If SFD.ShowDialog() = DialogResult.OK Then SprMgr.SaveSpriteSheet(SFD.FileName)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub
    'End of Editor Subs
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
