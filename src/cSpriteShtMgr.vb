' Reads a sprite sheet whose header is a 4-byte signature, an Int16 sprite count and an Int16 that
' is ignored, followed by one 8-byte entry per sprite (Int16 width, Int16 height, Int32 offset).
' LoadSprSht reads that header and fills Form1's lists. LoadSprites then reopens the same file
' through LoadedFN and decodes each sprite's run-length data into PixelInf palette indices.
' LoadPal fills MyPal from pal.dat; until it runs, every index renders black. Select_Sprite paints
' a sprite onto Form1's editor grid, and SaveChangesToSprite maps the grid colors back to palette
' indices.
Imports System.IO

Public Class cSpriteShtMgr
    Public Enum E_LstModes
        List = 0
        Icons = 1
    End Enum
    ''' <summary>
    ''' Upper bound 256 gives 257 entries; LoadPal fills indices 0 to 255, the range a Byte index
    ''' can reach.
    ''' </summary>
    Private MyPal(256) As RGB
    ''' <summary>
    ''' Number of valid entries in Sprite; LoadSprSht sets it only after the header count passes its
    ''' checks.
    ''' </summary>
    Private ImgCount As Short
    Private LoadedFN As String
    Public CurrentSprite As S_PALIMG
    ''' <summary>
    ''' Upper bound 8000 gives 8001 slots, and that is the limit the count check compares against.
    ''' Slots past ImgCount keep whatever an earlier sheet left in them.
    ''' </summary>
    Public Sprite(8000) As S_PALIMG
    ''' <summary>
    ''' LoadSprite2 and Select_Sprite each replace this with a new bitmap, so it holds only the
    ''' latest image built.
    ''' </summary>
    Public BIP As Bitmap
    Public ListMode As E_LstModes
    ''' <summary>
    ''' Lets ReloadSprShtList build the icon view once per sheet.
    ''' </summary>
    Public GUIListLoaded As Boolean
    Structure RGB
        Dim Red As Byte
        Dim Green As Byte
        Dim Blue As Byte
    End Structure
    Structure S_PALIMG
        Dim Width As Short
        Dim Height As Short
        Dim Offset As Integer
        Dim HasChanged As Boolean
        Dim IsLoaded As Boolean
        ''' <summary>
        ''' Indexed (x, y) and holding palette indices; it is sized by the ReDim in LoadSprites.
        ''' </summary>
        Dim PixelInf(,) As Byte
    End Structure
    Public Sub New()
        If IO.Directory.Exists(Application.StartupPath + "\saves") = False Then
            IO.Directory.CreateDirectory(Application.StartupPath + "\saves")
        End If
    End Sub
    Public Sub LoadSprSht(ByVal fn As String)
        LoadedFN = fn
        Dim mystr As New FileStream(fn, FileMode.Open)
        Dim MyBr As New BinaryReader(mystr)
        ' The first 4 bytes are read as a little-endian Int32 and compared with the signature.
        Dim dat As Integer = MyBr.ReadInt32
        ' The working panel stays visible until LoadSprites hides it when decoding ends, or a
        ' refusal below hides it.
        Form1.GB_Working.Visible = True
        If dat = 1111905104 Then
            Dim count As Short = MyBr.ReadInt16 'How many sprites we got?
            ' Read only to advance the stream; SaveSpriteSheet writes 0 here.
            Dim Unk = MyBr.ReadInt16
            ' Refuses a negative count, a count above the 8001 slots, or one whose 8-byte entries
            ' would overrun the file. For example, 100 bytes left after the header allows at most
            ' 12 entries.
            If count < 0 OrElse count > Sprite.Length OrElse (mystr.Length - mystr.Position) \ 8 < count Then
                MyBr.Close()
                mystr.Close()
                Form1.GB_Working.Visible = False
                MsgBox("I'm sorry, Dave, I'm afraid I can't do that.")
                Exit Sub
            End If
            ImgCount = count
            Form1.LB_Sprites.Items.Clear()
            Form1.CB_Start.Items.Clear()
            Form1.CB_Stop.Items.Clear()
            For i = 0 To ImgCount - 1
                Sprite(i).Width = MyBr.ReadInt16
                Sprite(i).Height = MyBr.ReadInt16
                Sprite(i).Offset = MyBr.ReadInt32
                Form1.LB_Sprites.Items.Add("Sprite #" & i)
                Form1.CB_Start.Items.Add("Sprite #" & i)
                Form1.CB_Stop.Items.Add("Sprite #" & i)
            Next
            ' The header reader is closed before LoadSprites reopens the file, and DoEvents lets
            ' the working panel paint before the long decode.
            MyBr.Close()
            mystr.Close()
            Application.DoEvents()
            LoadSprites()
            ' The icon view is built anew for this sheet, now or when Icons is chosen.
            GUIListLoaded = False
            ReloadSprShtList()
        Else
            MyBr.Close()
            mystr.Close()
            Form1.GB_Working.Visible = False
            MsgBox("I'm sorry, Dave, I'm afraid I can't do that.")
        End If
    End Sub
    Public Sub SaveSpriteSheet(Optional ByVal fn As String = "")
        ' Only the header is written, to fn or else sprtmp.dat, and FileMode.Create overwrites any
        ' earlier copy.
        If fn = "" Then fn = Application.StartupPath + "\sprtmp.dat"
        Dim mystr As New FileStream(fn, FileMode.Create, FileAccess.Write, FileShare.None)
        Dim WBw As New BinaryWriter(mystr)
        WBw.Write(1111905104)
        WBw.Write(ImgCount)
        WBw.Write(0S)
        ' Offsets are written unchanged, but no pixel data is written after them.
        For i = 0 To ImgCount - 1
            WBw.Write(Sprite(i).Width)
            WBw.Write(Sprite(i).Height)
            WBw.Write(Sprite(i).Offset)
        Next
        WBw.Close()
        mystr.Close()
    End Sub
    Public Sub ReloadSprShtList()
        ' Runs only in Icons mode, and only once until LoadSprSht clears GUIListLoaded.
        If Not ListMode = E_LstModes.Icons Then Exit Sub
        If Not GUIListLoaded Then GUIListLoaded = True Else Exit Sub
        Form1.LV_Sprites.Clear()
        Form1.sprite_preview.Images.Clear()
        For i = 0 To ImgCount - 1
            Application.DoEvents()
            ' Images and items are added in the same order, so item i's image index i refers to
            ' the image keyed "S" & i.
            Form1.sprite_preview.Images.Add("S" & i, LoadSprite2(i))
            Dim myitem = New ListViewItem("Sprite " & i, i)
            Form1.LV_Sprites.Items.Add(myitem)
        Next
    End Sub

    Public Sub LoadPal()
        ' If the file is missing, only a warning is shown and MyPal keeps its earlier values.
        If Not IO.File.Exists(Application.StartupPath + "\pal.dat") Then
            MsgBox("WARNING: Default pallete file is missing, please locate a populous pallete file (pal0-?.dat)")
        Else
            Dim p1 As New FileStream(Application.StartupPath + "\pal.dat", FileMode.Open)
            Dim mybr As New BinaryReader(p1)
            Try
                ' Each entry takes 4 bytes (red, green, blue, then a byte that is discarded). A
                ' file shorter than 1024 bytes throws after Finally closes it.
                For i = 0 To 255
                    MyPal(i).Red = mybr.ReadByte
                    MyPal(i).Green = mybr.ReadByte
                    MyPal(i).Blue = mybr.ReadByte
                    Dim inv = mybr.ReadByte
                Next
            Finally
                mybr.Close()
                p1.Close()
            End Try
            ' c walks the palette row by row, so PalBoxes(x, y) shows entry y * 16 + x; for
            ' example, (3, 2) shows entry 35.
            Dim c = 0
            For y = 0 To 15
                For x = 0 To 15
                    Form1.PalBoxes(x, y).BackColor = Color.FromArgb(255, MyPal(c).Red, MyPal(c).Green, MyPal(c).Blue)
                    c += 1
                Next
            Next
        End If
    End Sub
    Public Sub LoadSprites()
        Dim mystr As New FileStream(LoadedFN, FileMode.Open)
        Dim mybr As New BinaryReader(mystr)
        For i = 0 To ImgCount - 1
            ' A negative size, or an offset beyond the file, turns the sprite into 0 by 0, so
            ' nothing is decoded for it.
            If Sprite(i).Width < 0 OrElse Sprite(i).Height < 0 OrElse Sprite(i).Offset < 0 OrElse Sprite(i).Offset > mystr.Length Then
                Sprite(i).Width = 0
                Sprite(i).Height = 0
            End If
            ' Upper bounds Width and Height give a (Width+1) by (Height+1) array; a 0 by 0 sprite
            ' gets a 1 by 1 array.
            ReDim Sprite(i).PixelInf(Sprite(i).Width, Sprite(i).Height)
            Dim curByte As Byte
            Dim posY As Integer = 0
            Dim posX As Integer = 0
            Dim runLeft As Integer = 0
            If Sprite(i).Height > 0 Then mystr.Position = Sprite(i).Offset
            ' Stops after Height row ends or at end of file, so pixels never reached stay 0.
            While posY < Sprite(i).Height AndAlso mystr.Position < mystr.Length
                curByte = mybr.ReadByte
                ' With no run pending, a byte below 128 starts a run of that many literal pixel
                ' bytes, and 0 ends the row. For example, bytes 3, 10, 11, 12, 0 put 10, 11 and 12
                ' at x 0 to 2 and then move to the next row.
                If runLeft = 0 Then
                    If curByte < 128 Then
                        runLeft = curByte
                        If runLeft = 0 Then
                            posX = 0 : posY += 1
                        End If
                    Else
                        ' 128 or more skips 256 - curByte pixels, e.g. 240 skips 16.
                        posX += 256 - curByte
                    End If
                Else
                    runLeft -= 1
                    ' Pixels past the width are still read, which keeps the stream aligned, but
                    ' they are not stored.
                    If posX < Sprite(i).Width And posY < Sprite(i).Height Then
                        Sprite(i).PixelInf(posX, posY) = curByte
                    End If
                    posX += 1
                End If
            End While
        Next
        mybr.Close()
        mystr.Close()
        Form1.GB_Working.Visible = False
    End Sub
    Public Function LoadSprite2(ByVal index As Integer) As Bitmap
        ' An empty sprite gets a 1 by 1 bitmap, so Bitmap is never given a zero size.
        If Sprite(index).Width = 0 Or Sprite(index).Height = 0 Then Return New Bitmap(1, 1)
        BIP = New Bitmap(Sprite(index).Width, Sprite(index).Height)
        For x = 0 To Sprite(index).Width - 1
            For y = 0 To Sprite(index).Height - 1
                Dim palIndex As Byte
                palIndex = Sprite(index).PixelInf(x, y)
                BIP.SetPixel(x, y, Color.FromArgb(255, MyPal(palIndex).Red, MyPal(palIndex).Green, MyPal(palIndex).Blue))
            Next
        Next
        Return BIP
    End Function
    Public Sub Select_Sprite(ByVal index As Integer, ByVal topb As PictureBox)
        ' Passes the largest x and y indices; an empty sprite gives -1, -1.
        Form1.Set_Animator_Size(Sprite(index).Width - 1, Sprite(index).Height - 1)

        ' As in LoadSprite2, an empty sprite gets a 1 by 1 image.
        If Sprite(index).Width = 0 Or Sprite(index).Height = 0 Then BIP = New Bitmap(1, 1) Else BIP = New Bitmap(Sprite(index).Width, Sprite(index).Height)
        For x = 0 To Sprite(index).Width - 1
            For y = 0 To Sprite(index).Height - 1
                Dim palIndex As Byte
                palIndex = Sprite(index).PixelInf(x, y)
                BIP.SetPixel(x, y, Color.FromArgb(255, MyPal(palIndex).Red, MyPal(palIndex).Green, MyPal(palIndex).Blue))
                ' Each editor cell gets the same color as the bitmap pixel at x, y.
                Form1.AnimEdtor(x, y).Pic.BackColor = Color.FromArgb(255, MyPal(palIndex).Red, MyPal(palIndex).Green, MyPal(palIndex).Blue)
                ' A palette color of 13, 15, 6 is shown white in the editor only; BIP keeps the
                ' palette color.
                If MyPal(palIndex).Red = 13 And MyPal(palIndex).Green = 15 And MyPal(palIndex).Blue = 6 Then Form1.AnimEdtor(x, y).Pic.BackColor = Color.White
            Next
        Next
        topb.BackgroundImage = BIP
        Form1.t_spriteInf.Text = "Width: " & Sprite(index).Width & vbNewLine
        Form1.t_spriteInf.AppendText("Height: " & Sprite(index).Height & vbNewLine)
        Form1.t_spriteInf.AppendText("Offset: " & Sprite(index).Offset & vbNewLine)
        Form1.t_spriteInf.AppendText("Loaded from RAM")
    End Sub
    ''' <summary>
    ''' Linear search, so for duplicate palette colors the lowest index wins, and a color with no
    ''' match returns 0.
    ''' </summary>
    Public Function GetPalIndexFromColor(ByVal c As Color) As Integer
        Dim PalReturn As Integer
        Dim this As Color
        For i = 0 To 255
            this = Color.FromArgb(255, MyPal(i).Red, MyPal(i).Green, MyPal(i).Blue)
            If c = this Then PalReturn = i : Exit For
        Next
        Return PalReturn
    End Function
    Public Sub SaveChangesToSprite()
        ' CurrentSprite shares its PixelInf array with the sprite it was copied from; before any
        ' choice it is 0 by 0.
        For x = 0 To CurrentSprite.Width - 1
            For y = 0 To CurrentSprite.Height - 1
                ' Because the array is shared, this also rewrites the sheet's sprite; nothing here
                ' sets HasChanged or writes the file.
                CurrentSprite.PixelInf(x, y) = GetPalIndexFromColor(Form1.AnimEdtor(x, y).Pic.BackColor)
            Next
        Next
    End Sub
End Class
