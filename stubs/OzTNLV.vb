' Stand-in for the outside thumbnail list OzTNLV: a ListView of thumbnails of the picture files in OzDirectory, sorted by name.
Imports System.IO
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
        ' Set by the designer only.
        Public Property OzAutoSaveThumbnail As Boolean
        Public Property OzBackColor As Color
        Public Property OzCheckBox As Boolean
        Public Property OzColorDeapth As ColorDepth
        Public Property OzEnableZip As Boolean
        Public Property OzMultiSelect As Boolean
        Public Property OzSelectedColor As Color

        ''' <summary>Full paths of the selected items, filled when the selection changes.</summary>
        Public Property OzSelectedFile As String()
        ''' <summary>Size of the thumbnails; used when the list is next built.</summary>
        Public Property OzThumbnailSize As Size = New Size(64, 64)

        Private ReadOnly _Exts As String() = {".jpg", ".jpeg", ".bmp", ".png", ".gif"}
        Private _Dir As String

        ''' <summary>Folder listed. Setting it rebuilds the list and raises OzMakeListViewCompleted; Nothing clears the list.</summary>
        Public Property OzDirectory As String
            Get
                Return _Dir
            End Get
            Set(value As String)
                _Dir = value
                Items.Clear()
                Dim il As New ImageList With {.ImageSize = OzThumbnailSize, .ColorDepth = ColorDepth.Depth32Bit}
                Dim old As ImageList = LargeImageList
                LargeImageList = il
                If old IsNot Nothing Then old.Dispose()
                If value Is Nothing Then Return
                Dim files As New List(Of String)
                For Each f As String In Directory.GetFiles(value)
                    If Array.IndexOf(_Exts, Path.GetExtension(f).ToLowerInvariant()) > -1 Then files.Add(f)
                Next
                files.Sort(StringComparer.OrdinalIgnoreCase)
                For Each f As String In files
                    il.Images.Add(_Thumb(f))
                    Items.Add(New ListViewItem(Path.GetFileName(f), il.Images.Count - 1) With {.Tag = f, .ToolTipText = f})
                Next
                RaiseEvent OzMakeListViewCompleted(Me, New OzMakeListViewCompletedEventArgs With {.AllFiles = files.ToArray()})
            End Set
        End Property

        ' The picture fitted and centred in a thumbnail; left blank when the file cannot be read.
        Private Function _Thumb(ByVal _File As String) As Bitmap
            Dim ts As Size = OzThumbnailSize
            Dim bmp As New Bitmap(ts.Width, ts.Height)
            Try
                Using img As Image = Image.FromFile(_File), g As Graphics = Graphics.FromImage(bmp)
                    Dim s As Double = Math.Min(ts.Width / img.Width, ts.Height / img.Height)
                    Dim w As Integer = CInt(img.Width * s), h As Integer = CInt(img.Height * s)
                    g.DrawImage(img, (ts.Width - w) \ 2, (ts.Height - h) \ 2, w, h)
                End Using
            Catch ex As Exception
            End Try
            Return bmp
        End Function

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            Dim sel As New List(Of String)
            For Each it As ListViewItem In SelectedItems
                sel.Add(CStr(it.Tag))
            Next
            OzSelectedFile = sel.ToArray()
            MyBase.OnSelectedIndexChanged(e)
            RaiseEvent OzSelectedIndexChanged(Me, New OzSelectedIndexChangedEventArgs)
        End Sub

        ' The designer turns OwnerDraw on; items are still drawn the standard way (thumbnail and name).
        Protected Overrides Sub OnDrawItem(e As DrawListViewItemEventArgs)
            e.DrawDefault = True
            MyBase.OnDrawItem(e)
        End Sub
    End Class
End Namespace
