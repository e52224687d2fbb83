''' <summary>The Icons view and the File menu's Save, Save As and Exit.</summary>
Public Class NavigationTests
    ''' <summary>
    ''' Checks one icon per colour in order, with image index i and pixel (8,8) of image i in
    ''' palette colour colours(i).
    ''' </summary>
    Private Sub AssertIcons(ByVal form As Form1, ByVal ParamArray colours As Integer())
        Assert.Equal(colours.Length, form.LV_Sprites.Items.Count)
        For i = 0 To colours.Length - 1
            Assert.Equal(i, form.LV_Sprites.Items(i).ImageIndex)
            Assert.Equal(PalColor(colours(i)).ToArgb(), CType(form.sprite_preview.Images(i), Bitmap).GetPixel(8, 8).ToArgb())
        Next
    End Sub

    <Fact>
    Sub IconsShowEachOpenedSheet()
        Dim form = MainForm()
        form.RB_Icons.PerformClick()
        form.SprMgr.LoadSprSht(WriteSheet(MakeSprite(4, 4, Function(x, y) 30), MakeSprite(4, 4, Function(x, y) 60), MakeSprite(4, 4, Function(x, y) 90)))
        AssertIcons(form, 30, 60, 90)
        form.SprMgr.LoadSprSht(WriteSheet(MakeSprite(4, 4, Function(x, y) 120), MakeSprite(4, 4, Function(x, y) 180)))
        ' The second sheet replaces the icons instead of adding to them, so only two remain.
        AssertIcons(form, 120, 180)
        form.RB_List.PerformClick()
    End Sub

    <Fact>
    Sub SaveAndSaveAsWriteTheSheetHeader()
        Dim form = MainForm()
        Dim sheet = WriteSheet(MakeSprite(3, 2, Function(x, y) 4), MakeSprite(5, 6, Function(x, y) 8))
        form.SprMgr.LoadSprSht(sheet)
        ' The header is 8 bytes plus 8 bytes of entry per sprite, 24 bytes for two sprites. Both
        ' saves below must produce exactly these bytes and nothing after them.
        Dim header = File.ReadAllBytes(sheet).Take(8 + 2 * 8).ToArray()
        ' Save As hands the chosen name to SaveSpriteSheet.
        Dim chosen = Path.GetTempFileName()
        form.SprMgr.SaveSpriteSheet(chosen)
        Assert.Equal(header, File.ReadAllBytes(chosen))
        form.SaveToolStripMenuItem.PerformClick()
        ' Save writes sprtmp.dat in the startup folder.
        Assert.Equal(header, File.ReadAllBytes(Path.Combine(Application.StartupPath, "sprtmp.dat")))
    End Sub

    <Fact>
    Sub ExitClosesMainWindow()
        Dim form = MainForm()
        form.ExitToolStripMenuItem.PerformClick()
        ' Exit leaves the main form disposed, not just hidden.
        Assert.True(form.IsDisposed)
    End Sub
End Class
