' TEMPORARY skeleton (issue 4): move each member into Module1.vb with its real body, then delete this file.
Partial Module Module1
    Public Sub _MrgBMP()
    End Sub
End Module
