Imports System.Reflection

''' <summary>Builds the palette and sprite sheets that the tests open, and drives the program's forms.</summary>
Module Sheets
    ''' <summary>Palette entry i: every entry a different colour, none white.</summary>
    Function PalColor(ByVal i As Integer) As Color
        Return Color.FromArgb(255, i, 255 - i, (i * 7) Mod 256)
    End Function

    Sub WritePal()
        Dim pal(1023) As Byte
        For i = 0 To 255
            Dim c = PalColor(i)
            pal(i * 4) = c.R : pal(i * 4 + 1) = c.G : pal(i * 4 + 2) = c.B
        Next
        File.WriteAllBytes(Path.Combine(Application.StartupPath, "pal.dat"), pal)
    End Sub

    ''' <summary>Writes a sheet of the given sprites (palette indices by x, y), runs of 0 as skips.</summary>
    Function WriteSheet(ByVal ParamArray sprites As Byte()(,)) As String
        Dim fn = Path.GetTempFileName()
        Using bw As New BinaryWriter(File.Create(fn))
            bw.Write(1111905104) : bw.Write(CShort(sprites.Length)) : bw.Write(CShort(0))
            Dim data As New MemoryStream
            For Each spr In sprites
                bw.Write(CShort(spr.GetLength(0))) : bw.Write(CShort(spr.GetLength(1)))
                bw.Write(CInt(8 + 8 * sprites.Length + data.Length))
                For y = 0 To spr.GetLength(1) - 1
                    Dim x = 0
                    While x < spr.GetLength(0)
                        Dim n = 0
                        Dim zero = spr(x, y) = 0
                        While x + n < spr.GetLength(0) AndAlso (spr(x + n, y) = 0) = zero AndAlso n < 127
                            n += 1
                        End While
                        If zero Then
                            data.WriteByte(CByte(256 - n))
                        Else
                            data.WriteByte(CByte(n))
                            For i = 0 To n - 1 : data.WriteByte(spr(x + i, y)) : Next
                        End If
                        x += n
                    End While
                    data.WriteByte(0)
                Next
            Next
            bw.Write(data.ToArray())
        End Using
        Return fn
    End Function

    ''' <summary>A w by h sprite whose pixel x, y is f(x, y).</summary>
    Function MakeSprite(ByVal w As Integer, ByVal h As Integer, ByVal f As Func(Of Integer, Integer, Integer)) As Byte(,)
        Dim spr(w - 1, h - 1) As Byte
        For x = 0 To w - 1
            For y = 0 To h - 1
                spr(x, y) = CByte(f(x, y))
            Next
        Next
        Return spr
    End Function

    ''' <summary>Runs the action while any message box or dialog it opens is closed; returns how many.</summary>
    Function CloseDialogs(ByVal action As Action) As Integer
        Dim closed = 0
        Dim closer As New Timer With {.Interval = 200}
        AddHandler closer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                        If f.Modal Then closed += 1 : f.Close()
                                    Next
                                End Sub
        closer.Start()
        Try
            action()
        Finally
            closer.Stop()
        End Try
        Return closed
    End Function

    ''' <summary>Pumps messages until the condition holds or the seconds run out.</summary>
    Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Double = 60) As Boolean
        Dim until = DateTime.Now.AddSeconds(seconds)
        While Not condition() AndAlso DateTime.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        End While
        Return condition()
    End Function

    Public Splash As F_Startup

    ''' <summary>Starts the program as its start does, once: the splash shows and its timer opens Form1.</summary>
    Function MainForm() As Form1
        Dim forms = WSpriteWorkshop.My.MyProject.Forms
        If forms.Form1 Is Nothing OrElse Not forms.Form1.Visible Then
            WritePal()
            Splash = forms.F_Startup
            CloseDialogs(Sub()
                             Splash.Show()
                             WaitFor(Function() Splash.IsDisposed)
                         End Sub)
        End If
        Return forms.Form1
    End Function

    ''' <summary>Clicks a control with the given mouse button, as the program's click handlers expect.</summary>
    Sub ClickWith(ByVal c As Control, ByVal button As MouseButtons)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New MouseEventArgs(button, 1, 1, 1, 0)})
    End Sub
End Module
