' Stand-in for the outside Susie plug-in loader OzSpi (skeleton).
Namespace OzSPI
    Public Class OzSpi
        Public Sub New(ByVal _Dir As String)
        End Sub
        Public ReadOnly Property CorrespondingType As String()
    End Class
End Namespace
