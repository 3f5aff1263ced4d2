Imports System.Reflection

''' <summary>
''' The desktop jobs (screen source, colour pick, wallpaper) through the stand-in for
''' user32. What the screen shows is read independently with Graphics.CopyFromScreen.
''' </summary>
Public Class DesktopTests
    Private ReadOnly _Shot As String = Path.Combine(_Dir, "Work", "Screen1.bmp")

    ''' <summary>What the X screen shows now, as Mono itself reads it.</summary>
    Private Shared Function _Screen() As Bitmap
        Dim _Bmp As New Bitmap(Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height)
        Using _g As Graphics = Graphics.FromImage(_Bmp)
            _g.CopyFromScreen(0, 0, 0, 0, _Bmp.Size)
        End Using
        Return _Bmp
    End Function

    ''' <summary>Image 1's source set to スクリーン, as a user does it; returns the screen just before.</summary>
    Private Function _Capture() As Bitmap
        File.Delete(_Shot)
        Return _UI(Function()
                       _FormMain._TC.SelectedIndex = 0
                       Cursor.Position = New Point(0, 0)
                       _FormMain._TB_File1.Text = "*" ' so that "#" is a new name
                       _FormMain.Refresh()
                       Dim _Before As Bitmap = _Screen()
                       If _FormMain._CbBx_Src1.SelectedIndex = 2 Then
                           _FormMain._TB_File1.Text = "#"
                       Else
                           _FormMain._CbBx_Src1.SelectedIndex = 2
                       End If
                       Return _Before
                   End Function)
    End Function

    <Fact>
    Public Sub ScreenSourceCapturesTheScreenTwice()
        ' From ファイル: leaving ブランク would enable the colour and turn boxes between the two shots.
        _Reset()
        For _Round As Integer = 1 To 2
            Using _Before As Bitmap = _Capture()
                Assert.True(File.Exists(_Shot), "capture " & _Round & " wrote no Screen1.bmp")
                Using _Bmp As New Bitmap(_Shot)
                    Assert.Equal(_UI(Function() Screen.GetWorkingArea(_FormMain).Size), _Bmp.Size)
                    ' The pointer picture is drawn at 0,0; everything else is the screen.
                    For _Y As Integer = 64 To _Bmp.Height - 1 Step 16
                        For _X As Integer = 64 To _Bmp.Width - 1 Step 16
                            Assert.Equal(_Before.GetPixel(_X, _Y), _Bmp.GetPixel(_X, _Y))
                        Next
                    Next
                End Using
            End Using
        Next
    End Sub

    <Fact>
    Public Sub PickTakesTheColourUnderThePointer()
        ' From ファイル: with ブランク the button opens the colour dialog instead.
        _Reset()
        ' The picture's first and last pixels lie next to its border: a pixel off gives another colour.
        For Each _Corner As Boolean In {False, True}
            Dim _Pick As Color = _UI(Function()
                                         _FormMain._TC.SelectedIndex = 0
                                         _FormMain._CbBx_ColType1.SelectedIndex = 0
                                         _FormMain._B_ModCol1.PerformClick()
                                         _FormMain.Refresh()
                                         Dim _At As Point = If(_Corner, New Point(_FormMain._PB1.ClientSize) - New Size(1, 1), Point.Empty)
                                         Cursor.Position = _FormMain._PB1.PointToScreen(_At)
                                         Dim _Under As Color
                                         Using _Now As Bitmap = _Screen()
                                             _Under = _Now.GetPixel(Cursor.Position.X, Cursor.Position.Y)
                                         End Using
                                         GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(
                                             _FormMain._PB1, {New MouseEventArgs(MouseButtons.Left, 1, _At.X, _At.Y, 0)})
                                         Return _Under
                                     End Function)
            Assert.Equal(_Pick.ToArgb(), _FileAtr1._TrnsCol.ToArgb())
            Assert.True(_FileAtr1._UseTransCol)
            Assert.Equal(_Pick.ToArgb(), _UI(Function() _FormMain._B_ModCol1.BackColor.ToArgb()))
        Next
    End Sub

    <Fact>
    Public Sub WallpaperAfterACaptureFitsTheScreenAndShowsBehindTheForm()
        _Capture().Dispose()
        Dim _Kabe As String = Path.Combine(_Dir, "Work", "Kabegami.bmp")
        File.Delete(_Kabe)
        ' Red left half, blue right half; 2:1 fits a 1280x1024 screen as 1280x640, centred.
        Dim _Out As New Bitmap(200, 100)
        Using _g As Graphics = Graphics.FromImage(_Out)
            _g.Clear(Color.Red)
            _g.FillRectangle(Brushes.Blue, 100, 0, 100, 100)
        End Using
        _UI(Sub()
                Module1._OutBMP = _Out
                _FormMain._TC.SelectedIndex = 3
                _FormMain._CbBx_OutFmt.SelectedIndex = 5
                _FormMain._B_Wrt.PerformClick()
            End Sub)
        Dim _Area As Size = _UI(Function() Screen.GetWorkingArea(_FormMain).Size)
        Using _Bmp As New Bitmap(_Kabe)
            Assert.Equal(New Size(_Area.Width, _Area.Width \ 2), _Bmp.Size)
        End Using
        Dim _Form As Rectangle = _UI(Function() _FormMain.Bounds)
        Using _Now As Bitmap = _Screen()
            Dim _Mid As Integer = _Now.Height \ 2
            Assert.True(_Form.Left > 10 AndAlso _Form.Right < _Now.Width - 10, "the form covers the sides")
            Assert.Equal(Color.Red.ToArgb(), _Now.GetPixel(5, _Mid).ToArgb())
            Assert.Equal(Color.Blue.ToArgb(), _Now.GetPixel(_Now.Width - 5, _Mid).ToArgb())
        End Using
        _UI(Sub()
                _RemoveWallpaper()
                Module1._OutBMP = Nothing
            End Sub)
    End Sub
End Class
