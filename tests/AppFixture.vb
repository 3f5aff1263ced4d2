Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once, as Module1.Main does it, on its own STA thread, and waits until
''' _ReadIni has set _IniDone. Every test talks to that one running form.
''' </summary>
Public Module AppFixture
    Public ReadOnly _Dir As String = AppDomain.CurrentDomain.BaseDirectory
    Private ReadOnly _Started As Boolean = _Start()
    ''' <summary>The status bar's text as start-up left it.</summary>
    Public _StartMsg As String

    Private Function _Start() As Boolean
        For Each _Sub As String In {"Temp", "Work", "SPI"}
            If Directory.Exists(Path.Combine(_Dir, _Sub)) Then Directory.Delete(Path.Combine(_Dir, _Sub), True)
        Next
        File.Delete(Path.Combine(_Dir, "WelmeLio.txt"))
        Directory.CreateDirectory(Path.Combine(_Dir, "Mask"))
        ' ImageTests' pictures folder, made before the folder tree first lists this folder's sub-folders.
        Directory.CreateDirectory(Path.Combine(_Dir, "ImgTest"))
        ' A 20x20 mask: black top-left and bottom-right, white bottom-left, transparent black top-right.
        Using _Mask As New Bitmap(20, 20), _g As Graphics = Graphics.FromImage(_Mask)
            _g.CompositingMode = Drawing2D.CompositingMode.SourceCopy
            _g.Clear(Color.FromArgb(0, 0, 0, 0))
            _g.FillRectangle(Brushes.Black, 0, 0, 10, 10)
            _g.FillRectangle(Brushes.Black, 10, 10, 10, 10)
            _g.FillRectangle(Brushes.White, 0, 10, 10, 10)
            _Mask.Save(Path.Combine(_Dir, "Mask", "TestMask.png"), Imaging.ImageFormat.Png)
        End Using
        Dim _Th As New Thread(AddressOf Module1.Main)
        _Th.SetApartmentState(ApartmentState.STA)
        _Th.IsBackground = True
        _Th.Start()
        ' Closes the window as 終了 does before the runner ends, so the program's thread ends cleanly.
        AddHandler AppDomain.CurrentDomain.ProcessExit,
            Sub()
                If _FormMain.IsHandleCreated Then _FormMain.Invoke(New Action(AddressOf _FormMain.Close))
                _Th.Join(10000)
            End Sub
        Dim _Sw As Stopwatch = Stopwatch.StartNew()
        Do Until Module1._IniDone OrElse _Sw.Elapsed.TotalSeconds > 60
            Thread.Sleep(100)
        Loop
        If Module1._IniDone Then _StartMsg = CStr(_FormMain.Invoke(Function() _FormMain._StsMsg.Text))
        Return Module1._IniDone
    End Function

    ''' <summary>
    ''' The first tab, and both images' sources back to ファイル, as a user sets them: what a test
    ''' of the images takes for granted, whatever the test before it left.
    ''' </summary>
    Public Sub _Reset()
        _UI(Sub()
                _FormMain._TC.SelectedIndex = 0
                _FormMain._CbBx_Src1.SelectedIndex = 0
                _FormMain._CbBx_Src2.SelectedIndex = 0
            End Sub)
    End Sub

    ''' <summary>Runs _Act on the form's thread once the program is up.</summary>
    Public Sub _UI(ByVal _Act As Action)
        Assert.True(_Started, "the program did not finish its start-up")
        _FormMain.Invoke(_Act)
    End Sub

    ''' <summary>Reads a value on the form's thread.</summary>
    Public Function _UI(Of T)(ByVal _Fn As Func(Of T)) As T
        Assert.True(_Started, "the program did not finish its start-up")
        Return DirectCast(_FormMain.Invoke(_Fn), T)
    End Function
End Module
