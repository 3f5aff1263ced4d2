' Stand-in for the outside Susie plug-in loader OzSpi: plug-ins are Windows DLLs and none can load here, so it offers no file type.
Namespace OzSPI
    Public Class OzSpi
        ''' <summary>_Dir is the plug-in folder; nothing in it can load on this machine, so it is not searched.</summary>
        Public Sub New(ByVal _Dir As String)
        End Sub
        ''' <summary>Extensions the loaded plug-ins read: none.</summary>
        Public ReadOnly Property CorrespondingType As String() = New String() {}
    End Class
End Namespace
