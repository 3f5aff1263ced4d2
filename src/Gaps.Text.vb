' TEMPORARY skeleton (issue 5): move each member into Module1.vb / BitmapEx.vb with its real body, then delete this file.
Partial Module Module1
    Public Sub _MakeTxt()
    End Sub
    Public Sub _UD_Txt_Work(ByVal _UD As OzUD.OzUD)
    End Sub
End Module
Partial Public Class BitmapEx
    Public Function _GetStrBMPSub(ByVal _Text As String, ByRef _Rct As Rectangle, ByVal _ItmNo As Integer, ByVal _Mes As Boolean) As Bitmap
        Return Nothing
    End Function
End Class
