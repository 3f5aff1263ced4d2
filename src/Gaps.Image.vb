' TEMPORARY skeleton (issue 3): move each member into Module1.vb with its real body, then delete this file.
Partial Module Module1
    Public Enum _KndTrim
        Original = 0
    End Enum
    Public Function _GetSrc(ByVal _BMP As Bitmap, ByVal _SrcFile As String, ByVal _Tgt As Integer) As Bitmap
        Return Nothing
    End Function
    Public Sub _GetClipBd(ByVal _Tgt As Integer)
    End Sub
    Public Function _ColChg(ByVal _Tgt As Integer, ByVal _FA As _StrcFileAtr, ByVal _SrcBMP As Bitmap) As Bitmap
        Return _SrcBMP
    End Function
    Public Function _BaseRot(ByVal _Tgt As Integer, ByVal _FA As _StrcFileAtr, ByVal _ColBMP As Bitmap) As Bitmap
        Return _ColBMP
    End Function
    Public Function _ClipRot(ByVal _Tgt As Integer, ByRef _FA As _StrcFileAtr, ByVal _RotBMP As Bitmap) As Bitmap
        Return _RotBMP
    End Function
    Public Sub _MakePoly(ByVal _Tgt As Integer)
    End Sub
    Public Sub _MakeRgn(ByVal _Tgt As Integer)
    End Sub
    Public Sub _UD_Work(ByVal _UD As OzUD.OzUD)
    End Sub
End Module
