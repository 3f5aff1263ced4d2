' Stand-in, where the OS is not Windows, for the members of System.Windows.Forms.Clipboard the program calls for
' pictures (ContainsImage, GetImage, SetDataObject): Mono's clipboard carries no pictures, so they go through
' Debian's xclip on the X clipboard as image/png. In no namespace, it is found before the project's imports.
Imports System.IO

Public NotInheritable Class Clipboard
    ''' <summary>How long xclip is waited for, in milliseconds.</summary>
    Private Const _Wait As Integer = 5000

    ''' <summary>True when the clipboard offers image/png.</summary>
    Public Shared Function ContainsImage() As Boolean
        Dim _Targets As Byte() = _Read("TARGETS")
        Return _Targets IsNot Nothing AndAlso Text.Encoding.ASCII.GetString(_Targets).Split(ControlChars.Lf).Contains("image/png")
    End Function

    ''' <summary>The clipboard's image/png, or Nothing when xclip gives none.</summary>
    Public Shared Function GetImage() As Image
        Dim _Png As Byte() = _Read("image/png")
        If _Png Is Nothing Then Return Nothing
        Using _ms As New MemoryStream(_Png), _Img As Image = Image.FromStream(_ms)
            Return New Bitmap(_Img)
        End Using
    End Function

    ''' <summary>
    ''' Offers the picture _Data as image/png. xclip reads it to the end of its input, then forks a copy into the
    ''' background that offers it until another program takes the clipboard, past the program's end (as _Copy =
    ''' True asks). That copy keeps xclip's output open, so only xclip itself is waited for, not its output.
    ''' </summary>
    Public Shared Sub SetDataObject(ByVal _Data As Object, ByVal _Copy As Boolean)
        Dim _Png As Byte()
        Using _ms As New MemoryStream
            DirectCast(_Data, Image).Save(_ms, Imaging.ImageFormat.Png)
            _Png = _ms.ToArray
        End Using
        Using _P As Process = Process.Start(New ProcessStartInfo("xclip", "-selection clipboard -t image/png -i") With {.UseShellExecute = False, .RedirectStandardInput = True})
            Dim _Ok As Boolean = _P.StandardInput.BaseStream.WriteAsync(_Png, 0, _Png.Length).Wait(_Wait)
            If _Ok Then _P.StandardInput.Close()
            _Ok = _Ok AndAlso _P.WaitForExit(_Wait) AndAlso _P.ExitCode = 0
            If Not _P.HasExited Then _P.Kill()
            If Not _Ok Then Throw New IOException("xclip がクリップボードに画像を置けませんでした")
        End Using
    End Sub

    ''' <summary>What xclip writes for the clipboard's target _Target, or Nothing when it fails or takes too long.</summary>
    Private Shared Function _Read(ByVal _Target As String) As Byte()
        Using _ms As New MemoryStream, _P As Process = Process.Start(New ProcessStartInfo("xclip", "-selection clipboard -t " & _Target & " -o") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' Read while xclip writes, so that a full pipe cannot stop it.
            Dim _Out As Threading.Tasks.Task = _P.StandardOutput.BaseStream.CopyToAsync(_ms)
            If _Out.Wait(_Wait) AndAlso _P.WaitForExit(_Wait) AndAlso _P.ExitCode = 0 Then Return _ms.ToArray
            If Not _P.HasExited Then _P.Kill()
            Return Nothing
        End Using
    End Function
End Class
