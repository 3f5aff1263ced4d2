Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Partial Public Class BitmapEx
    Dim _PxFmt As PixelFormat
    Dim _PxSize As Integer
    Dim _BMPData As BitmapData

    ''' <summary>
    ''' Locks the whole bitmap for reading and writing in its own format. Every call needs a
    ''' matching _EndAccess.
    ''' </summary>
    Public Function _BeginAccess(ByVal _BMP As Bitmap) As BitmapData
        Try
            _PxFmt = _BMP.PixelFormat
            ' Bytes per pixel from the format's bit count, e.g. 32 bits gives 4 and 24 bits gives
            ' 3. _GetPixelEx and _SetPixelEx use this value, so _BeginAccess must run first.
            _PxSize = CInt(System.Drawing.Bitmap.GetPixelFormatSize(_PxFmt) / 8)
            _BMPData = _BMP.LockBits(New Rectangle(0, 0, _BMP.Width, _BMP.Height), ImageLockMode.ReadWrite, _PxFmt)
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return _BMPData
    End Function

    Public Sub _EndAccess(ByVal _BMP As Bitmap, ByVal _BMPData As BitmapData)
        Try
            If _BMPData IsNot Nothing Then
                _BMP.UnlockBits(_BMPData)
                _BMPData = Nothing
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Public Function _GetPixelEx(ByVal _BMPData As BitmapData, ByVal _X As Integer, ByVal _Y As Integer) As System.Drawing.Color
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
        Dim StrBMP As Bitmap = Nothing
        Try
            Dim MesBMP As Bitmap
            Dim MesRct As Rectangle = New Rectangle(0, 0, 1, 1)
            ' If the pass with True returns Nothing, the second pass is skipped and Nothing is
            ' returned.
            MesBMP = _GetStrBMPSub(_Text, MesRct, _ItmNo, True)
            If MesBMP Is Nothing Then Return Nothing
            StrBMP = _GetStrBMPSub(_Text, MesRct, _ItmNo, False)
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
            If _MesBMP Is Nothing Then Return Nothing

            Dim Col As Color
            Dim BMPWidth As Integer = _MesBMP.Width
            Dim BMPHeight As Integer = _MesBMP.Height
            Dim OrgX As Integer = BMPWidth
            Dim DestX As Integer = -1
            Dim OrgY As Integer = BMPHeight
            Dim DestY As Integer = -1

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
