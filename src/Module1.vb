' Holds the shared state and the image pipeline of a tool that merges two pictures and a text
' layer into one output. Main prepares the folders and starts FormMain. For each image, _SetImg
' runs _GetSrc, _ColChg, _BaseRot and _ClipRot in turn, collects the results in a copy of
' _StrcFileAtr, and writes that copy back to _FileAtr1 or _FileAtr2. _MrgBMP then places both
' clipped images and the text layer from _MakeTxt on _OutBMP; _Wrt sends that to a file, the
' clipboard or the wallpaper, and _Fix saves it as image 1's new source. Clip shapes come from
' _MakePoly and _MakeRgn, settings travel through _WrtIni and _ReadIni, and _InCodeSet and the
' _NoWk flags keep nested control events from starting _SetImg again.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports Microsoft.Win32

Partial Module Module1
    ''' <summary>
    ''' Win32 values for the file, mapping and attribute calls declared below. They are held as
    ''' Integer, so those with the top bit set, such as GENERIC_READ and FILE_FLAG_WRITE_THROUGH,
    ''' are negative numbers with the same bits.
    ''' </summary>
    Public Const INVALID_HANDLE_VALUE As Integer = -1
    Public Const MAX_PATH As Int16 = 256
    Public Const GENERIC_READ As Integer = &H80000000
    Public Const GENERIC_WRITE As Integer = &H40000000
    Public Const FILE_SHARE_READ As Integer = &H1
    Public Const FILE_SHARE_WRITE As Integer = &H2
    Public Const FILE_MAP_COPY As Integer = &H1
    Public Const FILE_MAP_WRITE As Integer = &H2
    Public Const FILE_MAP_READ As Integer = &H4
    Public Const FILE_MAP_ALL_ACCESS As Integer = &HF001F
    Public Const CREATE_NEW As Integer = 1
    Public Const CREATE_ALWAYS As Integer = 2
    Public Const OPEN_EXISTING As Integer = 3
    Public Const OPEN_ALWAYS As Integer = 4
    Public Const TRUNCATE_EXISTING As Integer = 5
    Public Const FILE_ATTRIBUTE_ARCHIVE As Integer = &H20
    Public Const FILE_ATTRIBUTE_HIDDEN As Integer = &H2
    Public Const FILE_ATTRIBUTE_NORMAL As Integer = &H80
    Public Const FILE_ATTRIBUTE_OFFLINE As Integer = &H1000
    Public Const FILE_ATTRIBUTE_READONLY As Integer = &H1
    Public Const FILE_ATTRIBUTE_SYSTEM As Integer = &H4
    Public Const FILE_ATTRIBUTE_TEMPORARY As Integer = &H100
    Public Const FILE_ATTRIBUTE_COMPRESSED As Int16 = &H800
    Public Const FILE_ATTRIBUTE_DIRECTORY As Int16 = &H10
    Public Const FILE_FLAG_WRITE_THROUGH As Integer = &H80000000
    Public Const FILE_FLAG_OVERLAPPED As Integer = &H40000000
    Public Const FILE_FLAG_NO_BUFFERING As Integer = &H20000000
    Public Const FILE_FLAG_RANDOM_ACCESS As Integer = &H10000000
    Public Const FILE_FLAG_SEQUENTIAL_SCAN As Integer = &H8000000
    Public Const FILE_FLAG_DELETE_ON_CLOSE As Integer = &H4000000
    Public Const FILE_FLAG_POSIX_SEMANTICS As Integer = &H1000000
    Public Const FILE_FLAG_OPEN_REPARSE_POINT As Integer = &H200000
    Public Const FILE_FLAG_OPEN_NO_RECALL As Integer = &H100000
    Public Const PAGE_READONLY As Integer = 2
    Public Const PAGE_READWRITE As Integer = 4
    Public Const PAGE_WRITECOPY As Integer = 8
    Public Const SEC_COMMIT As Integer = &H8000000
    Public Const SEC_IMAGE As Integer = &H1000000
    Public Const SEC_NOCACHE As Integer = &H10000000
    Public Const SEC_RESERVE As Integer = &H4000000
    ''' <summary>
    ''' The A entry points marshal the path as an ANSI string. The search handle travels as Integer,
    ''' and FindFirstFile returns INVALID_HANDLE_VALUE (-1) when nothing matches.
    ''' </summary>
    Public Declare Function FindFirstFile Lib "kernel32" Alias "FindFirstFileA" _
     (ByVal FileName As String, ByRef FindFileData As WIN32_FIND_DATA) As Integer
    Public Declare Function FindNextFile Lib "kernel32" Alias "FindNextFileA" _
    (ByVal hFindFile As Integer, ByRef FindFileData As WIN32_FIND_DATA) As Integer
    Public Declare Function FindClose Lib "kernel32" (ByVal hFindFile As Integer) As Integer
    ''' <summary>
    ''' Every handle in these declarations is an Integer, and so is the security attributes
    ''' parameter, so only a pointer value or 0 fits it, not a SECURITY_ATTRIBUTES structure.
    ''' </summary>
    Public Declare Function CreateFile Lib "kernel32" Alias "CreateFileA" (ByVal FileName As String,
      ByVal desiredAccess As Integer,
      ByVal ShareMode As Integer,
      ByVal SecurityAtributes As Integer,
      ByVal CreateDisposition As Integer,
      ByVal FlagsAndAttributes As Integer,
      ByVal TemplateFile As Integer) As Integer
    ''' <summary>
    ''' The mapping size is split into a high and a low 32-bit half, as is the view offset of
    ''' MapViewOfFile below; a size under 4 GB has 0 in its high half.
    ''' </summary>
    Public Declare Function CreateFileMapping Lib "kernel32" Alias "CreateFileMappingA" _
  (ByVal hFile As Integer,
   ByVal FileMapingAttributes As Integer,
   ByVal Protect As Integer,
   ByVal MaximumSizeHight As Integer,
   ByVal MaximumSizeLow As Integer,
   ByVal _Name As String) As Integer
    Public Declare Function MapViewOfFile Lib "kernel32" _
    (ByVal hFileMappingObject As Integer,
     ByVal DesiredAccess As Integer,
     ByVal FileOffsetHigh As Integer,
     ByVal FileOffsetLow As Integer,
     ByVal NumberOfBytesToMap As Integer) As IntPtr
    Public Declare Function UnmapViewOfFile Lib "kernel32" (ByVal BaseAddress As IntPtr) As Integer
    Public Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Integer) As Integer
    ''' <summary>
    ''' Reads the colour under the mouse from the foreground window's own image. The whole window,
    ''' frame included, is copied with BitBlt into a bitmap of the window's size, and the pixel at
    ''' the cursor is then read relative to the window's top-left. Returns Color.Empty when there is
    ''' no foreground window or when any step throws, as GetPixel does for a cursor outside the
    ''' window.
    ''' </summary>
    Public Function _GetColor() As Color

        Dim _Clr As Color = Color.Empty
        Try
            Dim _pos As Point = Cursor.Position
            Dim _hwnd As IntPtr = GetForegroundWindow()
            ' The comparisons run left to right, (_hwnd = IntPtr.Zero) = False, so the block runs
            ' only for a non-zero handle.
            If _hwnd = IntPtr.Zero = False Then
                Dim _hdc As IntPtr = GetWindowDC(_hwnd)
                Dim rc As New RECT
                GetWindowRect(_hwnd, rc)
                ' Example: a window with left 100, top 50, right 900 and bottom 650 gives an
                ' 800x600 bitmap, and a cursor at 300,200 reads its pixel 200,150.
                Dim w As Integer = rc.right - rc.left
                Dim h As Integer = rc.bottom - rc.top
                Dim x As Integer = rc.left
                Dim y As Integer = rc.top
                Using _WinBMP As Bitmap = New Bitmap(w, h), _g As Graphics = Graphics.FromImage(_WinBMP)
                    Dim _dc As IntPtr = _g.GetHdc()
                    ' The source offset is 0,0 because a window DC starts at the window's outer
                    ' top-left, the same point as rc.left, rc.top.
                    BitBlt(_dc, 0, 0, _WinBMP.Width, _WinBMP.Height, _hdc, 0, 0, SRCCOPY)
                    _g.ReleaseHdc(_dc)
                    ' The window's DC is released once copied, before a point outside the window can throw.
                    ReleaseDC(_hwnd, _hdc)
                    _Clr = _WinBMP.GetPixel(_pos.X - x, _pos.Y - y)
                End Using
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try

        Return _Clr

    End Function
    '------------------------------------------------------
    'NativeAPI
    Public Declare Function BitBlt Lib "gdi32" (ByVal hDestDC As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hSrcDC As IntPtr, ByVal xSrc As Integer, ByVal ySrc As Integer, ByVal dwRop As Integer) As Integer
    Public Declare Function FrameRgn Lib "gdi32" (ByVal hDC As IntPtr, ByVal hrgn As IntPtr, ByVal hbr As IntPtr, ByVal nWidth As Integer, ByVal nHeight As Integer) As Integer
    Public Declare Function CreateSolidBrush Lib "gdi32" (ByVal crColor As Integer) As IntPtr
    Public Declare Function CombineRgn Lib "gdi32" (ByVal hrgnDest As IntPtr, ByVal hrgnSrc1 As IntPtr, ByVal hrgnSrc2 As IntPtr, ByVal fnCombineMode As Integer) As Integer
    Public Declare Function CreateRectRgn Lib "gdi32" (ByVal nLeftRect As Integer, ByVal nTopRect As Integer, ByVal nRightRect As Integer, ByVal nBottomRect As Integer) As IntPtr
    Public Declare Function CreateRectRgn Lib "gdi32" (ByVal hDC As IntPtr, ByVal nLeftRect As Integer, ByVal nTopRect As Integer, ByVal nRightRect As Integer, ByVal nBottomRect As Integer) As IntPtr
    Public Declare Function CreateCompatibleDC Lib "gdi32" (ByVal hdc As IntPtr) As IntPtr
    Public Declare Function CreateCompatibleBitmap Lib "gdi32" (ByVal hdc As IntPtr, ByVal nWidth As Integer, ByVal nHeight As Integer) As IntPtr
    Public Declare Function SelectObject Lib "gdi32" (ByVal hdc As IntPtr, ByVal hObject As IntPtr) As IntPtr
    Public Declare Function SetBkColor Lib "gdi32" (ByVal hdc As IntPtr, ByVal crColor As Integer) As UInt32
    Public Declare Function DeleteDC Lib "gdi32" (ByVal hdc As IntPtr) As Boolean
    Public Declare Function DeleteObject Lib "gdi32" (ByVal hObject As IntPtr) As Integer
    Public Declare Function GetDC Lib "user32" (ByVal hwnd As IntPtr) As IntPtr
    Public Declare Function ReleaseDC Lib "user32" (ByVal hwnd As IntPtr, ByVal hdc As IntPtr) As IntPtr
    ''' <summary>
    ''' Raster operation codes for BitBlt. _GetColor and _GetScrn use SRCCOPY, a straight copy of
    ''' the source pixels.
    ''' </summary>
    Public Const SRCCOPY As Integer = &HCC0020
    Public Const SRCAND As Integer = &H8800C6
    Public Const SRCPAINT As Integer = &HEE0086
    Public Const RGN_DIFF As Integer = 4
    Public Enum WallpaperLocation
        Center = 0
        Fill = 1
        Stretch = 2
    End Enum
    ''' <summary>
    ''' The path is marshalled as LPStr, an ANSI string, to match the A entry point.
    ''' </summary>
    Public Declare Function SystemParametersInfo Lib "user32" Alias "SystemParametersInfoA" _
      (ByVal uAction As Integer, ByVal uParam As Integer, _
       <MarshalAs(UnmanagedType.LPStr)> ByVal lpvParam As String, ByVal fuWinIni As Integer) As Integer
    ''' <summary>
    ''' SPI_SETDESKWALLPAPER is the action that _RemoveWallpaper and _Wrt use. The two SPIF flags
    ''' are separate bits, so adding them, as _RemoveWallpaper does, gives the same 3 as Or, which
    ''' _Wrt uses.
    ''' </summary>
    Public Const SPI_SETDESKWALLPAPER As Integer = 20
    Public Const SPIF_UPDATEINIFILE As Integer = 1
    Public Const SPIF_SENDWININICHANGE As Integer = 2
    Public Declare Function GetForegroundWindow Lib "user32.dll" () As IntPtr
    Public Declare Function GetWindowDC Lib "user32.dll" (ByVal hwnd As IntPtr) As IntPtr
    Public Declare Function GetWindowRect Lib "user32.dll" (ByVal hwnd As IntPtr, ByRef lpRect As RECT) As Integer
    ''' <summary>
    ''' The fields keep the Win32 order left, top, right, bottom, which GetWindowRect fills by
    ''' reference. The width and height are right - left and bottom - top.
    ''' </summary>
    Public Structure RECT ' ウィンドウの矩形を受け取る構造体
        Dim left As Integer
        Dim top As Integer
        Dim right As Integer
        Dim bottom As Integer
    End Structure
    Public Structure SECURITY_ATTRIBUTES
        Dim nLength As Integer
        Dim lpSecurityDescriptor As Integer
        Dim bInheritHandle As Integer
    End Structure
    Public Structure FILETIME
        Dim dwLowDateTime As Integer
        Dim dwHighDateTime As Integer
    End Structure
    ''' <summary>
    ''' Laid out like the ANSI find data that FindFirstFileA and FindNextFileA fill. The file size
    ''' is split into a high and a low half, and the two names are fixed-length strings of MAX_PATH
    ''' and 14 characters.
    ''' </summary>
    Public Structure WIN32_FIND_DATA
        Dim dwFileAttributes As Integer
        Dim ftCreationTime As FILETIME
        Dim ftLastAccessTime As FILETIME
        Dim ftLastWriteTime As FILETIME
        Dim nFileSizeHigh As Integer
        Dim nFIleSizeLow As Integer
        Dim dwReserved0 As Integer
        Dim dwReserved1 As Integer
        <VBFixedString(MAX_PATH), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=MAX_PATH)> Public cFileName As String
        <VBFixedString(14), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=14)> Public cAlternate As String
    End Structure

    ''' <summary>
    ''' The 260 and 80 character strings are fixed buffers that the shell fills in place. The SHGFI
    ''' flags below choose which members are filled.
    ''' </summary>
    Public Structure SHFILEINFO
        Dim hIcon As IntPtr ' : the handle to the icon that represents the file
        Dim iIcon As Integer ' : the index of the icon image within the system image list
        Dim dwAttributes As Integer ' : Retrieves the specified value into the SFGAO structure. 
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=260)> Public szDisplayName As String '; // Display name (or path name) of the file
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=80)> Public szTypeName As String ' // Type name of the file
    End Structure

    Public Const SHGFI_SMALLICON As Integer = &H1
    Public Const SHGFI_LARGEICON As Integer = &H0
    Public Const SHGFI_DISPLAYNAME As Integer = &H200
    Public Const SHGFI_ICON As Integer = &H100
    Public Const SHGFI_TYPENAME As Integer = &H400
    Public Const SHGFI_OPENICON As Integer = &H2
    '-----------------------------------------------------------------------------------
    Public Const R As Single = 0.298912F
    Public Const G As Single = 0.586611F
    Public Const B As Single = 0.114478F
    '-----------------------------------------------------------------------------------
    Public _FormMain As New FormMain
    Public _SchPath(0) As String
    Public _SPIExtList(0) As String

    ''' <summary>
    ''' _SPI stays Nothing when its construction in Main throws, and _SPIEnb records which of the
    ''' two happened.
    ''' </summary>
    Public _SPI As OzSPI.OzSpi
    Public _CurDir As String
    Public _Ext As String

    ''' <summary>
    ''' Signatures for calls marshalled onto the form's thread with Invoke. _Dlg carries _SetCtrl
    ''' and _MrgBMP, and _DlgIntStr carries _TB_OrgSizeTxt.
    ''' </summary>
    Public Delegate Sub _Dlg()
    Public Delegate Sub _DlgInt(ByVal _Val As Integer)
    Public Delegate Sub _DlgStr(ByVal _Txt As String)
    Public Delegate Sub _DlgStrStr(ByVal _Txt1 As String, ByVal _Txt2 As String)
    Public Delegate Sub _DlgCtrl(ByVal _Ctrl As Control, ByVal _Value As String)
    Public Delegate Sub _DlgIntStr(ByVal _Tgt As Integer, ByVal _Txt As String)
    Public Delegate Sub _DlgPB(ByVal _PB As OzPB, ByVal _Src As Bitmap)

    ''' <summary>
    ''' _StrUp is the startup folder, set at the start of Main. Every work path (Temp, Work, Mask,
    ''' SPI and the settings file) is built from it.
    ''' </summary>
    Public _StrUp As String
    ''' <summary>
    ''' _RqStr holds the text layer with its lines joined by CrLf. An empty string means there is no
    ''' text layer, both in _MakeTxt and in _MrgBMP.
    ''' </summary>
    Public _RqStr As String
    Public _File1 As String
    Public _File2 As String
    Public _File4 As String
    Public _Tgt As Integer
    ''' <summary>
    ''' _RqCmbiType chooses the placement that _MrgBMP uses, from 0 to 5.
    ''' </summary>
    Public _RqCmbiType As Integer
    Public _RqEdgW As Integer
    Public _RqFntSiz As Integer
    Public _RqDrawType As Integer
    Public _RqFontIdx As Integer
    Public _RqOutW As Integer
    Public _RqOutH As Integer
    Public _RqOutFmt As Integer
    Public _RqGrad As Integer
    Public _RqAli As Integer
    Public _RqWrtQty As Integer
    Public _FileTgt As Integer
    ''' <summary>
    ''' _ReadIni fills _SrcIdx1 to _RotClp2 from the settings file before it invokes _SetCtrl. The
    ''' pipeline itself reads _FileAtr1 and _FileAtr2, not these fields.
    ''' </summary>
    Public _SrcIdx1 As Integer
    Public _ColIdx1 As Integer
    Public _ClpIdx1 As Integer
    Public _Dia1 As Integer
    Public _RotIdx1 As Integer
    Public _RotDeg1 As Integer
    Public _RotClp1 As Integer
    Public _SrcIdx2 As Integer
    Public _ColIdx2 As Integer
    Public _ClpIdx2 As Integer
    Public _Dia2 As Integer
    Public _RotIdx2 As Integer
    Public _RotDeg2 As Integer
    Public _RotClp2 As Integer
    ''' <summary>
    ''' _Opa3 and _Zm3 are the text layer's opacity and zoom in percent, and _RotDegT is its turn in
    ''' degrees. Images 1 and 2 keep theirs in _FileAtr1 and _FileAtr2.
    ''' </summary>
    Public _Opa1 As Integer
    Public _Zm1 As Integer
    Public _Opa2 As Integer
    Public _Zm2 As Integer
    Public _Opa3 As Integer
    Public _Zm3 As Integer
    Public _RotDegT As Integer

    Public _RqAsp1 As Boolean
    Public _RqAsp2 As Boolean
    Public _RqBold As Boolean
    Public _RqShadow As Boolean
    Public _RqVirt As Boolean
    Public _RqIta As Boolean
    Public _RqBox As Boolean
    Public _RqBack As Boolean
    Public _StrDrag As Boolean
    Public _IniDone As Boolean
    ''' <summary>
    ''' _InCodeSet is _SetImg's re-entry guard. It is raised inside its Try and lowered in its
    ''' Finally on every way out.
    ''' </summary>
    Public _InCodeSet As Boolean
    ''' <summary>
    ''' _InCodePB is raised while a drag on a picture box fills the clip boxes. While it is raised,
    ''' _UD_Work leaves the rebuild to the picture box, and _SetImg does not overwrite the box's
    ''' selected rectangle.
    ''' </summary>
    Public _InCodePB As Boolean
    Public _InCodeUD As Boolean
    Public _InCodeTC As Boolean
    Public _InCodeBGW As Boolean
    Public _TextStart As Boolean
    Public _DBG As Boolean
    Public _Dummy As Boolean
    '------------------------------------------
    Public _NoWkSet As Boolean
    Public _NoWkTB As Boolean
    Public _NoWkCB As Boolean
    Public _NoWkLV As Boolean
    Public _NoWkTC As Boolean
    Public _NoWkUD As Boolean
    Public _NoWkFile As Boolean
    '------------------------------------------
    Public _BMP As Bitmap
    Public _OutBMP As Bitmap
    Public _Cur As Bitmap
    Public _ClipBMP As Bitmap
    Public _ScrnBMP As Bitmap
    Public _RotBMP As Bitmap
    Public _TxtBMP As Bitmap
    Public _RotTxtBMP As Bitmap
    Public _MesBMP As Bitmap
    Public _hBMP As IntPtr
    '------------------------------------------
    Public _TrimBnd1 As Rectangle
    Public _TrimBnd2 As Rectangle
    Public _FormBnd As Rectangle
    Public _MrgLoc1 As Point
    Public _MrgLoc2 As Point
    Public _MrgLoc3 As Point
    ''' <summary>
    ''' For each of the three layers, _MrgOrg holds the point of the output where that layer's X, Y
    ''' of 0, 0 falls, as _MrgBMP last computed it.
    ''' </summary>
    Public _MrgOrg(2) As Point
    '------------------------------------------
    Public _RqOutBackCol As Color
    Public _RqBoxCol As Color
    Public _RqFntCol1 As Color
    Public _RqFntCol2 As Color
    Public _RqEdgCol As Color
    Public _RqStrBakCol As Color
    Public _RqFont As Font
    '------------------------------------------
    Public _BMPEx As New BitmapEx
    ''' <summary>
    ''' These lists run in parallel, per image. Entry i of _ListPoly and _ListPolySize is clip type
    ''' 3 + i, and entry i of _ListRgn and _ListRgnSize is clip type 10 + i. Each image has its own
    ''' lists because the stars depend on that image's _InDia.
    ''' </summary>
    Public _ListPoly1 As New List(Of PointF())
    Public _ListPoly2 As New List(Of PointF())
    Public _ListPolySize1 As New List(Of Size)
    Public _ListPolySize2 As New List(Of Size)
    Public _ListRgn1 As New List(Of Region)
    Public _ListRgn2 As New List(Of Region)
    Public _ListRgnSize1 As New List(Of Size)
    Public _ListRgnSize2 As New List(Of Size)
    Public _ListBMP As New List(Of Bitmap)
    Public _ListFont As New List(Of FontFamily)
    ''' <summary>
    ''' The extensions are lower case with the dot, because _MakeRgn compares them with a
    ''' lower-cased Path.GetExtension. Main appends each extension from _SPI that is not yet listed.
    ''' </summary>
    Public _ExtList() As String = {".jpg",
                                   ".jpeg",
                                   ".bmp",
                                   ".png",
                                   ".gif"}
    Public _SPIEnb As Boolean
    ''' <summary>
    ''' Searches the whole control tree of the form, nested containers included, and returns the
    ''' first control with the name, or Nothing when no control has it.
    ''' </summary>
    Public Function _GetCtrl(ByVal _CtrlName As String) As Control

        Dim _Ctrl As Control = Nothing
        Try
            Dim _Ctrls() As Control = _FormMain.Controls.Find(_CtrlName, True)
            If _Ctrls.Length > 0 Then
                _Ctrl = _Ctrls(0)
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return _Ctrl

    End Function
    ''' <summary>
    ''' Clears the desktop wallpaper, writes the change to the user profile and tells running
    ''' programs about it.
    ''' </summary>
    Public Sub _RemoveWallpaper()

        Try
            ' A null-character path clears the wallpaper.
            SystemParametersInfo(SPI_SETDESKWALLPAPER, 0, vbNullChar, SPIF_UPDATEINIFILE + SPIF_SENDWININICHANGE)
        Catch ex As Exception
            _LogOut(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Needs _OutBMP from an earlier _MrgBMP. Without it, Save throws and the exception only
    ''' reaches _LogOut, so the file box is left unchanged.
    ''' </summary>
    Public Sub _Fix()

        Try
            ' The name has one-second resolution, so two fixes within the same second write to the
            ' same file. Putting the path into _TB_File1 makes the merged result the new first
            ' source. The path takes the system's separator, because the image is saved by native
            ' code that maps no "\" (Mono).
            Dim _OutFileFullName As String = Path.Combine(_StrUp, "Temp",
                Now.ToString("yyyyMMddHHmmss") & ".bmp")
            _OutBMP.Save(_OutFileFullName, Imaging.ImageFormat.Bmp)
            _FormMain._TB_File1.Text = _OutFileFullName

            _FormMain._StsMsg.Text = "確定しました"
        Catch ex As Exception
            _LogOut(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Overwrites WelmeLio.txt in the startup folder with key=value lines in code page 932. Blank
    ''' lines only separate the groups, and _ReadIni skips them because they hold no "=". The text
    ''' must come last, after the WriteText= marker, because _ReadIni takes every line after the
    ''' marker as text.
    ''' </summary>
    Public Sub _WrtIni()

        Try
            Using _sw As New StreamWriter(_StrUp & "\WelmeLio.txt", False, System.Text.Encoding.GetEncoding(932))
                _sw.WriteLine("FormBounds=" & _FormBnd.X.ToString & "," & _FormBnd.Y.ToString & "," & _FormBnd.Width.ToString & "," & _FormBnd.Height.ToString)
                _sw.WriteLine("")
                '-----------------------------------------------------------------------------------
                _sw.WriteLine("SourceType1=" & _FileAtr1._SrcType.ToString)
                _sw.WriteLine("SourceFile1=" & _FileAtr1._FileName)
                _sw.WriteLine("ColorType1=" & _FileAtr1._ColType.ToString)
                _sw.WriteLine("UseTransColor1=" & _FileAtr1._UseTransCol.ToString)
                ' Colours are stored as the signed ARGB integer, so opaque white is -1, and
                ' _ReadIni rebuilds them with Color.FromArgb. Booleans are written as True or
                ' False, which CBool reads back.
                _sw.WriteLine("TransColor1=" & _FileAtr1._TrnsCol.ToArgb.ToString)
                _sw.WriteLine("UseGrayScale1=" & _FileAtr1._UseGrySclCol.ToString)
                _sw.WriteLine("GrayScaleColor1=" & _FileAtr1._GrySclCol.ToArgb.ToString)
                _sw.WriteLine("UseMonoColor1=" & _FileAtr1._UseMonoCol.ToString)
                _sw.WriteLine("MonoColor1=" & _FileAtr1._MonoCol.ToArgb.ToString)
                _sw.WriteLine("UseBlankColor1=" & _FileAtr1._UseBlnkCol.ToString)
                _sw.WriteLine("BlankColor1=" & _FileAtr1._BlnkCol.ToArgb.ToString)
                _sw.WriteLine("TrimType1=" & _FileAtr1._TrimType.ToString)
                _sw.WriteLine("TrimBounds1=" & _FileAtr1._ClipRect.X.ToString & "," & _FileAtr1._ClipRect.Y.ToString & "," & _FileAtr1._ClipRect.Width.ToString & "," & _FileAtr1._ClipRect.Height.ToString)
                _sw.WriteLine("InternalDia1=" & _FileAtr1._InDia.ToString)
                _sw.WriteLine("RotationType1=" & _FileAtr1._RotType.ToString)
                _sw.WriteLine("RotationDeg1=" & _FileAtr1._RotDeg.ToString)
                _sw.WriteLine("RotationClipDeg1=" & _FileAtr1._RotClipDeg.ToString)
                _sw.WriteLine("KeepAspect1=" & _FileAtr1._KeepAsp.ToString)
                _sw.WriteLine("Opacity1=" & _FileAtr1._Opa.ToString)
                _sw.WriteLine("Zoom1=" & _FileAtr1._Zoom.ToString)
                _sw.WriteLine("MergeLoc1=" & _FileAtr1._MrgLoc.X.ToString & "," & _FileAtr1._MrgLoc.Y.ToString)
                _sw.WriteLine("")
                '-----------------------------------------------------------------------------------
                _sw.WriteLine("SourceType2=" & _FileAtr2._SrcType.ToString)
                _sw.WriteLine("SourceFile2=" & _FileAtr2._FileName)
                _sw.WriteLine("ColorType2=" & _FileAtr2._ColType.ToString)
                _sw.WriteLine("UseTransColor2=" & _FileAtr2._UseTransCol.ToString)
                _sw.WriteLine("TransColor2=" & _FileAtr2._TrnsCol.ToArgb.ToString)
                _sw.WriteLine("UseGrayScale2=" & _FileAtr2._UseGrySclCol.ToString)
                _sw.WriteLine("GrayScaleColor2=" & _FileAtr2._GrySclCol.ToArgb.ToString)
                _sw.WriteLine("UseMonoColor2=" & _FileAtr2._UseMonoCol.ToString)
                _sw.WriteLine("MonoColor2=" & _FileAtr2._MonoCol.ToArgb.ToString)
                _sw.WriteLine("UseBlankColor2=" & _FileAtr2._UseBlnkCol.ToString)
                _sw.WriteLine("BlankColor2=" & _FileAtr2._BlnkCol.ToArgb.ToString)
                _sw.WriteLine("TrimType2=" & _FileAtr2._TrimType.ToString)
                _sw.WriteLine("TrimBounds2=" & _FileAtr2._ClipRect.X.ToString & "," & _FileAtr2._ClipRect.Y.ToString & "," & _FileAtr2._ClipRect.Width.ToString & "," & _FileAtr2._ClipRect.Height.ToString)
                _sw.WriteLine("InternalDia2=" & _FileAtr2._InDia.ToString)
                _sw.WriteLine("RotationType2=" & _FileAtr2._RotType.ToString)
                _sw.WriteLine("RotationDeg2=" & _FileAtr2._RotDeg.ToString)
                _sw.WriteLine("RotationClipDeg2=" & _FileAtr2._RotClipDeg.ToString)
                _sw.WriteLine("KeepAspect2=" & _FileAtr2._KeepAsp.ToString)
                _sw.WriteLine("Opacity2=" & _FileAtr2._Opa.ToString)
                _sw.WriteLine("Zoom2=" & _FileAtr2._Zoom.ToString)
                _sw.WriteLine("MergeLoc2=" & _FileAtr2._MrgLoc.X.ToString & "," & _FileAtr2._MrgLoc.Y.ToString)
                _sw.WriteLine("")
                '-----------------------------------------------------------------------------------
                _sw.WriteLine("DrawType=" & _RqDrawType.ToString)
                _sw.WriteLine("BoxColor=" & _RqBoxCol.ToArgb.ToString)
                _sw.WriteLine("FontColor1=" & _RqFntCol1.ToArgb.ToString)
                _sw.WriteLine("FontColor2=" & _RqFntCol2.ToArgb.ToString)
                _sw.WriteLine("EdgeColor=" & _RqEdgCol.ToArgb.ToString)
                _sw.WriteLine("TextBackColor=" & _RqStrBakCol.ToArgb.ToString)
                _sw.WriteLine("EdgeWidth=" & _RqEdgW.ToString)
                _sw.WriteLine("FontSize=" & _RqFntSiz.ToString)
                _sw.WriteLine("TextRotationDeg=" & _RotDegT.ToString)
                _sw.WriteLine("Font=" & _RqFontIdx.ToString)
                _sw.WriteLine("Bold=" & _RqBold.ToString)
                _sw.WriteLine("Shadow=" & _RqShadow.ToString)
                _sw.WriteLine("Virtical=" & _RqVirt.ToString)
                _sw.WriteLine("Italic=" & _RqIta.ToString)
                _sw.WriteLine("Box=" & _RqBox.ToString)
                _sw.WriteLine("Back=" & _RqBack.ToString)
                _sw.WriteLine("Gradation=" & _RqGrad.ToString)
                _sw.WriteLine("Align=" & _RqAli.ToString)
                _sw.WriteLine("OpacityText=" & _Opa3.ToString)
                _sw.WriteLine("Zoom3=" & _Zm3.ToString)
                _sw.WriteLine("MergeLoc3=" & _MrgLoc3.X.ToString & "," & _MrgLoc3.Y.ToString)
                _sw.WriteLine("")
                '-----------------------------------------------------------------------------------
                _sw.WriteLine("OutFile=" & _FormMain._TB_File4.Text)
                _sw.WriteLine("OutputType=" & _RqOutFmt.ToString)
                _sw.WriteLine("CombineType=" & _RqCmbiType.ToString)
                _sw.WriteLine("OutWidth=" & _RqOutW.ToString)
                _sw.WriteLine("OutHeight=" & _RqOutH.ToString)
                _sw.WriteLine("Quality=" & _FormMain._UD_WrtQty.Value.ToString)
                _sw.WriteLine("BackColor=" & _RqOutBackCol.ToArgb.ToString)
                _sw.WriteLine("")
                '-----------------------------------------------------------------------------------
                _sw.WriteLine("WriteText=")
                _sw.WriteLine(_RqStr)
            End Using
        Catch ex As Exception
            _LogOut(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Must run after the form's controls exist, because it ends by invoking _SetCtrl on the form.
    ''' </summary>
    Public Sub _ReadIni()

        Try
            ' Reads the key=value lines that _WrtIni writes, up to "WriteText=". Only the first "="
            ' splits a line, so a file name may hold one. Every line after "WriteText=" belongs to
            ' the text, which is joined again with CrLf.
            Dim _Ini As New Dictionary(Of String, String)
            Dim _Txt As New List(Of String)
            ' With no settings file, every key is missing, so every field below takes its default
            ' and _SetCtrl still runs.
            If File.Exists(_StrUp & "\WelmeLio.txt") = True Then
                Dim _InTxt As Boolean = False
                For Each _Line As String In File.ReadAllLines(_StrUp & "\WelmeLio.txt", System.Text.Encoding.GetEncoding(932))
                    If _InTxt = True Then
                        _Txt.Add(_Line)
                    ElseIf _Line = "WriteText=" Then
                        _InTxt = True
                    ElseIf _Line.IndexOf("=") > 0 Then
                        _Ini(_Line.Substring(0, _Line.IndexOf("="))) = _Line.Substring(_Line.IndexOf("=") + 1)
                    End If
                Next
            End If
            ' A missing file or key gives the value the designer sets on the control, so every
            ' up-down _SetCtrl sets stays in its range. Combo boxes take their first item, except
            ' the font, which stays unselected so that the text takes its default font. The window
            ' keeps the bounds Me_Load gave it.
            Dim _Str As Func(Of String, String) = Function(_Key) If(_Ini.ContainsKey(_Key), _Ini(_Key), "")
            ' CInt and CBool throw on text they cannot convert, such as "abc". The Catch then
            ' stops the restore part way, so _SetCtrl is not invoked and _IniDone stays False.
            Dim _Int As Func(Of String, Integer, Integer) = Function(_Key, _Def) If(_Ini.ContainsKey(_Key), CInt(_Ini(_Key)), _Def)
            Dim _Bool As Func(Of String, Boolean) = Function(_Key) _Ini.ContainsKey(_Key) AndAlso CBool(_Ini(_Key))
            Dim _Col As Func(Of String, Color, Color) = Function(_Key, _Def) If(_Ini.ContainsKey(_Key), Color.FromArgb(CInt(_Ini(_Key))), _Def)
            ' MergeLoc is stored as "X,Y", so "-20,15" gives Point(-20, 15).
            Dim _Pnt As Func(Of String, Point) = Function(_Key) If(_Ini.ContainsKey(_Key), New Point(CInt(_Ini(_Key).Split(","c)(0)), CInt(_Ini(_Key).Split(","c)(1))), Point.Empty)
            Dim _Rct As Func(Of String, Rectangle, Rectangle) =
                Function(_Key, _Def)
                    If _Ini.ContainsKey(_Key) = False Then Return _Def
                    Dim _V() As String = _Ini(_Key).Split(","c)
                    Return New Rectangle(CInt(_V(0)), CInt(_V(1)), CInt(_V(2)), CInt(_V(3)))
                End Function
            _FormBnd = _Rct("FormBounds", _FormBnd)
            '-----------------------------------------------------------------------------------
            _SrcIdx1 = _Int("SourceType1", 0)
            _File1 = _Str("SourceFile1")
            _FileAtr1._FileName = _File1
            _ColIdx1 = _Int("ColorType1", 0)
            _FileAtr1._UseTransCol = _Bool("UseTransColor1")
            _FileAtr1._TrnsCol = _Col("TransColor1", Color.Black)
            _FileAtr1._UseGrySclCol = _Bool("UseGrayScale1")
            _FileAtr1._GrySclCol = _Col("GrayScaleColor1", Color.Black)
            _FileAtr1._UseMonoCol = _Bool("UseMonoColor1")
            _FileAtr1._MonoCol = _Col("MonoColor1", Color.Black)
            _FileAtr1._UseBlnkCol = _Bool("UseBlankColor1")
            _FileAtr1._BlnkCol = _Col("BlankColor1", Color.Black)
            _ClpIdx1 = _Int("TrimType1", 0)
            _TrimBnd1 = _Rct("TrimBounds1", Rectangle.Empty)
            _Dia1 = _Int("InternalDia1", 36)
            _RotIdx1 = _Int("RotationType1", 0)
            _RotDeg1 = _Int("RotationDeg1", 0)
            _RotClp1 = _Int("RotationClipDeg1", 0)
            _RqAsp1 = _Bool("KeepAspect1")
            _Opa1 = _Int("Opacity1", 100)
            _Zm1 = _Int("Zoom1", 100)
            _MrgLoc1 = _Pnt("MergeLoc1")
            '-----------------------------------------------------------------------------------
            _SrcIdx2 = _Int("SourceType2", 0)
            _File2 = _Str("SourceFile2")
            _FileAtr2._FileName = _File2
            _ColIdx2 = _Int("ColorType2", 0)
            _FileAtr2._UseTransCol = _Bool("UseTransColor2")
            _FileAtr2._TrnsCol = _Col("TransColor2", Color.Black)
            _FileAtr2._UseGrySclCol = _Bool("UseGrayScale2")
            _FileAtr2._GrySclCol = _Col("GrayScaleColor2", Color.Black)
            _FileAtr2._UseMonoCol = _Bool("UseMonoColor2")
            _FileAtr2._MonoCol = _Col("MonoColor2", Color.Black)
            _FileAtr2._UseBlnkCol = _Bool("UseBlankColor2")
            _FileAtr2._BlnkCol = _Col("BlankColor2", Color.Black)
            _ClpIdx2 = _Int("TrimType2", 0)
            _TrimBnd2 = _Rct("TrimBounds2", Rectangle.Empty)
            _Dia2 = _Int("InternalDia2", 36)
            _RotIdx2 = _Int("RotationType2", 0)
            _RotDeg2 = _Int("RotationDeg2", 0)
            _RotClp2 = _Int("RotationClipDeg2", 0)
            _RqAsp2 = _Bool("KeepAspect2")
            _Opa2 = _Int("Opacity2", 100)
            _Zm2 = _Int("Zoom2", 100)
            _MrgLoc2 = _Pnt("MergeLoc2")
            '-----------------------------------------------------------------------------------
            _RqDrawType = _Int("DrawType", 0)
            _RqBoxCol = _Col("BoxColor", Color.FromArgb(0, 64, 0))
            _RqFntCol1 = _Col("FontColor1", Color.Black)
            _RqFntCol2 = _Col("FontColor2", Color.Black)
            _RqEdgCol = _Col("EdgeColor", Color.FromArgb(0, 0, 192))
            _RqStrBakCol = _Col("TextBackColor", Color.White)
            _RqEdgW = _Int("EdgeWidth", 3)
            _RqFntSiz = _Int("FontSize", 40)
            _RotDegT = _Int("TextRotationDeg", 0)
            _RqFontIdx = _Int("Font", -1)
            _RqBold = _Bool("Bold")
            _RqShadow = _Bool("Shadow")
            _RqVirt = _Bool("Virtical")
            _RqIta = _Bool("Italic")
            _RqBox = _Bool("Box")
            _RqBack = _Bool("Back")
            _RqGrad = _Int("Gradation", 0)
            _RqAli = _Int("Align", 0)
            _Opa3 = _Int("OpacityText", 100)
            _Zm3 = _Int("Zoom3", 100)
            _MrgLoc3 = _Pnt("MergeLoc3")
            '-----------------------------------------------------------------------------------
            _File4 = _Str("OutFile")
            _RqOutFmt = _Int("OutputType", 0)
            _RqCmbiType = _Int("CombineType", 0)
            _RqOutW = _Int("OutWidth", 1000)
            _RqOutH = _Int("OutHeight", 1000)
            _RqWrtQty = _Int("Quality", 85)
            _RqOutBackCol = _Col("BackColor", Color.White)
            '-----------------------------------------------------------------------------------
            _RqStr = String.Join(ControlChars.CrLf, _Txt)
            ' The controls belong to the form's thread. _IniDone is raised only after they are
            ' all set, so the handlers that wait for it ignore the events the restore raises.
            _FormMain.Invoke(New _Dlg(AddressOf _FormMain._SetCtrl))
            _IniDone = True
        Catch ex As Exception
            _LogOut(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Builds the polygon and mask clip shapes for both images (target 0). It must run before
    ''' _ClipRot meets a clip type of 3 or more, which indexes these lists, and it is the target-0
    ''' call that adds the mask names to the combo boxes.
    ''' </summary>
    Public Sub _PolyIni()

        Try
            _MakePoly(0)
            _MakeRgn(0)
        Catch ex As Exception
            _LogOut(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Clip types. Type 0 keeps the whole picture; the other types are the indexes of the clip
    ''' lists.
    ''' </summary>
    Public Enum _KndTrim
        Original = 0
    End Enum
    ''' <summary>
    ''' Loads image _Tgt's source picture, stores it and its size in _FileAtr1 or _FileAtr2 as the
    ''' original, and shows the size on the form. _SetImg copies the global structure only after
    ''' this call, so its copy carries the new _OrgBMP and _OrgSize. Returns Nothing when the file
    ''' is missing, or when any step throws before the bitmap is made.
    ''' </summary>
    Public Function _GetSrc(ByVal _BMP As Bitmap, ByVal _SrcFile As String, ByVal _Tgt As Integer) As Bitmap

        Dim _SrcBMP As Bitmap = Nothing
        Try
            ' _FA is a copy of the structure and is only read here. The original picture is
            ' written to the global fields directly further down.
            Dim _FA As _StrcFileAtr = _FileAtr1
            If _Tgt = 2 Then
                _FA = _FileAtr2
            End If
            ' "*" and "#" stand for the work files that _GetClipBd and _GetScrn write for this
            ' image, "%" for a blank of the picture box's size; anything else is a file path.
            Dim _Fn As String = _SrcFile
            If _SrcFile = "*" Then
                _Fn = _StrUp & "\Work\ClipBoard" & _Tgt.ToString & ".bmp"
            ElseIf _SrcFile = "#" Then
                _Fn = _StrUp & "\Work\Screen" & _Tgt.ToString & ".bmp"
            End If
            If _SrcFile = "%" Then
                ' Without the blank colour the blank stays transparent.
                _SrcBMP = New Bitmap(_BMP.Width, _BMP.Height)
                If _FA._UseBlnkCol = True Then
                    Using _g As Graphics = Graphics.FromImage(_SrcBMP)
                        _g.Clear(_FA._BlnkCol)
                    End Using
                End If
            ElseIf File.Exists(_Fn) = True Then
                ' The picture is copied and the file closed at once, because the work files are
                ' written again while the picture is in use.
                Using _fs As New FileStream(_Fn, FileMode.Open, FileAccess.Read), _FileBMP As Image = Image.FromStream(_fs)
                    ' New Bitmap(_FileBMP) makes a copy with no tie to the stream, so the copy
                    ' stays valid after End Using.
                    _SrcBMP = New Bitmap(_FileBMP)
                End Using
            Else
                Return Nothing
            End If
            If _Tgt = 1 Then
                _FileAtr1._OrgBMP = _SrcBMP
                _FileAtr1._OrgSize = _SrcBMP.Size
            ElseIf _Tgt = 2 Then
                _FileAtr2._OrgBMP = _SrcBMP
                _FileAtr2._OrgSize = _SrcBMP.Size
            End If
            ' Example: a 640x480 picture shows "W：640×H：480".
            Dim _Txt As String = "W：" & _SrcBMP.Width.ToString & "×H：" & _SrcBMP.Height.ToString
            If _FormMain.InvokeRequired Then
                _FormMain.Invoke(New _DlgIntStr(AddressOf _FormMain._TB_OrgSizeTxt), _Tgt, _Txt)
            Else
                _FormMain._TB_OrgSizeTxt(_Tgt, _Txt)
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return _SrcBMP

    End Function
    ''' <summary>
    ''' Clipboard calls need an STA thread, which Main declares. The file written here is the one
    ''' _GetSrc opens for the source "*".
    ''' </summary>
    Public Sub _GetClipBd(ByVal _Tgt As Integer)

        Try
            ' Only a picture is taken. Without one the work file stays as it was.
            If Clipboard.ContainsImage = True Then
                Using _ClipImg As Image = Clipboard.GetImage, _ms As New MemoryStream
                    _ClipImg.Save(_ms, Imaging.ImageFormat.Bmp)
                    File.WriteAllBytes(_StrUp & "\Work\ClipBoard" & _Tgt.ToString & ".bmp", _ms.ToArray)
                End Using
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Returns a recoloured copy of _SrcBMP according to _FA._ColType: 0 keeps the colours (and
    ''' makes the transparent colour clear when it is enabled), 1 makes grey scale, optionally
    ''' tinted, and 2 makes two tones. The source is never changed. On an exception, the partly
    ''' drawn bitmap, or Nothing, is returned.
    ''' </summary>
    Public Function _ColChg(ByVal _Tgt As Integer, ByVal _FA As _StrcFileAtr, ByVal _SrcBMP As Bitmap) As Bitmap

        Dim _ColBMP As Bitmap = Nothing
        Try
            Dim _W As Integer = _SrcBMP.Width
            Dim _H As Integer = _SrcBMP.Height
            ' Always a new bitmap, since the source is the original kept in _OrgBMP.
            _ColBMP = New Bitmap(_W, _H)
            Using _g As Graphics = Graphics.FromImage(_ColBMP)
                If _FA._ColType = 0 Then
                    _g.DrawImage(_SrcBMP, New Rectangle(0, 0, _W, _H))
                Else
                    ' Grey scale and mono colour both start from the grey picture. With the
                    ' grey scale colour, each output channel is also multiplied by that colour's
                    ' channel, so black stays black and white becomes the colour.
                    Dim _Mat As ColorMatrix = _CM
                    If _FA._ColType = 1 AndAlso _FA._UseGrySclCol = True Then
                        ' Example: a grey scale colour of (255, 128, 0) gives factors 1, about 0.5
                        ' and 0. A white pixel then becomes (255, 128, 0), and a grey of 100
                        ' becomes (100, 50, 0).
                        Dim _Rgb() As Single = {_FA._GrySclCol.R / 255.0F, _FA._GrySclCol.G / 255.0F, _FA._GrySclCol.B / 255.0F}
                        _Mat = New ColorMatrix
                        For _Row As Integer = 0 To 2
                            For _Col As Integer = 0 To 2
                                ' ColorMatrix multiplies the pixel as a row vector, so column _Col
                                ' produces output channel _Col, and scaling a column tints that
                                ' channel. Rows and columns 3 and 4 keep the identity of a new
                                ' ColorMatrix, so alpha passes through unchanged.
                                _Mat(_Row, _Col) = _CM(_Row, _Col) * _Rgb(_Col)
                            Next
                        Next
                    End If
                    ' _IA is one ImageAttributes shared by the whole module, so each call sets its
                    ' matrix again before drawing.
                    _IA.SetColorMatrix(_Mat)
                    _g.DrawImage(_SrcBMP, New Rectangle(0, 0, _W, _H), 0, 0, _W, _H, GraphicsUnit.Pixel, _IA)
                End If
            End Using
            ' MakeTransparent works on the recoloured copy, and only colour type 0 applies the
            ' transparent colour.
            If _FA._ColType = 0 Then
                If _FA._UseTransCol = True Then
                    _ColBMP.MakeTransparent(_FA._TrnsCol)
                End If
            ElseIf _FA._ColType = 2 Then
                ' Two tones: a grey of 128 or more becomes the light tone (white, or the mono
                ' colour), a darker one black. Alpha is kept.
                Dim _Light As Color = Color.White
                If _FA._UseMonoCol = True Then
                    _Light = _FA._MonoCol
                End If
                Dim _BD As BitmapData = _BMPEx._BeginAccess(_ColBMP)
                For y As Integer = 0 To _BD.Height - 1
                    For x As Integer = 0 To _BD.Width - 1
                        Dim _Px As Color = _BMPEx._GetPixelEx(_BD, x, y)
                        ' The picture is already grey here, so R stands for the grey value: 128
                        ' becomes the light tone and 127 becomes black.
                        If _Px.R >= 128 Then
                            _BMPEx._SetPixelEx(_BD, x, y, Color.FromArgb(_Px.A, _Light))
                        Else
                            _BMPEx._SetPixelEx(_BD, x, y, Color.FromArgb(_Px.A, Color.Black))
                        End If
                    Next
                Next
                _BMPEx._EndAccess(_ColBMP, _BD)
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return _ColBMP

    End Function
    ''' <summary>
    ''' Applies the base turn of _FA._RotType to the recoloured picture. For types 1 to 5 the
    ''' returned bitmap is _ColBMP itself, turned in place. For type 6 it is a new, trimmed bitmap.
    ''' Any other type returns _ColBMP untouched.
    ''' </summary>
    Public Function _BaseRot(ByVal _Tgt As Integer, ByVal _FA As _StrcFileAtr, ByVal _ColBMP As Bitmap) As Bitmap

        Dim _RotBMP As Bitmap = _ColBMP
        Try
            ' Types 1 to 5 turn or flip the colour picture in place. Type 6 draws it turned by
            ' _RotDeg (clockwise) in the middle of a canvas that holds the turned corners, then
            ' _DrwRot trims the empty canvas around it. The flips 4 and 5 mirror across the diagonal
            ' (Rotate90FlipX) and then turn, as libgdiplus leaves a flip with no turn undone.
            Select Case _FA._RotType
                Case 1
                    _RotBMP.RotateFlip(RotateFlipType.Rotate90FlipNone)
                Case 2
                    _RotBMP.RotateFlip(RotateFlipType.Rotate270FlipNone)
                Case 3
                    _RotBMP.RotateFlip(RotateFlipType.Rotate180FlipNone)
                Case 4
                    _RotBMP.RotateFlip(RotateFlipType.Rotate90FlipX)
                    _RotBMP.RotateFlip(RotateFlipType.Rotate90FlipNone)
                Case 5
                    _RotBMP.RotateFlip(RotateFlipType.Rotate90FlipX)
                    _RotBMP.RotateFlip(RotateFlipType.Rotate270FlipNone)
                Case 6
                    Dim _Rad As Double = _FA._RotDeg * Math.PI / 180
                    Dim _Cos As Double = Math.Abs(Math.Cos(_Rad))
                    Dim _Sin As Double = Math.Abs(Math.Sin(_Rad))
                    ' The canvas is the bounding box of the turned picture. Example: 200x100
                    ' turned by 30 degrees gives a width of ceil(200*0.866 + 100*0.5) = 224 and a
                    ' height of ceil(200*0.5 + 100*0.866) = 187.
                    Dim _W As Integer = CInt(Math.Ceiling(_ColBMP.Width * _Cos + _ColBMP.Height * _Sin))
                    Dim _H As Integer = CInt(Math.Ceiling(_ColBMP.Width * _Sin + _ColBMP.Height * _Cos))
                    Using _Canvas As New Bitmap(_W, _H)
                        Using _g As Graphics = Graphics.FromImage(_Canvas)
                            ' The picture is drawn centred on the middle of the canvas after the
                            ' turn, which keeps all four turned corners inside the canvas.
                            _g.TranslateTransform(_W / 2.0F, _H / 2.0F)
                            _g.RotateTransform(_FA._RotDeg)
                            _g.DrawImage(_ColBMP, -_ColBMP.Width / 2.0F, -_ColBMP.Height / 2.0F, _ColBMP.Width, _ColBMP.Height)
                        End Using
                        ' _DrwRot copies the lit part into a new bitmap, so the canvas can be
                        ' disposed when the Using ends.
                        _RotBMP = _DrwRot(_Canvas, _Tgt, _FA)
                    End Using
            End Select
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return _RotBMP

    End Function
    ''' <summary>
    ''' Cuts the clip shape out of the turned picture. It records in _FA the shape's path, points,
    ''' region, bounds, clip image and outline image; _FA is passed ByRef, so _SetImg's copy
    ''' receives them. The clip rectangle is in the turned picture's pixels. Returns the clip image,
    ''' or Nothing if an exception is thrown before the image is made.
    ''' </summary>
    Public Function _ClipRot(ByVal _Tgt As Integer, ByRef _FA As _StrcFileAtr, ByVal _RotBMP As Bitmap) As Bitmap

        Dim _ClipBMP As Bitmap = Nothing
        Try
            Dim _Rct As Rectangle = _FA._ClipRect
            ' The old shape data is cleared first, so a whole-picture result leaves no old outline
            ' for _SetImg to draw.
            _FA._ClipGP = Nothing
            _FA._ClipPoly = Nothing
            _FA._ClipRgn = Nothing
            _FA._ClipLineImg = Nothing
            ' Without a clip type or a clip rectangle the layer is the whole picture, and no
            ' outline is drawn.
            If _FA._TrimType = _KndTrim.Original OrElse _Rct.Width = 0 OrElse _Rct.Height = 0 Then
                _ClipBMP = New Bitmap(_RotBMP)
                _FA._RotClipRect = New Rectangle(0, 0, _RotBMP.Width, _RotBMP.Height)
                _FA._ClipImg = _ClipBMP
                Return _ClipBMP
            End If
            Dim _ListPoly As List(Of PointF()) = _ListPoly1
            Dim _ListPolySize As List(Of Size) = _ListPolySize1
            Dim _ListRgn As List(Of Region) = _ListRgn1
            Dim _ListRgnSize As List(Of Size) = _ListRgnSize1
            If _Tgt = 2 Then
                _ListPoly = _ListPoly2
                _ListPolySize = _ListPolySize2
                _ListRgn = _ListRgn2
                _ListRgnSize = _ListRgnSize2
            End If
            ' The shape is made at its own size _Sz from the origin: 1 rectangle, 2 ellipse, 3 to
            ' 9 the polygons, 10 and on the masks.
            Dim _GP As New GraphicsPath
            Dim _Rgn As Region = Nothing
            Dim _Sz As SizeF = New SizeF(1, 1)
            Select Case _FA._TrimType
                Case 1
                    _GP.AddRectangle(New RectangleF(0, 0, 1, 1))
                Case 2
                    _GP.AddEllipse(0.0F, 0.0F, 1.0F, 1.0F)
                Case 3 To 9
                    ' Type 3 takes list entry 0, the first polygon _MakePoly made for this image,
                    ' together with that polygon's own size for the scale below.
                    _GP.AddPolygon(_ListPoly(_FA._TrimType - 3))
                    _Sz = _ListPolySize(_FA._TrimType - 3)
                Case Else
                    ' Clone is needed because Transform below changes a region in place, and the
                    ' list's region must stay at the origin for the next call.
                    _Rgn = _ListRgn(_FA._TrimType - 10).Clone
                    _Sz = _ListRgnSize(_FA._TrimType - 10)
            End Select
            ' Scaled to fill the clip rectangle, moved onto it, then turned about its centre.
            ' Each call prepends, so a point is scaled first and turned last.
            Dim _M As New Matrix
            _M.RotateAt(_FA._RotClipDeg, New PointF(_Rct.X + _Rct.Width / 2.0F, _Rct.Y + _Rct.Height / 2.0F))
            _M.Translate(_Rct.X, _Rct.Y)
            ' Example: a triangle of size 173x150 in a clip rectangle of 346x300 at 10,20 is
            ' scaled by 2 both ways, moved to 10,20, then turned by _RotClipDeg about the point
            ' 183,170.
            _M.Scale(_Rct.Width / _Sz.Width, _Rct.Height / _Sz.Height)
            If _Rgn Is Nothing Then
                _GP.Transform(_M)
                _Rgn = New Region(_GP)
            Else
                ' A mask has no outline path, so its path is the region's own scan rectangles.
                _Rgn.Transform(_M)
                ' GetRegionScans with an identity matrix returns the rectangles in the region's
                ' own coordinates, which the transform above has already moved.
                For Each _Scan As RectangleF In _Rgn.GetRegionScans(New Matrix)
                    _GP.AddRectangle(_Scan)
                Next
            End If
            Using _g As Graphics = Graphics.FromImage(_RotBMP)
                ' The bounds are rounded to whole pixels. They can lie partly outside the picture,
                ' and that part of the clip image then stays transparent.
                _FA._RotClipRect = Rectangle.Round(_Rgn.GetBounds(_g))
            End Using
            Dim _Bnd As Rectangle = _FA._RotClipRect
            ' The clip image and the outline image both start at the turned shape's top-left.
            Dim _LocRgn As Region = _Rgn.Clone
            ' Example: for a shape whose bounds start at 50,40, the region is moved by -50,-40 and
            ' the picture is drawn at -50,-40, so the picture's pixel 50,40 lands at 0,0 of the
            ' clip image.
            _LocRgn.Translate(-_Bnd.X, -_Bnd.Y)
            _ClipBMP = New Bitmap(_Bnd.Width, _Bnd.Height)
            Using _g As Graphics = Graphics.FromImage(_ClipBMP)
                _g.SetClip(_LocRgn, CombineMode.Replace)
                _g.DrawImage(_RotBMP, -_Bnd.X, -_Bnd.Y, _RotBMP.Width, _RotBMP.Height)
            End Using
            ' The outline: the shape is filled red, then only its pixels that have an outside
            ' pixel (or the edge) within 3 pixels up, down, left or right are kept.
            Dim _W As Integer = _Bnd.Width
            Dim _H As Integer = _Bnd.Height
            Dim _LineBMP As New Bitmap(_W, _H, PixelFormat.Format32bppArgb)
            Using _g As Graphics = Graphics.FromImage(_LineBMP)
                _g.FillRegion(Brushes.Red, _LocRgn)
            End Using
            Dim _BD As BitmapData = _LineBMP.LockBits(New Rectangle(0, 0, _W, _H), ImageLockMode.ReadWrite, PixelFormat.Format32bppArgb)
            ' _In and _Out hold one ARGB integer per pixel, row by row. This matches a 32bpp lock,
            ' whose stride is exactly _W * 4 bytes.
            Dim _In(_W * _H - 1) As Integer
            Dim _Out(_W * _H - 1) As Integer
            Marshal.Copy(_BD.Scan0, _In, 0, _In.Length)
            For y As Integer = 0 To _H - 1
                For x As Integer = 0 To _W - 1
                    ' A pixel outside the filled shape is 0 (transparent black) and stays 0 in
                    ' _Out.
                    If _In(y * _W + x) = 0 Then
                        Continue For
                    End If
                    ' Example: for a 10x10 shape that fills the whole bitmap, columns and rows 0
                    ' to 2 and 7 to 9 are kept, because a step of up to 3 leaves the bitmap there.
                    ' The middle block, 3 to 6 both ways, is cleared.
                    For _D As Integer = 1 To 3
                        If x - _D < 0 OrElse x + _D >= _W OrElse y - _D < 0 OrElse y + _D >= _H OrElse
                            _In(y * _W + x - _D) = 0 OrElse _In(y * _W + x + _D) = 0 OrElse
                            _In((y - _D) * _W + x) = 0 OrElse _In((y + _D) * _W + x) = 0 Then
                            _Out(y * _W + x) = _In(y * _W + x)
                            Exit For
                        End If
                    Next
                Next
            Next
            Marshal.Copy(_Out, 0, _BD.Scan0, _Out.Length)
            _LineBMP.UnlockBits(_BD)
            _FA._ClipGP = _GP
            ' PathPoints is read from the transformed path, so _ClipPoly is also in the turned
            ' picture's pixels.
            _FA._ClipPoly = _GP.PathPoints
            _FA._ClipRgn = _Rgn
            _FA._ClipImg = _ClipBMP
            _FA._ClipLineImg = _LineBMP
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return _ClipBMP

    End Function
    ''' <summary>
    ''' Rebuilds the seven polygon clip shapes for image _Tgt, or for both images when _Tgt is 0,
    ''' into _ListPoly and _ListPolySize. The stars use the image's _InDia, which is why _UD_Work
    ''' calls this when that value changes.
    ''' </summary>
    Public Sub _MakePoly(ByVal _Tgt As Integer)

        Try
            ' Corners of 三角形, 菱形, 五角形, 三芒星, 四芒星, 五芒星 and 六芒星, in the order of the
            ' clip list from type 3. The last four are stars.
            Dim _Corner() As Integer = {3, 4, 5, 3, 4, 5, 6}
            For _T As Integer = 1 To 2
                If _Tgt <> 0 AndAlso _Tgt <> _T Then
                    Continue For
                End If
                Dim _ListPoly As List(Of PointF()) = _ListPoly1
                Dim _ListPolySize As List(Of Size) = _ListPolySize1
                Dim _InDia As Integer = _FileAtr1._InDia
                If _T = 2 Then
                    _ListPoly = _ListPoly2
                    _ListPolySize = _ListPolySize2
                    _InDia = _FileAtr2._InDia
                End If
                _ListPoly.Clear()
                _ListPolySize.Clear()
                ' Example, the triangle (_I = 0): points at -90, 30 and 150 degrees are (0,-100),
                ' (86.6,50) and (-86.6,50). The bounds start at -86.6,-100, so the points move to
                ' (86.6,0), (173.2,150) and (0,150), and the size is 173x150.
                For _I As Integer = 0 To 6
                    Dim _Star As Boolean = _I >= 3
                    Dim _N As Integer = _Corner(_I)
                    If _Star = True Then
                        ' A star has twice as many points as corners, so a 五芒星 (5 corners) has 10
                        ' points, alternating between the outer and inner circles.
                        _N = _N * 2
                    End If
                    ' Points on a circle of radius 100 from the top, clockwise. Every second
                    ' point of a star lies on the inner circle, _InDia percent of the outer.
                    Dim _Pts(_N - 1) As PointF
                    For _P As Integer = 0 To _N - 1
                        Dim _Rad As Double = (-90 + 360 * _P / _N) * Math.PI / 180
                        Dim _Len As Double = 100
                        If _Star = True AndAlso _P Mod 2 = 1 Then
                            _Len = _InDia
                        End If
                        _Pts(_P) = New PointF(CSng(_Len * Math.Cos(_Rad)), CSng(_Len * Math.Sin(_Rad)))
                    Next
                    ' Moved to the origin; the shape's size is its own bounds.
                    Dim _Bnd As RectangleF
                    Using _GP As New GraphicsPath
                        _GP.AddPolygon(_Pts)
                        _Bnd = _GP.GetBounds
                    End Using
                    For _P As Integer = 0 To _N - 1
                        _Pts(_P) = New PointF(_Pts(_P).X - _Bnd.X, _Pts(_P).Y - _Bnd.Y)
                    Next
                    ' Entry _I of both lists is clip type _I + 3, as _ClipRot reads it.
                    _ListPoly.Add(_Pts)
                    _ListPolySize.Add(Size.Round(_Bnd.Size))
                Next
            Next
        Catch ex As Exception
            _LogOut(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds the mask clip shapes for image _Tgt, or for both images when _Tgt is 0, from the
    ''' picture files in the Mask folder, in sorted name order. Entry i of each list is clip type 10
    ''' + i, so this order must stay the order in which the names were added to the clip lists.
    ''' </summary>
    Public Sub _MakeRgn(ByVal _Tgt As Integer)

        Try
            If _Tgt = 0 OrElse _Tgt = 1 Then
                _ListRgn1.Clear()
                _ListRgnSize1.Clear()
            End If
            If _Tgt = 0 OrElse _Tgt = 2 Then
                _ListRgn2.Clear()
                _ListRgnSize2.Clear()
            End If
            ' Directory.GetFiles throws if the Mask folder is missing. Main creates that folder
            ' before the form runs.
            Dim _Files() As String = Directory.GetFiles(_StrUp & "\Mask")
            Array.Sort(_Files)
            For Each _Fn As String In _Files
                ' Only picture files, by the extension list, become masks.
                If Array.IndexOf(_ExtList, Path.GetExtension(_Fn).ToLower) = -1 Then
                    Continue For
                End If
                ' Each run of dark (brightness under 0.5), opaque (alpha over 127) pixels in a row
                ' becomes one rectangle of the mask's path.
                Dim _GP As New GraphicsPath
                Using _fs As New FileStream(_Fn, FileMode.Open, FileAccess.Read), _FileBMP As Image = Image.FromStream(_fs)
                    Using _MaskBMP As New Bitmap(_FileBMP)
                        Dim _BD As BitmapData = _BMPEx._BeginAccess(_MaskBMP)
                        For y As Integer = 0 To _BD.Height - 1
                            Dim _X0 As Integer = -1
                            ' x runs one step past the last column, where _In is False, so a run
                            ' that reaches the right edge is still closed. Example: dark pixels at
                            ' x 2, 3 and 4 of row 7 give the rectangle 2,7,3,1.
                            For x As Integer = 0 To _BD.Width
                                Dim _In As Boolean = False
                                If x < _BD.Width Then
                                    Dim _Px As Color = _BMPEx._GetPixelEx(_BD, x, y)
                                    _In = _Px.A > 127 AndAlso _Px.GetBrightness < 0.5
                                End If
                                If _In = True AndAlso _X0 = -1 Then
                                    _X0 = x
                                ElseIf _In = False AndAlso _X0 > -1 Then
                                    _GP.AddRectangle(New Rectangle(_X0, y, x - _X0, 1))
                                    _X0 = -1
                                End If
                            Next
                        Next
                        _BMPEx._EndAccess(_MaskBMP, _BD)
                    End Using
                End Using
                ' Moved to the origin, so the shape fills the clip rectangle; its size is its
                ' own bounds.
                Dim _Bnd As RectangleF = _GP.GetBounds
                Dim _M As New Matrix
                _M.Translate(-_Bnd.X, -_Bnd.Y)
                _GP.Transform(_M)
                Dim _Rgn As New Region(_GP)
                If _Tgt = 0 OrElse _Tgt = 1 Then
                    _ListRgn1.Add(_Rgn)
                    _ListRgnSize1.Add(Size.Round(_Bnd.Size))
                End If
                If _Tgt = 0 OrElse _Tgt = 2 Then
                    ' The second list gets its own clone, so the two images never share a Region
                    ' object.
                    _ListRgn2.Add(_Rgn.Clone)
                    _ListRgnSize2.Add(Size.Round(_Bnd.Size))
                End If
                ' The names join both clip lists once, when both images are made at start.
                If _Tgt = 0 Then
                    _FormMain._CbBxItemAdd(Path.GetFileNameWithoutExtension(_Fn))
                End If
            Next
        Catch ex As Exception
            _LogOut(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Handles a value change of an image's up-down control. The name ends in 1 or 2 for the image;
    ''' for example, "_UD_X2" sets image 2's clip rectangle X. A name that ends otherwise is taken
    ''' as image 1.
    ''' </summary>
    Public Sub _UD_Work(ByVal _UD As OzUD.OzUD)

        Try
            ' The last character of the name is the image, the rest the value it sets.
            Dim _Tgt As Integer = 1
            ' _FA is a copy, because _StrcFileAtr is a value type. The change reaches the pipeline
            ' only through the write-back below, which must come before _MrgBMP or _SetImg read
            ' the global.
            Dim _FA As _StrcFileAtr = _FileAtr1
            If _UD.Name.EndsWith("2") Then
                _Tgt = 2
                _FA = _FileAtr2
            End If
            Dim _Kind As String = _UD.Name.Substring(0, _UD.Name.Length - 1)
            ' CInt rounds the up-down's Decimal value to an Integer.
            Dim _Val As Integer = CInt(_UD.Value)
            Select Case _Kind
                Case "_UD_X"
                    _FA._ClipRect.X = _Val
                Case "_UD_Y"
                    _FA._ClipRect.Y = _Val
                Case "_UD_W"
                    _FA._ClipRect.Width = _Val
                Case "_UD_H"
                    _FA._ClipRect.Height = _Val
                Case "_UD_InDia"
                    _FA._InDia = _Val
                Case "_UD_RotDeg"
                    _FA._RotDeg = _Val
                Case "_UD_RotClip"
                    _FA._RotClipDeg = _Val
                Case "_UD_LocX"
                    _FA._MrgLoc.X = _Val
                Case "_UD_LocY"
                    _FA._MrgLoc.Y = _Val
                Case "_UD_Zoom"
                    _FA._Zoom = _Val
                Case "_UD_Opa"
                    _FA._Opa = _Val
            End Select
            If _Tgt = 1 Then
                _FileAtr1 = _FA
            Else
                _FileAtr2 = _FA
            End If
            ' The Leave handler compares the value with this Tag, so work runs only on a change.
            _UD.Tag = _UD.Value
            ' The merge placement only needs a new merge; the others rebuild the image.
            Select Case _Kind
                Case "_UD_LocX", "_UD_LocY", "_UD_Zoom", "_UD_Opa"
                    _MrgBMP()
                    _FormMain._DspMrgSize()
                Case Else
                    If _Kind = "_UD_InDia" Then
                        ' The stars' inner radius comes from _InDia, so this image's polygons are
                        ' rebuilt before its picture is.
                        _MakePoly(_Tgt)
                    End If
                    ' While a drag on the picture fills the boxes, _PB_Clip_Changed rebuilds the
                    ' image itself once all four are set.
                    If _InCodePB = False Then
                        _SetImg(_Tgt, _FA._FileName)
                    End If
            End Select
        Catch ex As Exception
            _LogOut(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Runs the full pipeline for one image: source, colour, base turn and clip. It then shows the
    ''' turned picture with the clip outline in its picture box and merges the output. _Tgt 3 only
    ''' merges. A Nothing from any stage ends the call with nothing written back, shown or merged.
    ''' </summary>
    Public Sub _SetImg(ByVal _Tgt As Integer, ByVal _SrcFile As String)

        Dim _SrcBMP As Bitmap = Nothing
        Dim _ColBMP As Bitmap = Nothing
        ' Returns while a set is already running or a no-work flag is raised, and does so
        ' before the guard is taken and outside the Try, so that the Finally of a refused nested
        ' call does not clear the running call's guard. This keeps the nested event handlers
        ' from starting the pipeline again. _TB_File_Work sets the picture under _NoWkTB or
        ' _NoWkLV, so only both together stop it: a list pick raised inside a typed name leaves
        ' the picture to the outer _TB_File_Work.
        If _FormMain Is Nothing = True OrElse
            _InCodeSet = True OrElse
            (_NoWkTB = True AndAlso _NoWkLV = True) OrElse
            _NoWkCB = True OrElse
            _NoWkTC = True OrElse
            _NoWkUD = True OrElse
            _NoWkFile = True Then
            Exit Sub
        End If
        Try
            Dim _RotClipBMP As Bitmap = Nothing
            ' _StrcFile collects this call's stage results. It is a structure copy and becomes
            ' _FileAtr1 or _FileAtr2 only at the write-back near the end.
            Dim _StrcFile As New _StrcFileAtr
            Dim _PB As OzPB = Nothing
            ' Raised inside the Try, so every Exit Sub from here on passes through Finally, which
            ' lowers it again.
            _InCodeSet = True
            With _FormMain
                Select Case _Tgt
                    Case 1
                        If ._PB1 Is Nothing = True Then
                            Exit Sub
                        Else
                            _PB = ._PB1
                        End If
                    Case 2
                        If ._PB2 Is Nothing = True Then
                            Exit Sub
                        Else
                            _PB = ._PB2
                        End If
                    Case 3
                        If ._PB3 Is Nothing = True Then
                            Exit Sub
                        Else
                            _PB = ._PB3
                        End If
                End Select

                If _BMP Is Nothing = False Then
                    _BMP.Dispose()
                End If
                ' _BMP takes the picture box's size, which _GetSrc uses for a blank source.
                _BMP = New Bitmap(_PB.Width, _PB.Height)
                If _Tgt < 3 Then
                    _SrcBMP = _GetSrc(_BMP, _SrcFile, _Tgt)
                    If _SrcBMP Is Nothing = True Then
                        Exit Sub
                    Else
                        If _Tgt = 1 Then
                            ' The copy is taken after _GetSrc, which has just stored the new
                            ' original picture and its size in the global structure.
                            _StrcFile = _FileAtr1
                        ElseIf _Tgt = 2 Then
                            _StrcFile = _FileAtr2
                        End If
                    End If
                    _ColBMP = _ColChg(_Tgt, _StrcFile, _SrcBMP)
                    If _ColBMP Is Nothing = True Then
                        Exit Sub
                    End If
                    _RotBMP = _BaseRot(_Tgt, _StrcFile, _ColBMP)
                    If _RotBMP Is Nothing = True Then
                        Exit Sub
                    End If
                    ' _ClipRot takes _StrcFile ByRef, so the clip image, outline and bounds it
                    ' makes land in _StrcFile.
                    _RotClipBMP = _ClipRot(_Tgt, _StrcFile, _RotBMP)
                    If _RotClipBMP Is Nothing = True Then
                        Exit Sub
                    End If
                    If _StrcFile._TrimType > _KndTrim.Original Then
                        _StrcFile._ClipImg = _RotClipBMP
                        ' The outline is drawn onto the shown picture only after _ClipRot has cut
                        ' the clip image from it, so the merged layer does not carry the outline.
                        ' The outline image starts at the shape's bounds, so it is placed at
                        ' _RotClipRect's top-left.
                        If _StrcFile._ClipLineImg Is Nothing = False Then
                            Using _dg As Graphics = Graphics.FromImage(_RotBMP)
                                _dg.DrawImage(_StrcFile._ClipLineImg, New Point(_StrcFile._RotClipRect.X, _StrcFile._RotClipRect.Y))
                            End Using
                        End If
                    End If
                    ' The box shows the whole turned picture. The merge uses _ClipImg instead.
                    _PB.OzSrcBitmap = _RotBMP
                    If _StrcFile._TrimType > _KndTrim.Original AndAlso
                            _InCodePB = False Then
                        _PB.OzSelectedRectangle = _StrcFile._ClipRect
                    End If
                    _PB.Invalidate()
                End If
                If _Tgt = 1 Then
                    _FileAtr1 = _StrcFile
                ElseIf _Tgt = 2 Then
                    _FileAtr2 = _StrcFile
                End If
            End With
            ' The merge runs with _InCodeSet still raised, so any _SetImg call made during the
            ' merge returns at once.
            Call _MrgBMP()
        Catch ex As Exception
            _LogOut(ex)
        Finally
            _SrcBMP = Nothing
            _ColBMP = Nothing
            _InCodeSet = False
        End Try

    End Sub
    ''' <summary>
    ''' Entry point. Sets the title, loads _SPI when it can, creates the work folders, sizes the
    ''' capture bitmap and loads the cursor picture, then runs the form until it closes. The
    ''' STAThread attribute gives the clipboard calls in this module the thread they need.
    ''' </summary>
    <System.STAThread()> _
    Public Sub Main()

        Try
            Dim ttl As String = "BelvaraMergePicture Ver " + System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString()
            ttl = ttl.Substring(0, ttl.Length - 2)
            _FormMain.Text = ttl
            _StrUp = Application.StartupPath
            Try
                'SPI初期化
                _SPI = New OzSPI.OzSpi("\spi")
                _SPIEnb = True
                _SPIExtList = _SPI.CorrespondingType
                For Each _Typ As String In _SPIExtList
                    If Array.IndexOf(_ExtList, _Typ) = -1 Then
                        ReDim Preserve _ExtList(_ExtList.Length)
                        _ExtList(_ExtList.Length - 1) = _Typ
                    End If
                Next
            Catch ex As Exception
                _SPIEnb = False
            End Try

            If Directory.Exists(_StrUp & "\Temp") = False Then
                Directory.CreateDirectory(_StrUp & "\Temp")
            End If
            If Directory.Exists(_StrUp & "\Work") = False Then
                Directory.CreateDirectory(_StrUp & "\Work")
            End If
            If Directory.Exists(_StrUp & "\SPI") = False Then
                Directory.CreateDirectory(_StrUp & "\SPI")
            End If
            If Directory.Exists(_StrUp & "\Mask") = False Then
                Directory.CreateDirectory(_StrUp & "\Mask")
            End If
            ' Work files found in Temp are moved to Work, but never over a file already in Work.
            If File.Exists(_StrUp & "\Temp\Screen1.bmp") = True AndAlso
                File.Exists(_StrUp & "\Work\Screen1.bmp") = False Then
                File.Move(_StrUp & "\Temp\Screen1.bmp", _StrUp & "\Work\Screen1.bmp")
            End If
            If File.Exists(_StrUp & "\Temp\Screen2.bmp") = True AndAlso
                File.Exists(_StrUp & "\Work\Screen2.bmp") = False Then
                File.Move(_StrUp & "\Temp\Screen2.bmp", _StrUp & "\Work\Screen2.bmp")
            End If
            If File.Exists(_StrUp & "\Temp\ClipBoard1.bmp") = True AndAlso
                File.Exists(_StrUp & "\Work\ClipBoard1.bmp") = False Then
                File.Move(_StrUp & "\Temp\ClipBoard1.bmp", _StrUp & "\Work\ClipBoard1.bmp")
            End If
            If File.Exists(_StrUp & "\Temp\ClipBoard2.bmp") = True AndAlso
                File.Exists(_StrUp & "\Work\ClipBoard2.bmp") = False Then
                File.Move(_StrUp & "\Temp\ClipBoard2.bmp", _StrUp & "\Work\ClipBoard2.bmp")
            End If
            _Tgt = 1
            ' The capture bitmap takes the size of the working area of the screen that shows the
            ' form. _GetScrn and the wallpaper output both reuse it.
            Dim _srcW As Integer = Screen.GetWorkingArea(_FormMain).Width
            Dim _srcH As Integer = Screen.GetWorkingArea(_FormMain).Height
            _ScrnBMP = New Bitmap(_srcW, _srcH)
            Dim _myAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
            ' The resource name is the default namespace plus the file name. A wrong name gives no
            ' stream, so the Bitmap constructor throws and Main ends through its Catch before the
            ' form is shown.
            _Cur = New Bitmap(_myAssembly.GetManifestResourceStream("WelmeLio.Cur.png"))
            _Cur.MakeTransparent()

            ' Blocks until the form closes.
            Application.Run(_FormMain)
        Catch ex As Exception
            _LogOut(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Captures the screen from its top-left, at _ScrnBMP's size, and draws the cursor picture at
    ''' the mouse position. It saves the result as Work\Screen1.bmp or Screen2.bmp, the file _GetSrc
    ''' opens for the source "#". Any other _Tgt captures but saves nothing.
    ''' </summary>
    Public Sub _GetScrn(ByVal _Tgt As Integer)

        Try
            Using _g As Graphics = Graphics.FromImage(_ScrnBMP)
                _g.InterpolationMode = InterpolationMode.HighQualityBicubic
                Dim _SrcDc As IntPtr = GetDC(IntPtr.Zero)
                Dim _dst As IntPtr = _g.GetHdc()
                BitBlt(_dst, 0, 0, _ScrnBMP.Width, _ScrnBMP.Height, _SrcDc, 0, 0, SRCCOPY)
                _g.ReleaseHdc(_dst)
                ' Under Mono, libgdiplus's BitBlt leaves the Graphics copying instead of blending,
                ' which would wipe everything around the cursor drawn below.
                _g.CompositingMode = CompositingMode.SourceOver
                ReleaseDC(System.IntPtr.Zero, _SrcDc)
                DeleteObject(_SrcDc)
                Dim _MousePos As Point = Cursor.Position
                ' The cursor picture's top-left is placed at the mouse position.
                _g.DrawImage(_Cur, _MousePos)
            End Using
            If _Tgt = 1 Then
                _ScrnBMP.Save(Path.Combine(_StrUp, "Work", "Screen1.bmp"), Imaging.ImageFormat.Bmp)
            ElseIf _Tgt = 2 Then
                _ScrnBMP.Save(Path.Combine(_StrUp, "Work", "Screen2.bmp"), Imaging.ImageFormat.Bmp)
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Returns a copy of _SrcBMP trimmed to its lit area: the first and last rows and columns that
    ''' hold a pixel whose brightness is not 0.
    ''' </summary>
    Public Function _DrwRot(ByVal _SrcBMP As Bitmap, ByVal _Tgt As Integer, ByRef _FA As _StrcFileAtr) As Bitmap

        Dim _DstBMP As Bitmap = Nothing
        Try
            Dim _Right As Integer = -1
            Dim _Left As Integer = -1
            Dim _Bottom As Integer = -1
            Dim _Top As Integer = -1
            Dim _BD As BitmapData = _BMPEx._BeginAccess(_SrcBMP)
            ' Each Do ... Loop runs once. The Exit Do in the inner loop leaves both For loops at
            ' the first hit, and the closing Exit Do ends the block when the scan finds nothing.
            Do
                For y As Integer = 0 To _BD.Height - 1
                    For x As Integer = 0 To _BD.Width - 1
                        ' A transparent pixel has brightness 0, so the empty canvas around the
                        ' turned picture counts as unlit.
                        If _BMPEx._GetPixelEx(_BD, x, y).GetBrightness <> 0 Then
                            _Top = y
                            Exit Do
                        End If
                    Next
                Next
                Exit Do
            Loop
            Do
                For y As Integer = _BD.Height - 1 To 0 Step -1
                    For x As Integer = 0 To _BD.Width - 1
                        If _BMPEx._GetPixelEx(_BD, x, y).GetBrightness <> 0 Then
                            _Bottom = y
                            Exit Do
                        End If
                    Next
                Next
                Exit Do
            Loop
            Do
                For x As Integer = 0 To _BD.Width - 1
                    For y As Integer = 0 To _BD.Height - 1
                        If _BMPEx._GetPixelEx(_BD, x, y).GetBrightness <> 0 Then
                            _Left = x
                            Exit Do
                        End If
                    Next
                Next
                Exit Do
            Loop
            Do
                For x As Integer = _BD.Width - 1 To 0 Step -1
                    For y As Integer = 0 To _BD.Height - 1
                        If _BMPEx._GetPixelEx(_BD, x, y).GetBrightness <> 0 Then
                            _Right = x
                            Exit Do
                        End If
                    Next
                Next
                Exit Do
            Loop
            _BMPEx._EndAccess(_SrcBMP, _BD)
            ' The bounds are the first and last lit rows and columns, both kept. If no pixel is lit,
            ' every bound stays -1 and the result is one transparent pixel.
            Dim _W As Integer = _Right - _Left + 1
            ' Example: lit rows 5 to 94 and lit columns 10 to 209 give a 200x90 result copied from
            ' the point 10,5.
            Dim _H As Integer = _Bottom - _Top + 1
            _DstBMP = New Bitmap(_W, _H)
            Using _g As Graphics = Graphics.FromImage(_DstBMP)
                _g.Clear(Color.Transparent)
                _g.DrawImage(_SrcBMP, New Rectangle(0, 0, _W, _H), New Rectangle(_Left, _Top, _W, _H), GraphicsUnit.Pixel)
            End Using
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return _DstBMP

    End Function
    ''' <summary>
    ''' Rebuilds the text layer. It draws _RqStr through _BMPEx._GetStrBMP, turns it by _RotDegT,
    ''' trims it to the drawn pixels, shows it in the third picture box and merges. With no text,
    ''' the layer and its picture are cleared before the merge.
    ''' </summary>
    Public Sub _MakeTxt()

        Try
            With _FormMain
                If _RqStr = "" Then
                    _TxtBMP = Nothing
                Else
                    _TxtBMP = _BMPEx._GetStrBMP(_RqStr, 0)
                End If
                ' 描く文字が無ければ文字レイヤーを消す
                If _TxtBMP Is Nothing Then
                    _RotTxtBMP = Nothing
                    ._PBSrc(._PB3, Nothing)
                Else
                    ' 対角線の正方形の中心で回し、描かれた範囲だけを切り出す
                    Dim _W As Integer = _TxtBMP.Width
                    Dim _H As Integer = _TxtBMP.Height
                    ' A square with the text's diagonal as its side holds the text at any angle.
                    ' Example: 300x100 text gives ceil(316.2) + 2 = 319.
                    Dim _Dia As Integer = CInt(Math.Ceiling(Math.Sqrt(_W * _W + _H * _H))) + 2
                    Using _TrnBMP As New Bitmap(_Dia, _Dia)
                        Using _g As Graphics = Graphics.FromImage(_TrnBMP)
                            _g.InterpolationMode = InterpolationMode.HighQualityBicubic
                            _g.TranslateTransform(_Dia \ 2, _Dia \ 2)
                            _g.RotateTransform(_RotDegT)
                            _g.DrawImage(_TxtBMP, -(_W \ 2), -(_H \ 2), _W, _H)
                        End Using
                        ' _MesureStr leaves out the last drawn column and row, so one is added back.
                        Dim _Rct As Rectangle = _BMPEx._MesureStr(_TrnBMP, 0)
                        _RotTxtBMP = _TrnBMP.Clone(New Rectangle(_Rct.X, _Rct.Y, _Rct.Width + 1, _Rct.Height + 1), PixelFormat.Format32bppArgb)
                    End Using
                    ._PBSrc(._PB3, _RotTxtBMP)
                End If
            End With
            _MrgBMP()
        Catch ex As Exception
            _LogOut(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Applies a text up-down control, chosen by its full name. Edge width, font size and turn need
    ''' the text drawn again; place, zoom and opacity need only a new merge. A font size change
    ''' rebuilds the font with _MakFnt before the text is drawn again. Other names change nothing.
    ''' </summary>
    Public Sub _UD_Txt_Work(ByVal _UD As OzUD.OzUD)

        Try
            Dim _Val As Integer = CInt(_UD.Value)
            Select Case _UD.Name
                Case "_UD_EdgWid"
                    _RqEdgW = _Val
                    _MakeTxt()
                Case "_UD_FontSize"
                    _RqFntSiz = _Val
                    _FormMain._MakFnt()
                    _MakeTxt()
                Case "_UD_RotDeg3"
                    _RotDegT = _Val
                    _MakeTxt()
                Case "_UD_LocX3"
                    _MrgLoc3.X = _Val
                    _MrgBMP()
                Case "_UD_LocY3"
                    _MrgLoc3.Y = _Val
                    _MrgBMP()
                Case "_UD_Zoom3"
                    _Zm3 = _Val
                    _MrgBMP()
                Case "_UD_Opa3"
                    _Opa3 = _Val
                    _MrgBMP()
            End Select
        Catch ex As Exception
            _LogOut(ex)
        End Try

    End Sub
    Public Sub _LogOut(ByVal _OutEx As Exception)

        Debug.WriteLine(_OutEx.ToString)
        ' The log is opened without append, so only the most recent exception is kept. The
        ' relative name resolves against the current working directory, not the startup folder.
        ' A log that cannot be written is closed and left, so nothing escapes into the caller's Catch.
        Try
            Using _sw As New StreamWriter("Err.log", False, System.Text.Encoding.GetEncoding(932))
                _sw.WriteLine(Now.ToString)
                _sw.WriteLine(_OutEx.ToString)
            End Using
        Catch ex As Exception
            Debug.WriteLine(ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Everything the pipeline knows about one image: the settings from its controls and the
    ''' results of each stage. As a structure, it is copied on assignment, but the Bitmap,
    ''' GraphicsPath and Region members are shared by reference between copies. _ClipRect is in the
    ''' turned picture's pixels, _RotClipRect is the turned shape's bounds there, and _Zoom and _Opa
    ''' are percentages.
    ''' </summary>
    Public Structure _StrcFileAtr
        Public _SrcType As Integer
        Public _OrgBMP As Bitmap
        Public _FileName As String
        Public _OrgSize As Size
        Public _ColType As Integer
        Public _UseTransCol As Boolean
        Public _UseGrySclCol As Boolean
        Public _UseMonoCol As Boolean
        Public _UseBlnkCol As Boolean
        Public _TrnsCol As Color
        Public _GrySclCol As Color
        Public _MonoCol As Color
        Public _BlnkCol As Color
        Public _RotType As Integer
        Public _RotDeg As Integer
        Public _TrimType As Integer
        Public _ClipRect As Rectangle
        Public _RotClipRect As Rectangle
        Public _ClipImg As Bitmap
        Public _ClipLineImg As Bitmap
        Public _InDia As Integer
        Public _RotClipDeg As Integer
        Public _ClipPoly() As PointF
        Public _ClipGP As GraphicsPath
        Public _ClipRgn As Region
        Public _KeepAsp As Boolean
        Public _MrgLoc As Point
        Public _Zoom As Integer
        Public _Opa As Integer
    End Structure
    ''' <summary>
    ''' _FileAtr1 and _FileAtr2 are the stored state of images 1 and 2. A method that changes a copy
    ''' must assign it back here, as _UD_Work and _SetImg do.
    ''' </summary>
    Public _FileAtr1 As New _StrcFileAtr
    Public _FileAtr2 As New _StrcFileAtr

    ''' <summary>
    ''' Rows are the input channels R, G, B and A plus the constant term, and columns are the output
    ''' channels. Every output colour channel thus gets R*r + G*g + B*b, and alpha passes through.
    ''' </summary>
    Public _ME()() As Single = _
        New Single()() _
            { _
               New Single() { _
                             R, _
                             R, _
                             R, _
                             0, _
                             0}, _
               New Single() { _
                             G, _
                             G, _
                             G, _
                             0, _
                             0}, _
               New Single() { _
                             B, _
                             B, _
                             B, _
                             0, _
                             0}, _
               New Single() { _
                             0, _
                             0, _
                             0, _
                             1, _
                             0}, _
               New Single() { _
                             0, _
                             0, _
                             0, _
                             0, _
                             1}}
    Public _CM As New ColorMatrix(_ME)
    Public _IA As New ImageAttributes

    Public _Q_PB As New Queue(Of Integer)
    Public _LockObj1 As New Object
    Public _LockObj2 As New Object
    ''' <summary>
    ''' Builds _OutBMP from the clipped images and the text layer. It applies the placement of
    ''' _RqCmbiType, each layer's zoom, opacity and move, and the output back colour, then reports
    ''' the size to the output controls and shows the result.
    ''' </summary>
    Public Sub _MrgBMP()

        Try
            ' _SetImg can run off the form thread. The merge then runs on the form thread through
            ' Invoke, because it writes to the output tab's controls.
            If _FormMain.InvokeRequired Then
                _FormMain.Invoke(New _Dlg(AddressOf _MrgBMP))
                Exit Sub
            End If
            ' Layers 0 and 1 are images 1 and 2, layer 2 is the text. An image takes part when it
            ' has a file name and a clip image, as the move boxes require; the text when there is
            ' text. Without any image there is nothing to merge.
            Dim _Img() As Bitmap = {_FileAtr1._ClipImg, _FileAtr2._ClipImg, _RotTxtBMP}
            Dim _Use() As Boolean = {_FileAtr1._FileName <> "" AndAlso _Img(0) IsNot Nothing,
                                     _FileAtr2._FileName <> "" AndAlso _Img(1) IsNot Nothing,
                                     _RqStr <> "" AndAlso _Img(2) IsNot Nothing}
            If _Use(0) = False AndAlso _Use(1) = False Then Exit Sub
            Dim _Zm() As Integer = {_FileAtr1._Zoom, _FileAtr2._Zoom, _Zm3}
            Dim _Opa() As Integer = {_FileAtr1._Opa, _FileAtr2._Opa, _Opa3}
            Dim _Loc() As Point = {_FileAtr1._MrgLoc, _FileAtr2._MrgLoc, _MrgLoc3}
            Dim _Rct(2) As Rectangle
            For i As Integer = 0 To 2
                ' Zoom and opacity are percentages. They are 0 until the settings are read, and
                ' then the designer's 100 stands in. A 400x300 image at zoom 50 is drawn 200x150.
                If _Zm(i) = 0 Then _Zm(i) = 100
                If _Opa(i) = 0 Then _Opa(i) = 100
                If _Use(i) = True Then
                    _Rct(i).Size = New Size(CInt(_Img(i).Width * _Zm(i) / 100), CInt(_Img(i).Height * _Zm(i) / 100))
                End If
            Next
            ' 0 2を右に結合, 1 2を下に結合, 2 2を重ねる, 3 2を左に結合, 4 2を上に結合, 5 1を重ねる.
            ' Both overlay types leave both images at 0,0. A missing image has no size, so the
            ' other one stays at 0,0.
            Select Case _RqCmbiType
                Case 0
                    ' Example for type 0: images of 400x300 and 200x200 put image 2 at 400,0,
                    ' which gives a 600x300 canvas.
                    _Rct(1).X = _Rct(0).Width
                Case 1
                    _Rct(1).Y = _Rct(0).Height
                Case 3
                    _Rct(0).X = _Rct(1).Width
                Case 4
                    _Rct(0).Y = _Rct(1).Height
            End Select
            ' Each layer is then moved by its X, Y. The canvas holds the placed images and the
            ' point 0,0, so a move to the left or up widens it. The text is drawn over the images
            ' and is cut off at the canvas edge.
            Dim _Cnv As Rectangle = Rectangle.Empty
            For i As Integer = 0 To 2
                ' Example: in the case above, moving image 1 by -50,0 places it at -50,0, so the
                ' canvas runs from -50 to 600 and is 650 wide. After the shift below, image 1 is
                ' at 0,0, image 2 at 450,0, and _MrgOrg(0) is 50,0.
                _Rct(i).Offset(_Loc(i))
                If i < 2 AndAlso _Use(i) = True Then
                    _Cnv = Rectangle.Union(_Cnv, _Rct(i))
                End If
            Next
            ' A new bitmap replaces _OutBMP on every merge, so _Fix and _Wrt save whatever the
            ' last merge made.
            _OutBMP = New Bitmap(_Cnv.Width, _Cnv.Height)
            Using _g As Graphics = Graphics.FromImage(_OutBMP)
                _g.Clear(_RqOutBackCol)
                _g.InterpolationMode = InterpolationMode.HighQualityBicubic
                ' Image 2 is drawn over image 1, except for 1を重ねる. The text comes last.
                Dim _Ord() As Integer = {0, 1, 2}
                If _RqCmbiType = 5 Then
                    _Ord = New Integer() {1, 0, 2}
                End If
                For Each i As Integer In _Ord
                    If _Use(i) = True Then
                        ' The opacity scales the alpha channel: 100 is opaque.
                        Dim _OpaCM As New ColorMatrix
                        ' Example: opacity 40 multiplies each pixel's alpha by 0.4, so an opaque
                        ' pixel is drawn at alpha 102.
                        _OpaCM.Matrix33 = _Opa(i) / 100.0F
                        Using _OpaIA As New ImageAttributes
                            _OpaIA.SetColorMatrix(_OpaCM)
                            _Rct(i).Offset(-_Cnv.X, -_Cnv.Y)
                            ' Where the layer's X, Y = 0, 0 lies on the output, for the moves drawn on it.
                            _MrgOrg(i) = New Point(_Rct(i).X - _Loc(i).X, _Rct(i).Y - _Loc(i).Y)
                            _g.DrawImage(_Img(i), _Rct(i), 0, 0, _Img(i).Width, _Img(i).Height, GraphicsUnit.Pixel, _OpaIA)
                        End Using
                    End If
                Next
            End Using
            _RqOutW = _OutBMP.Width
            _RqOutH = _OutBMP.Height
            With _FormMain
                ' The size boxes keep to their own range (10 to 9999); _RqOutW and _RqOutH hold
                ' the real size.
                ._UD_OutW.Value = Math.Min(Math.Max(_RqOutW, ._UD_OutW.Minimum), ._UD_OutW.Maximum)
                ._UD_OutH.Value = Math.Min(Math.Max(_RqOutH, ._UD_OutH.Minimum), ._UD_OutH.Maximum)
                ._PBSrc(._PB4, _OutBMP)
                ._DspMrgSize()
            End With
        Catch ex As Exception
            _LogOut(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Sends _OutBMP to the target chosen in the output format box. 0 is JPEG at the quality box's
    ''' value, 1 BMP, 2 GIF and 3 PNG, all saved to the path in the output file box; 4 is the
    ''' clipboard and 5 the desktop wallpaper. Only the file targets reach the final status message,
    ''' and any other index does nothing.
    ''' </summary>
    Public Sub _Wrt()
        Try
            Dim _DesktopKey As Microsoft.Win32.RegistryKey
            If _FormMain._CbBx_OutFmt.SelectedIndex = 0 Then
                Dim _encParams As New EncoderParameters(1)
                _encParams.Param(0) = New EncoderParameter(System.Drawing.Imaging.Encoder.Quality, _
            Convert.ToInt32(_FormMain._UD_WrtQty.Value)) 'quality=[0-100] 100 is the best
                ' The JPEG encoder is found by its MIME type among the installed encoders, because
                ' Save with a quality parameter needs the codec object.
                Dim _Codecs As ImageCodecInfo() = ImageCodecInfo.GetImageEncoders
                Dim _Code As ImageCodecInfo
                For Each _Code In _Codecs
                    If _Code.MimeType = "image/jpeg" Then
                        _OutBMP.Save(_FormMain._TB_File4.Text, _Code, _encParams)
                        Exit For
                    End If
                Next
            ElseIf _FormMain._CbBx_OutFmt.SelectedIndex = 1 Then
                _OutBMP.Save(_FormMain._TB_File4.Text, System.Drawing.Imaging.ImageFormat.Bmp)
            ElseIf _FormMain._CbBx_OutFmt.SelectedIndex = 2 Then
                _OutBMP.Save(_FormMain._TB_File4.Text, System.Drawing.Imaging.ImageFormat.Gif)
            ElseIf _FormMain._CbBx_OutFmt.SelectedIndex = 3 Then
                _OutBMP.Save(_FormMain._TB_File4.Text, System.Drawing.Imaging.ImageFormat.Png)
            ElseIf _FormMain._CbBx_OutFmt.SelectedIndex = 4 Then
                ' SetDataObject with True keeps the picture on the clipboard after the program
                ' exits.
                Clipboard.SetDataObject(_OutBMP, True)
                _FormMain._StsMsg.Text = "クリップボードに出力しました"
                Exit Sub
            ElseIf _FormMain._CbBx_OutFmt.SelectedIndex = 5 Then
                Dim _Src_WIDTH As Integer = _ScrnBMP.Width
                Dim _Src_HEIGHT As Integer = _ScrnBMP.Height
                Dim _OutSIZE As New Size(_Src_WIDTH, _Src_HEIGHT)
                ' The output is fitted inside the screen's working area, keeping its aspect ratio.
                ' Example: 2000x1000 on a 1920x1040 area is wider, so it becomes 1920x960, while
                ' 1000x1000 becomes 1040x1040.
                If _OutBMP.Width / _OutBMP.Height > _Src_WIDTH / _Src_HEIGHT Then
                    _OutSIZE.Height = CInt(_OutBMP.Height * _Src_WIDTH / _OutBMP.Width)
                Else
                    _OutSIZE.Width = CInt(_OutBMP.Width * _Src_HEIGHT / _OutBMP.Height)
                End If
                ' The scaled copy is saved at 96 dpi. (It does not take the output's resolution:
                ' drawing to a given size ignores it, and a new Bitmap under Mono has 0 dpi, which
                ' SetResolution refuses.)
                Using _Big As New Bitmap(_OutSIZE.Width, _OutSIZE.Height)
                    Using _BigGraph As Graphics = Graphics.FromImage(_Big)
                        _BigGraph.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                        _BigGraph.DrawImage(_OutBMP, 0, 0, _Big.Width, _Big.Height)
                    End Using
                    _Big.SetResolution(96, 96)
                    _Big.Save(Path.Combine(_StrUp, "Work", "Kabegami.bmp"), Imaging.ImageFormat.Bmp)
                End Using
                ' A style of "0" with tiling "0" shows the picture centred and untiled, at the
                ' fitted size made above.
                _DesktopKey = Registry.CurrentUser.OpenSubKey("Control Panel\Desktop", True)
                If _DesktopKey Is Nothing = False Then
                    _DesktopKey.SetValue("Wallpaperstyle", "0")
                    _DesktopKey.SetValue("TileWallpaper", "0")
                    _DesktopKey.Close()
                End If
                ' Sets the saved file as the wallpaper. With the two flags, the change is written
                ' to the profile and sent to running programs.
                SystemParametersInfo(SPI_SETDESKWALLPAPER, 0, _StrUp & "\Work\Kabegami.bmp", SPIF_UPDATEINIFILE Or SPIF_SENDWININICHANGE)
                _FormMain._StsMsg.Text = "壁紙に設定しました"
                Exit Sub
            Else
                Exit Sub
            End If
            _FormMain._StsMsg.Text = _FormMain._TB_File4.Text & "に出力しました"
        Catch ex As Exception
            _LogOut(ex)
        End Try

    End Sub
End Module
