Imports System.Reflection

''' <summary>The start, File > Open, the List view, Export BMP and the animator.</summary>
Public Class JobTests
    <Fact>
    Sub SplashTickOpensMainWindowWithPaletteInRows()
        ' Palette box (x, y) must show entry y * 16 + x; for example, (3,2) shows entry 35.
        Dim form = MainForm()
        Assert.True(form.Visible)
        ' The splash is disposed once its timer has opened Form1.
        Assert.True(Splash.IsDisposed)
        For y = 0 To 15
            For x = 0 To 15
                Assert.Equal(PalColor(y * 16 + x), form.PalBoxes(x, y).BackColor)
            Next
        Next
    End Sub

    ''' <summary>
    ''' A cell where (x + y) Mod 3 = 0 is 0 and the rest are 10 + x + 9 * y. Row 0 therefore reads
    ''' 0, 11, 12, 0, …, so each row mixes skip runs with literal runs, and decoding must turn the
    ''' skips back into 0.
    ''' </summary>
    Private ReadOnly Pattern As Byte(,) = MakeSprite(9, 4, Function(x, y) If((x + y) Mod 3 = 0, 0, 10 + x + 9 * y))

    <Fact>
    Sub OpenListsSpritesAndDecodesRuns()
        Dim form = MainForm()
        form.SprMgr.LoadSprSht(WriteSheet(MakeSprite(2, 3, Function(x, y) 77), Pattern))
        Assert.Equal(2, form.LB_Sprites.Items.Count)
        ' Each sprite also gets one entry in the animator's start and stop combos.
        Assert.Equal(2, form.CB_Start.Items.Count)
        Assert.Equal(2, form.CB_Stop.Items.Count)
        Assert.Equal(CByte(77), form.SprMgr.Sprite(0).PixelInf(1, 2))
        For x = 0 To 8
            For y = 0 To 3
                Assert.Equal(Pattern(x, y), form.SprMgr.Sprite(1).PixelInf(x, y))
            Next
        Next
        Assert.False(form.GB_Working.Visible)
        ' A sheet of no sprites opens empty.
        Dim empty = WriteSheet()
        form.SprMgr.LoadSprSht(empty)
        Assert.Equal(0, form.LB_Sprites.Items.Count)
        Assert.False(form.GB_Working.Visible)
        ' Opening with FileShare.None throws if the file is still open, so this proves the loader
        ' released the empty sheet.
        File.Open(empty, FileMode.Open, FileAccess.ReadWrite, FileShare.None).Close()
    End Sub

    <Fact>
    Sub OpenCancelledKeepsTheOpenSheet()
        Dim form = MainForm()
        form.SprMgr.LoadSprSht(WriteSheet(Pattern))
        ' The dialog still holds the name chosen at an earlier open.
        form.OFD.FileName = WriteSheet(Pattern, Pattern)
        Assert.Equal(1, CloseDialogs(Sub() form.OpenToolStripMenuItem.PerformClick()))
        Assert.Equal(1, form.LB_Sprites.Items.Count)
    End Sub

    <Fact>
    Sub OpenRefusesNonSheetsAndShortHeaders()
        Dim form = MainForm()
        form.SprMgr.LoadSprSht(WriteSheet(Pattern))
        Dim noMagic = Path.GetTempFileName()
        ' The first four bytes differ from the magic number WriteSheet writes.
        File.WriteAllBytes(noMagic, {1, 2, 3, 4, 1, 0, 0, 0, 1, 0, 1, 0, 16, 0, 0, 0})
        Dim shortHeader = Path.GetTempFileName()
        ' The 16 bytes hold the 8-byte header and the first 8-byte entry only, so the second
        ' sprite's entry is cut off.
        File.WriteAllBytes(shortHeader, File.ReadAllBytes(WriteSheet(Pattern, Pattern)).Take(16).ToArray())
        For Each bad In {noMagic, shortHeader}
            ' Each bad file raises exactly one message box and leaves the one-sprite sheet in
            ' place.
            Assert.Equal(1, CloseDialogs(Sub() form.SprMgr.LoadSprSht(bad)))
            Assert.Equal(1, form.LB_Sprites.Items.Count)
            Assert.False(form.GB_Working.Visible)
            File.Open(bad, FileMode.Open, FileAccess.ReadWrite, FileShare.None).Close()
        Next
    End Sub

    <Fact>
    Sub ListChoiceShowsPreviewAndDetails()
        Dim form = MainForm()
        form.SprMgr.LoadSprSht(WriteSheet(MakeSprite(2, 2, Function(x, y) 5), Pattern))
        form.LB_Sprites.SelectedIndex = 1
        Dim preview = CType(form.spr_prev.BackgroundImage, Bitmap)
        Assert.Equal(New Size(9, 4), preview.Size)
        For x = 0 To 8
            For y = 0 To 3
                ' The 0 cells (skips) show palette entry 0 like any other index.
                Assert.Equal(PalColor(Pattern(x, y)).ToArgb(), preview.GetPixel(x, y).ToArgb())
            Next
        Next
        Assert.StartsWith("Width: 9" & vbNewLine & "Height: 4" & vbNewLine & "Offset: ", form.t_spriteInf.Text)
        ' A sprite of no width shows as an empty 1 by 1 image.
        form.SprMgr.LoadSprSht(WriteSheet(MakeSprite(0, 3, Function(x, y) 0)))
        form.LB_Sprites.SelectedIndex = 0
        Assert.Equal(New Size(1, 1), form.spr_prev.BackgroundImage.Size)
        Assert.StartsWith("Width: 0" & vbNewLine & "Height: 3", form.t_spriteInf.Text)
    End Sub

    <Fact>
    Sub ExportWritesPreviewToSaves()
        Dim form = MainForm()
        form.SprMgr.LoadSprSht(WriteSheet(MakeSprite(2, 2, Function(x, y) 5), Pattern))
        form.LB_Sprites.SelectedIndex = -1
        ' Exporting with no selection raises one message box instead of writing a file.
        Assert.Equal(1, CloseDialogs(Sub() form.c_ExportSp.PerformClick()))
        form.LB_Sprites.SelectedIndex = 1
        form.c_ExportSp.PerformClick()
        ' The export is named after the selected index, here Spr1.bmp, in saves under the startup
        ' folder.
        Dim fn = Path.Combine(Application.StartupPath, "saves", "Spr1.bmp")
        Assert.Equal("BM", Text.Encoding.ASCII.GetString(File.ReadAllBytes(fn), 0, 2))
        ' Reading through a MemoryStream keeps the file unlocked, so File.Delete below succeeds.
        Using saved As New Bitmap(New MemoryStream(File.ReadAllBytes(fn)))
            Dim preview = CType(form.spr_prev.BackgroundImage, Bitmap)
            Assert.Equal(preview.Size, saved.Size)
            For x = 0 To 8
                For y = 0 To 3
                    Assert.Equal(preview.GetPixel(x, y).ToArgb(), saved.GetPixel(x, y).ToArgb())
                Next
            Next
        End Using
        File.Delete(fn)
    End Sub

    ''' <summary>
    ''' PalColor(i) has red i, so the red of pixel (0,0) is the palette index of the frame shown, or
    ''' -1 with no image.
    ''' </summary>
    Private Function Shown(ByVal form As Form1) As Integer
        If form.PB_AnimPreview.BackgroundImage Is Nothing Then Return -1
        Return CType(form.PB_AnimPreview.BackgroundImage, Bitmap).GetPixel(0, 0).R
    End Function

    <Fact>
    Sub AnimatorPlaysStartToEndAndStopHolds()
        Dim form = MainForm()
        ' Before any frame is chosen, Play has nothing to show and must not throw.
        Dim idle As New cAnimator
        idle.AnimPlay()
        ' The condition never holds, so this just pumps ticks for 0.3 s to prove an idle Tick
        ' returns early.
        WaitFor(Function() False, 0.3)
        idle.AnimStop()

        ' Palette entry i has red i, so the red of the shown frame tells which sprite it is.
        form.SprMgr.LoadSprSht(WriteSheet((From c In {50, 100, 150, 200} Select MakeSprite(3, 3, Function(x, y) c)).ToArray()))
        form.TC1.SelectedIndex = 1
        ' Frames 1 to 3 at speed 10 give 100 - 10 * 9 = 10 ms a frame.
        form.CB_Start.SelectedIndex = 1
        form.CB_Stop.SelectedIndex = 3
        form.TB_AnimSpeed.Value = 10
        ' The image is cleared so the first frame counts as a change from -1.
        form.PB_AnimPreview.BackgroundImage = Nothing
        Dim seen As New List(Of Integer) From {-1}
        form.C_AnimStart.PerformClick()
        WaitFor(Function()
                    If Shown(form) <> seen.Last() Then seen.Add(Shown(form))
                    ' Frame starts at -1, below StartFrame, so the first tick shows 1 (100). Then
                    ' 150 and 200 follow, and Frame >= EndFrame resets it to 1, giving 100 and 150
                    ' again.
                    Return seen.Count = 6
                End Function, 10)
        form.C_AnimStop.PerformClick()
        Assert.Equal({-1, 100, 150, 200, 100, 150}, seen)
        WaitFor(Function() False, 0.3)
        ' After Stop, 0.3 s of pumping shows no further frame.
        Assert.Equal(150, Shown(form))
        form.C_AnimStart.PerformClick()
        WaitFor(Function() Shown(form) <> 150, 10)
        form.C_AnimStop.PerformClick()
        ' Play resumes from the held frame 2, so the next frame is 3 (200), not a restart at 100.
        Assert.Equal(200, Shown(form))
    End Sub

    <Fact>
    Sub FrameSpeedGivesValidIntervalsShorterAsItRises()
        Dim form = MainForm()
        ' The WithEvents member AnimTimer is reached as a non-public instance property.
        Dim timer = GetType(cAnimator).GetProperty("AnimTimer", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim interval = Function(a As cAnimator) CType(timer.GetValue(a), Timer).Interval
        Dim previous = Integer.MaxValue
        For v = -10 To 10
            form.TB_AnimSpeed.Value = v
            ' Each trackbar step must keep the interval at 1 or more and strictly below the last
            ' one; 100 - speed * 9 runs from 190 at -10 to 10 at 10.
            Assert.InRange(interval(form.Animator), 1, previous - 1)
            previous = interval(form.Animator)
        Next
        form.TB_AnimSpeed.Value = 0
        ' Speed 0 must match a fresh cAnimator, whose constructor calls UpdateInterval(0).
        Assert.Equal(interval(New cAnimator), interval(form.Animator))
    End Sub
End Class
