' Stand-in for the outside thumbnail list OzTNLV (skeleton).
Namespace OzTNLV
    Public Class OzMakeListViewCompletedEventArgs
        Inherits EventArgs
        Public Property AllFiles As String()
    End Class
    Public Class OzSelectedIndexChangedEventArgs
        Inherits EventArgs
    End Class
    Public Class OzTNLV
        Inherits ListView
        Public Event OzMakeListViewCompleted(sender As Object, e As OzMakeListViewCompletedEventArgs)
        Public Event OzSelectedIndexChanged(sender As Object, e As OzSelectedIndexChangedEventArgs)
        Public Property OzAutoSaveThumbnail As Boolean
        Public Property OzBackColor As Color
        Public Property OzCheckBox As Boolean
        Public Property OzColorDeapth As ColorDepth
        Public Property OzDirectory As String
        Public Property OzEnableZip As Boolean
        Public Property OzMultiSelect As Boolean
        Public Property OzSelectedColor As Color
        Public Property OzSelectedFile As String()
        Public Property OzThumbnailSize As Size
    End Class
End Namespace
