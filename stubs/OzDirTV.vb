' Stand-in for the outside folder tree OzDirTreeView (skeleton).
Namespace OzDirTV
    Public Class OzDirectoryChangedEventArgs
        Inherits EventArgs
    End Class
    Public Class OzDirTreeView
        Inherits TreeView
        Public Event OzDirectoryChanged(sender As Object, e As OzDirectoryChangedEventArgs)
        Public Property OzEnableHover As Boolean
        Public Property OzEnableThumb As Boolean
        Public Property OzEnableZip As Boolean
        Public Property OzSelectedDirectory As String
        Public Property OzSelectedDrive As String
    End Class
End Namespace
