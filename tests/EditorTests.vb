''' <summary>The editor: palette picks, painting cells, Apply, and the grid's size.</summary>
Public Class EditorTests
    ''' <summary>
    ''' Each of the 16 cells gets its own value, from 20 at (0,0) to 35 at (3,3); for example, (1,2)
    ''' is 29. No cell is 0, so every row is written as one literal run.
    ''' </summary>
    Private ReadOnly Steps As Byte(,) = MakeSprite(4, 4, Function(x, y) 20 + x + 4 * y)

    ''' <summary>
    ''' Walks every cell of a 4 by 4 sprite. A cell listed in changed must hold the given value, and
    ''' every other cell must still hold its Steps value, so a paint that spills onto other cells
    ''' fails.
    ''' </summary>
    Private Sub AssertOnly(ByVal form As Form1, ByVal index As Integer, ByVal changed As Dictionary(Of Point, Integer))
        For x = 0 To 3
            For y = 0 To 3
                Dim expected = If(changed.ContainsKey(New Point(x, y)), changed(New Point(x, y)), Steps(x, y))
                Assert.Equal(CByte(expected), form.SprMgr.Sprite(index).PixelInf(x, y))
            Next
        Next
    End Sub

    <Fact>
    Sub ApplyWritesPaintedCellsIntoSpriteAndPreview()
        Dim form = MainForm()
        form.TC1.SelectedIndex = 0
        ' Apply with nothing selected does nothing.
        form.SprMgr.CurrentSprite = Nothing
        form.LB_Sprites.SelectedIndex = -1
        ' Assert.Same below needs the very same image object, not just an equal picture.
        Dim before = form.spr_prev.BackgroundImage
        form.C_ApplyChanges.PerformClick()
        Assert.Same(before, form.spr_prev.BackgroundImage)

        form.SprMgr.LoadSprSht(WriteSheet(Steps, Steps))
        form.LB_Sprites.SelectedIndex = 1
        ' Palette boxes are indexed by column and row with 16 per row, so (3,2) is entry 35 for
        ' the left button and (5,0) is entry 5 for the right.
        ClickWith(form.PalBoxes(3, 2), MouseButtons.Left)
        ClickWith(form.PalBoxes(5, 0), MouseButtons.Right)
        ' A left click paints the left pick (35) and a right click paints the right pick (5).
        ClickWith(form.AnimEdtor(1, 2).Pic, MouseButtons.Left)
        ClickWith(form.AnimEdtor(0, 0).Pic, MouseButtons.Right)
        form.C_ApplyChanges.PerformClick()
        AssertOnly(form, 1, New Dictionary(Of Point, Integer) From {{New Point(1, 2), 35}, {New Point(0, 0), 5}})
        ' Sprite 0 must be untouched, so Apply writes only the selected sprite.
        AssertOnly(form, 0, New Dictionary(Of Point, Integer))
        ' The preview is rebuilt from the new pixels, so cell (1,2) now shows palette entry 35.
        Assert.Equal(PalColor(35).ToArgb(), CType(form.spr_prev.BackgroundImage, Bitmap).GetPixel(1, 2).ToArgb())
    End Sub

    <Fact>
    Sub ApplyAfterIconsChoiceWritesThatSprite()
        Dim form = MainForm()
        form.SprMgr.LoadSprSht(WriteSheet(Steps, Steps, Steps))
        form.TC1.SelectedIndex = 0
        form.LB_Sprites.SelectedIndex = 0
        ' The list still selects sprite 0, while the Icons view picks sprite 2, so Apply has to
        ' follow the icon choice.
        form.RB_Icons.PerformClick()
        form.LV_Sprites.Items(2).Selected = True
        ClickWith(form.PalBoxes(9, 0), MouseButtons.Left)
        ClickWith(form.AnimEdtor(3, 3).Pic, MouseButtons.Left)
        form.C_ApplyChanges.PerformClick()
        form.RB_List.PerformClick()
        ' The list follows the icons, so Export BMP names the same sprite.
        Assert.Equal(2, form.LB_Sprites.SelectedIndex)
        AssertOnly(form, 2, New Dictionary(Of Point, Integer) From {{New Point(3, 3), 9}})
        AssertOnly(form, 0, New Dictionary(Of Point, Integer))
    End Sub

    <Fact>
    Sub GridLeavesExactlyTheSpritesCellsEnabled()
        Dim form = MainForm()
        ' Sprite 0 is 8 by 5, so the enabled cells are x 0 to 7 and y 0 to 4.
        form.SprMgr.LoadSprSht(WriteSheet(MakeSprite(8, 5, Function(x, y) 1)))
        form.LB_Sprites.SelectedIndex = 0
        Assert.True(form.AnimEdtor(7, 4).Enabled)
        Assert.False(form.AnimEdtor(8, 4).Enabled)
        Assert.False(form.AnimEdtor(7, 5).Enabled)
        ' A cell beyond the sprite's width is painted black as well as disabled.
        Assert.Equal(Color.Black, form.AnimEdtor(8, 0).Pic.BackColor)
    End Sub
End Class
