' TEMPORARY skeleton (issue 6): move each member into Module1.vb with its real body, then delete this file.
Partial Module Module1
    Public Sub _ReadIni()
        _FormMain.Invoke(New _Dlg(AddressOf _FormMain._SetCtrl))
        _IniDone = True
    End Sub
End Module
