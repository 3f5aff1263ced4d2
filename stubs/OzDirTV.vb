' Stand-in for the outside folder tree OzDirTreeView: a TreeView of the folders under the selected drive, loaded as nodes open.
Imports System.IO
Namespace OzDirTV
    Public Class OzDirectoryChangedEventArgs
        Inherits EventArgs
    End Class
    Public Class OzDirTreeView
        Inherits TreeView
        Public Event OzDirectoryChanged(sender As Object, e As OzDirectoryChangedEventArgs)
        ' Set by the designer only.
        Public Property OzEnableHover As Boolean
        Public Property OzEnableThumb As Boolean
        Public Property OzEnableZip As Boolean

        Private _Drive As String

        ''' <summary>Drive whose folders the tree shows. This machine has no drive letters: every drive, "/" or "\" is the file-system root "/".</summary>
        Public Property OzSelectedDrive As String
            Get
                Return _Drive
            End Get
            Set(value As String)
                _Drive = value
                Dim root As String = "/"
                If Nodes.Count = 1 AndAlso CStr(Nodes(0).Tag) = root Then Return
                Nodes.Clear()
                Nodes.Add(_NewNode(root, root))
            End Set
        End Property

        ''' <summary>Full path of the selected folder. Setting it opens the tree down to that folder and selects it, raising OzDirectoryChanged also when it is already selected; Nothing does nothing.</summary>
        Public Property OzSelectedDirectory As String
            Get
                If SelectedNode Is Nothing Then Return Nothing
                Return CStr(SelectedNode.Tag)
            End Get
            Set(value As String)
                If value Is Nothing Then Return
                If Nodes.Count = 0 Then OzSelectedDrive = value.Substring(0, 1)
                Dim node As TreeNode = Nodes(0)
                For Each part As String In Path.GetFullPath(value).Split(New Char() {"/"c}, StringSplitOptions.RemoveEmptyEntries)
                    _Fill(node)
                    Dim nxt As TreeNode = Nothing
                    For Each c As TreeNode In node.Nodes
                        If c.Text = part Then nxt = c
                    Next
                    If nxt Is Nothing Then Return
                    node.Expand()
                    node = nxt
                Next
                If SelectedNode Is node Then RaiseEvent OzDirectoryChanged(Me, New OzDirectoryChangedEventArgs)
                SelectedNode = node
                node.EnsureVisible()
            End Set
        End Property

        Private Function _NewNode(ByVal _Text As String, ByVal _Dir As String) As TreeNode
            Dim n As New TreeNode(_Text)
            n.Tag = _Dir
            ' A blank child shows the plus sign until the node is opened and filled.
            n.Nodes.Add(New TreeNode)
            Return n
        End Function

        ' Replaces the blank child of a node with its sub-folders, sorted by name.
        Private Sub _Fill(ByVal _Node As TreeNode)
            If _Node.Nodes.Count <> 1 OrElse _Node.Nodes(0).Tag IsNot Nothing Then Return
            _Node.Nodes.Clear()
            Dim dirs As String()
            Try
                dirs = Directory.GetDirectories(CStr(_Node.Tag))
            Catch ex As Exception
                ' A folder that cannot be read shows no sub-folders.
                Return
            End Try
            Array.Sort(dirs, StringComparer.OrdinalIgnoreCase)
            For Each d As String In dirs
                _Node.Nodes.Add(_NewNode(Path.GetFileName(d), d))
            Next
        End Sub

        Protected Overrides Sub OnBeforeExpand(e As TreeViewCancelEventArgs)
            _Fill(e.Node)
            MyBase.OnBeforeExpand(e)
        End Sub

        ' The form sets the folder before the tree has its final size; keep the selected folder in view.
        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            If SelectedNode IsNot Nothing Then SelectedNode.EnsureVisible()
        End Sub

        Protected Overrides Sub OnAfterSelect(e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            RaiseEvent OzDirectoryChanged(Me, New OzDirectoryChangedEventArgs)
        End Sub
    End Class
End Namespace
