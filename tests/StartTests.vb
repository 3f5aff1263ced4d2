''' <summary>The program comes up, and the up-downs' context menu works.</summary>
Public Class StartTests
    <Fact>
    Public Sub FormComesUpWithTabsAndFolders()
        ' The form is expected to come up with exactly four tabs.
        Assert.Equal(4, _UI(Function() _FormMain._TC.TabPages.Count))
        Assert.Equal("初期化終了", _StartMsg)
        ' Each name is passed as the assert message, so a failure names the missing subfolder of
        ' _Dir.
        For Each _Sub As String In {"Temp", "Work", "SPI", "Mask"}
            Assert.True(Directory.Exists(Path.Combine(_Dir, _Sub)), _Sub)
        Next
    End Sub

    <Fact>
    Public Sub ContextMenuSetsMaxZeroMin()
        Dim _UD As OzUD.OzUD = _FormMain._UD_LocX2
        For Each _Item As String In {"_MI_Max", "_MI_0", "_MI_Min"}
            Dim _Val As Decimal = _UI(Function()
                                          ' A right click reaches the up-down as WM_CONTEXTMENU.
                                          Dim _Pt As Point = _UD.PointToScreen(New Point(5, 5))
                                          ' For WM_CONTEXTMENU, the lParam carries the screen
                                          ' point with x in the low 16 bits and y in the high 16
                                          ' bits. For example, (100, 200) packs as (200 << 16) Or
                                          ' 100 = 13107300.
                                          Dim _Msg As Message = Message.Create(_UD.Handle, &H7B, _UD.Handle, New IntPtr((_Pt.Y << 16) Or _Pt.X))
                                          ' WndProc is protected, so it is reached through
                                          ' reflection. Invoke dispatches virtually, so any
                                          ' override in the up-down's own class handles the
                                          ' message.
                                          GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(_UD, New Object() {_Msg})
                                          CType(_FormMain._CMS.Items(_Item), ToolStripMenuItem).PerformClick()
                                          ' The menu is closed after each click, so the next item
                                          ' is reached through a fresh right click.
                                          _FormMain._CMS.Close()
                                          Return _UD.Value
                                      End Function)
            ' Case Else covers _MI_Min.
            Select Case _Item
                Case "_MI_Max" : Assert.Equal(_UD.Maximum, _Val)
                Case "_MI_0" : Assert.Equal(0D, _Val)
                Case Else : Assert.Equal(_UD.Minimum, _Val)
            End Select
        Next
    End Sub
End Class
