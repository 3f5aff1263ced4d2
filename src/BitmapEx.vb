Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Partial Public Class BitmapEx
    ''' <summary>
    ''' Pixel format of the bitmap last locked by _BeginAccess. The same value is passed back to
    ''' LockBits, so the locked data is in the bitmap's own layout.
    ''' </summary>
    Dim _PxFmt As PixelFormat
    ''' <summary>
    ''' Bytes per pixel, set by _BeginAccess and read by _GetPixelEx and _SetPixelEx. These fields
    ''' hold one bitmap's state per instance, so lock only one bitmap at a time, and lock a second
    ''' only after the first is unlocked.
    ''' </summary>
    Dim _PxSize As Integer
    ''' <summary>
    ''' Locked data shared by _BeginAccess and _MesureStr. _EndAccess and the pixel methods take it
    ''' as a parameter instead.
    ''' </summary>
    Dim _BMPData As BitmapData

    ''' <summary>
    ''' Locks the whole bitmap for reading and writing in its own format. Every call needs a
    ''' matching _EndAccess.
    ''' </summary>
    Public Function _BeginAccess(ByVal _BMP As Bitmap) As BitmapData
        Try
            ' A lock that fails returns Nothing, not the data of an earlier, already unlocked bitmap.
            _BMPData = Nothing
            _PxFmt = _BMP.PixelFormat
            ' Bytes per pixel from the format's bit count, e.g. 32 bits gives 4 and 24 bits gives
            ' 3. _GetPixelEx and _SetPixelEx use this value, so _BeginAccess must run first.
            _PxSize = CInt(System.Drawing.Bitmap.GetPixelFormatSize(_PxFmt) / 8)
            ' ReadWrite in the bitmap's own format avoids any conversion. Scan0 then addresses the
            ' bitmap's pixels directly, and writes made through it reach the bitmap when it is
            ' unlocked.
            _BMPData = _BMP.LockBits(New Rectangle(0, 0, _BMP.Width, _BMP.Height), ImageLockMode.ReadWrite, _PxFmt)
        Catch ex As Exception
            ' On failure the error is logged and Nothing is returned.
            _LogOut(ex)
        End Try
        Return _BMPData
    End Function

    Public Sub _EndAccess(ByVal _BMP As Bitmap, ByVal _BMPData As BitmapData)
        Try
            ' Skipping Nothing lets a failed _BeginAccess be followed by _EndAccess without a
            ' second error.
            If _BMPData IsNot Nothing Then
                _BMP.UnlockBits(_BMPData)
                ' The parameter hides the field of the same name and is passed ByVal, so this
                ' clears neither the caller's variable nor the field.
                _BMPData = Nothing
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Public Function _GetPixelEx(ByVal _BMPData As BitmapData, ByVal _X As Integer, ByVal _Y As Integer) As System.Drawing.Color
        ' The default Color has alpha 0. If the read throws, the pixel is logged and returned as
        ' not drawn for _MesureStr.
        Dim Col As Color = Nothing
        Dim _A, _B, _G, _R As Byte
        Dim _Indx As Integer
        Try
            Dim _BasePtr As IntPtr = _BMPData.Scan0

            ' Rows advance by Stride, which can include padding, not by Width times pixel size.
            ' Example: X=2, Y=1, 3-byte pixels and Stride 12 give offset 18.
            _Indx = _X * _PxSize + _BMPData.Stride * _Y
            ' Channels are laid out in memory as B, G, R, then A.
            _B = Marshal.ReadByte(_BasePtr, _Indx + 0)
            _G = Marshal.ReadByte(_BasePtr, _Indx + 1)
            _R = Marshal.ReadByte(_BasePtr, _Indx + 2)
            If _PxSize = 4 Then '32bit
                _A = Marshal.ReadByte(_BasePtr, _Indx + 3)
                ' FromArgb takes alpha first, then red, green and blue, which reorders the bytes
                ' read in memory order.
                Col = Color.FromArgb(_A, _R, _G, _B)
            Else
                ' Pixels without an alpha byte come back fully opaque, so every pixel of such an
                ' image counts as drawn in _MesureStr.
                Col = Color.FromArgb(_R, _G, _B)
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return Col
    End Function

    ''' <summary>
    ''' Writes use the same offset and B, G, R, A order as _GetPixelEx. For 3-byte pixels the
    ''' color's alpha is dropped.
    ''' </summary>
    Public Sub _SetPixelEx(ByRef _BMPData As BitmapData, ByVal _X As Integer, ByVal _Y As Integer, ByVal _Col As System.Drawing.Color)
        Try
            Dim _BasePtr As IntPtr = _BMPData.Scan0

            Dim _Indx As Integer = _X * _PxSize + _BMPData.Stride * _Y
            Marshal.WriteByte(_BasePtr, _Indx + 0, _Col.B)
            Marshal.WriteByte(_BasePtr, _Indx + 1, _Col.G)
            Marshal.WriteByte(_BasePtr, _Indx + 2, _Col.R)
            If _PxSize = 4 Then '32bit
                Marshal.WriteByte(_BasePtr, _Indx + 3, _Col.A)
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    '文字列を描画したBitmap返す。ItmNoは文字列アイテム
    Public Function _GetStrBMP(ByVal _Text As String, ByVal _ItmNo As Integer) As Bitmap
        ' Two passes: the first draws on an oversized bitmap to find the drawn area, and the
        ' second redraws into a bitmap cut to that area.
        Dim StrBMP As Bitmap = Nothing
        Try
            Dim MesBMP As Bitmap
            Dim MesRct As Rectangle = New Rectangle(0, 0, 1, 1)
            ' If the pass with True returns Nothing, the second pass is skipped and Nothing is
            ' returned.
            MesBMP = _GetStrBMPSub(_Text, MesRct, _ItmNo, True)
            If MesBMP Is Nothing Then Return Nothing
            ' MesRct now holds the area measured in the first pass. The second pass uses it for
            ' size and offset, so no settings may change between the two calls.
            StrBMP = _GetStrBMPSub(_Text, MesRct, _ItmNo, False)
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return StrBMP
    End Function

    '---------------------------------------------------------------------------------------
    '    機能:文字列を文字タブの設定で描画したBitmapを返す
    '    機能説明:_Mes=Trueでは広いBitmapに描き、描かれた範囲を_MesureStrで測って_Rctに返す。
    '             _Mes=Falseでは測った範囲の大きさのBitmapに同じ位置関係で描く
    '  引数:    _Text                   String       描く文字列（改行で複数行）
    '           _Rct                    Rectangle    描かれた範囲
    '           _ItmNo                  Integer      文字列アイテム
    '           _Mes                    Boolean      測定用に描くか
    '  戻り値:  Bitmap                  Bitmap       描いたBitmap　何も描かれなければNothing
    '---------------------------------------------------------------------------------------
    Public Function _GetStrBMPSub(ByVal _Text As String, ByRef _Rct As Rectangle, ByVal _ItmNo As Integer, ByVal _Mes As Boolean) As Bitmap
        Dim StrBMP As Bitmap = Nothing
        Try
            ' A set _RqFont takes priority. Otherwise a generic sans-serif font is built from
            ' _RqFntSiz and the bold and italic flags.
            Dim Fnt As Font = _RqFont
            If Fnt Is Nothing Then
                Dim Sty As FontStyle = FontStyle.Regular
                If _RqBold Then Sty = Sty Or FontStyle.Bold
                If _RqIta Then Sty = Sty Or FontStyle.Italic
                Fnt = New Font(FontFamily.GenericSansSerif, _RqFntSiz, Sty)
            End If
            ' 新しいBitmapの解像度(96dpi)での文字の大きさと行の間隔
            Dim Em As Single = Fnt.SizeInPoints * 96 / 72
            Dim LH As Single = Fnt.GetHeight(96)
            ' CRLF is first turned into LF so both line endings split the same way. Text with no
            ' line break yields one line, and empty text yields one empty line.
            Dim Lines() As String = _Text.Replace(vbCrLf, vbLf).Split(CChar(vbLf))
            Dim LPs(Lines.Length - 1) As GraphicsPath
            Dim Lens(Lines.Length - 1) As Single
            Dim MaxLen As Single = 0
            Using GP As New GraphicsPath
                For I As Integer = 0 To Lines.Length - 1
                    LPs(I) = New GraphicsPath
                    If _RqVirt Then
                        ' 縦書き: 一文字ずつ下へ、行の幅の中央に並べる
                        For J As Integer = 0 To Lines(I).Length - 1
                            Using CP As New GraphicsPath
                                ' Each character starts one line height lower than the previous
                                ' one. Its bounds are then used to center it.
                                CP.AddString(Lines(I)(J).ToString, Fnt.FontFamily, CInt(Fnt.Style), Em, New PointF(0, J * LH), StringFormat.GenericDefault)
                                Dim CB As RectangleF = CP.GetBounds
                                ' Centers the glyph within a column LH wide. With LH 20 and glyph
                                ' bounds X 3 and width 10, the shift is 2, so the glyph spans 5 to
                                ' 15.
                                CP.Transform(New Matrix(1, 0, 0, 1, (LH - CB.Width) / 2 - CB.X, 0))
                                ' Characters with no outline, such as spaces, add nothing but
                                ' still take up their row.
                                If CP.PointCount > 0 Then LPs(I).AddPath(CP, False)
                            End Using
                        Next
                        ' A vertical line's length counts every character as one line height,
                        ' drawn or not.
                        Lens(I) = Lines(I).Length * LH
                    Else
                        LPs(I).AddString(Lines(I), Fnt.FontFamily, CInt(Fnt.Style), Em, New PointF(0, I * LH), StringFormat.GenericDefault)
                        ' A horizontal line's length is the right edge of its outline, measured
                        ' from x 0.
                        Lens(I) = LPs(I).GetBounds.Right
                    End If
                    MaxLen = Math.Max(MaxLen, Lens(I))
                Next
                ' 揃え 0:左(上) 1:中央 2:右(下)。縦書きの行は右から左へ並べる
                Dim Ali As Single = 0
                ' Ali becomes 0.5 for center and 1 for right or bottom. Any other value keeps left
                ' alignment.
                If _RqAli = 1 OrElse _RqAli = 2 Then Ali = _RqAli / 2.0F
                For I As Integer = 0 To Lines.Length - 1
                    ' Example: with MaxLen 100, a line of length 60 and center alignment, the line
                    ' moves 20 along its writing direction.
                    Dim Sft As Single = (MaxLen - Lens(I)) * Ali
                    If _RqVirt Then
                        LPs(I).Transform(New Matrix(1, 0, 0, 1, (Lines.Length - 1 - I) * LH, Sft))
                    Else
                        LPs(I).Transform(New Matrix(1, 0, 0, 1, Sft, 0))
                    End If
                    If LPs(I).PointCount > 0 Then GP.AddPath(LPs(I), False)
                    LPs(I).Dispose()
                Next

                ' Bounds of all lines together, with shifts applied. Both passes compute the same
                ' value from the same text and settings.
                Dim Bnd As RectangleF = GP.GetBounds
                ' 縁付は塗りの下に倍の太さで描き、文字の外へ_RqEdgWだけ出す
                Dim EdgW As Single = _RqEdgW
                ' In type 1 the fill covers the inner half of the stroke, so doubling the width
                ' leaves _RqEdgW visible outside the glyphs.
                If _RqDrawType = 1 Then EdgW = _RqEdgW * 2
                Dim Sh As Single = Em / 10                                      ' 影のずれ
                Dim Box As RectangleF = RectangleF.Inflate(Bnd, Em / 4 + EdgW / 2, Em / 4 + EdgW / 2) ' 枠と背景
                ' Margin around the text in the measuring bitmap. Example: Em 16 and _RqEdgW 2
                ' give 24.
                Dim Pad As Integer = CInt(Em + _RqEdgW * 2) + 4
                ' Moves the text's bounds so their top-left corner lands at (Pad, Pad) on the
                ' bitmap.
                Dim OrgX As Single = Pad - Bnd.X
                Dim OrgY As Single = Pad - Bnd.Y
                Dim DrwBMP As Bitmap
                If _Mes Then
                    ' A new Bitmap of this size is 32-bit ARGB and fully transparent. _PxSize is
                    ' therefore 4, and the alpha test in _MesureStr can find what was drawn.
                    DrwBMP = New Bitmap(CInt(Bnd.Width) + Pad * 2, CInt(Bnd.Height) + Pad * 2)
                Else
                    ' _MesureStr leaves out the last drawn column and row, so one is added back.
                    DrwBMP = New Bitmap(_Rct.Width + 1, _Rct.Height + 1)
                    ' The first pass found the drawn area at _Rct.X and _Rct.Y. Subtracting them
                    ' moves that corner to (0, 0) on the smaller bitmap.
                    OrgX -= _Rct.X
                    OrgY -= _Rct.Y
                End If
                Dim Col1 As Color = _RqFntCol1
                Dim Col2 As Color = _RqFntCol2
                If _RqDrawType = 3 Then
                    ' ウォーターマーク: 透けて見える塗り
                    Col1 = Color.FromArgb(Col1.A \ 2, Col1)
                    Col2 = Color.FromArgb(Col2.A \ 2, Col2)
                End If
                Using G As Graphics = Graphics.FromImage(DrwBMP),
                    Br As Brush = If(_RqGrad < 1, CType(New SolidBrush(Col1), Brush), New LinearGradientBrush(Bnd, Col1, Col2, CType(_RqGrad - 1, LinearGradientMode))),
                    EPn As New Pen(_RqEdgCol, EdgW),
                    SBr As New SolidBrush(Color.Gray),
                    SPn As New Pen(Color.Gray, EdgW)
                    G.SmoothingMode = SmoothingMode.AntiAlias
                    ' All later drawing uses path coordinates, offset by the origin chosen above.
                    G.TranslateTransform(OrgX, OrgY)
                    EPn.LineJoin = LineJoin.Round
                    SPn.LineJoin = LineJoin.Round
                    ' Background and frame are drawn first so the text lies on top. Since they are
                    ' opaque, the measured area includes Box.
                    If _RqBack Then
                        Using BBr As New SolidBrush(_RqStrBakCol)
                            G.FillRectangle(BBr, Box)
                        End Using
                    End If
                    If _RqBox Then
                        Using BPn As New Pen(_RqBoxCol, 2)
                            G.DrawRectangle(BPn, Box.X, Box.Y, Box.Width, Box.Height)
                        End Using
                    End If
                    ' 描画タイプ 0:通常 1:縁付 2:縁のみ 3:ウォーターマーク
                    Dim Drw As Action(Of Brush, Pen) = Sub(B As Brush, P As Pen)
                                                           Select Case _RqDrawType
                                                               Case 1
                                                                   ' The stroke is drawn before the fill so the fill
                                                                   ' hides its inner half.
                                                                   G.DrawPath(P, GP)
                                                                   G.FillPath(B, GP)
                                                               Case 2
                                                                   G.DrawPath(P, GP)
                                                               Case Else
                                                                   ' Types 0 and 3, and any unknown value, only fill
                                                                   ' the glyphs.
                                                                   G.FillPath(B, GP)
                                                           End Select
                                                       End Sub
                    If _RqShadow Then
                        ' The gray shadow is drawn Em/10 right and down before the real text, so
                        ' the text covers it where they overlap. The translation is undone right
                        ' after.
                        G.TranslateTransform(Sh, Sh)
                        Drw(SBr, SPn)
                        G.TranslateTransform(-Sh, -Sh)
                    End If
                    Drw(Br, EPn)
                End Using
                If _Mes Then
                    ' The measured area includes the shadow, background and frame, since all of
                    ' them have alpha above zero.
                    _Rct = _MesureStr(DrwBMP, _ItmNo)
                    ' 何も描かれなければNothingを返し、次の描画はしない
                    If _Rct.Width < 0 Then Return Nothing
                End If
                StrBMP = DrwBMP
            End Using
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return StrBMP
    End Function


    '---------------------------------------------------------------------------------------
    '    機能:与えられたビットイメージの描かれている範囲を計算する
    '    機能説明:Bitmapの操作は重いので高速化に_BMPDataを使う
    '  引数:    _MesBMP                 Bitmap       測定用にロードされたBitmap
    '  戻り値:  Rectangle               Rectangle    文字列のある範囲
    '---------------------------------------------------------------------------------------
    Public Function _MesureStr(ByVal _MesBMP As Bitmap, ByVal _ItmNo As Integer) As Rectangle
        Dim MRct As New Rectangle
        Try
            ' Nothing converts to an empty Rectangle at (0, 0) with zero size, not the negative
            ' size that marks an empty image.
            If _MesBMP Is Nothing Then Return Nothing

            Dim Col As Color
            Dim BMPWidth As Integer = _MesBMP.Width
            Dim BMPHeight As Integer = _MesBMP.Height
            ' Starting values that no pixel can match. If nothing is drawn, Dest stays -1 and Org
            ' stays at the full size.
            Dim OrgX As Integer = BMPWidth
            Dim DestX As Integer = -1
            Dim OrgY As Integer = BMPHeight
            Dim DestY As Integer = -1

            ' Reads every pixel through the locked data rather than Bitmap.GetPixel. It must be
            ' unlocked before the bitmap is used again.
            _BMPData = _BeginAccess(_MesBMP)
            ' A pixel counts as drawn when its alpha is above zero. Each of the four scans stops
            ' at the first row or column that holds one.
            For Y As Integer = 0 To _BMPData.Height - 1
                For X As Integer = 0 To _BMPData.Width - 1
                    Col = _GetPixelEx(_BMPData, X, Y)
                    If Col.A > 0 Then '有る
                        OrgY = Y
                        Exit For
                    End If
                Next X
                ' OrgY starts at the height, so it equals Y only when this row held a drawn pixel.
                If OrgY = Y Then Exit For
            Next Y
            For Y As Integer = _BMPData.Height - 1 To 0 Step -1
                For X As Integer = 0 To _BMPData.Width - 1
                    Col = _GetPixelEx(_BMPData, X, Y)
                    If Col.A > 0 Then '有る
                        DestY = Y
                        Exit For
                    End If
                Next X
                If DestY = Y Then Exit For
            Next Y
            For X As Integer = 0 To _BMPData.Width - 1
                For Y As Integer = 0 To _BMPData.Height - 1
                    Col = _GetPixelEx(_BMPData, X, Y)
                    If Col.A > 0 Then '有る
                        OrgX = X
                        Exit For
                    End If
                Next Y
                If OrgX = X Then Exit For
            Next X
            For X As Integer = _BMPData.Width - 1 To 0 Step -1
                For Y As Integer = 0 To _BMPData.Height - 1
                    Col = _GetPixelEx(_BMPData, X, Y)
                    If Col.A > 0 Then '有る
                        DestX = X
                        Exit For
                    End If
                Next Y
                If DestX = X Then Exit For
            Next X
            ' Unlocks before building the result, so the pixels are free again once this returns.
            _EndAccess(_MesBMP, _BMPData)
            ' Width and height leave out the last drawn column and row, so content in columns 2 to
            ' 5 gives X 2 and width 3. A fully transparent image gives a negative width and
            ' height.
            MRct = New Rectangle(OrgX, OrgY, DestX - OrgX, DestY - OrgY)
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return MRct
    End Function

End Class
