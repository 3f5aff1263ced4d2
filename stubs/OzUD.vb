' Stand-in for the outside up-down control OzUD: a NumericUpDown that carries the designer's other settings.
Namespace OzUD
    Public Class OzUD
        Inherits NumericUpDown
        Public Enum EnumInputType
            JustNumber
            Number
            RoR
            [Integer]
        End Enum
        Public Enum ENumValueOnEnter
            None
            NoUse
            Color
            Text
        End Enum
        Public Enum ENumCulletPosOnEnter
            None
            ColumnZero
            AllSelect
            NoSelection
        End Enum
        ' Set by the designer only.
        Public Property AutoSizeMode As AutoSizeMode
        Public Property AddButtonColor As Color
        Public Property AllowKeyInput As Boolean
        Public Property AutoIncrement As Boolean
        Public Property CulletPositionOnEnter As ENumCulletPosOnEnter
        Public Property InputType As EnumInputType
        Public Property InsertMode As Boolean
        Public Property IntDate As UShort
        Public Property IntTime As UShort
        Public Property PaddingZeroLength As Integer
        Public Property Preset As Decimal
        Public Property SelectionColor As Color
        Public Property SubButtonColor As Color
        Public Property ValueOnEnter As ENumValueOnEnter

        Public Sub New()
            ' Mono docks the inner text box over the whole control, under the spin buttons, so a
            ' right-aligned value (TextAlign = Right, as the designer sets) is hidden behind them.
            ' Moving the text box to the front of the child list makes the buttons dock first and
            ' the text box fill only the space left of them.
            Dim txt As Control = Nothing
            For Each c As Control In Controls
                If TypeOf c Is TextBox Then txt = c
            Next
            If txt IsNot Nothing Then txt.BringToFront()
            ' A right click on the text box or the spin buttons opens this control's own menu with this
            ' control as its source, as on Windows; Mono would show it with the inner control as source.
            AddHandler _Fwd.Opening, AddressOf _FwdOpening
        End Sub

        Private ReadOnly _Fwd As New ContextMenuStrip

        Public Overrides Property ContextMenuStrip As ContextMenuStrip
            Get
                Return MyBase.ContextMenuStrip
            End Get
            Set(value As ContextMenuStrip)
                MyBase.ContextMenuStrip = value
                For Each c As Control In Controls
                    c.ContextMenuStrip = _Fwd
                    c.ContextMenu = Nothing
                Next
            End Set
        End Property

        ' Under Mono a value typed over the selected text is at times not yet in Value when focus
        ' leaves: take it in before the form's Leave handlers read Value.
        Protected Overrides Sub OnLeave(e As EventArgs)
            ValidateEditText()
            MyBase.OnLeave(e)
        End Sub

        Private Sub _FwdOpening(sender As Object, e As System.ComponentModel.CancelEventArgs)
            e.Cancel = True
            Dim pt As Point = Cursor.Position
            Dim m As Message = Message.Create(Handle, &H7B, Handle, New IntPtr((pt.Y << 16) Or (pt.X And &HFFFF)))
            WndProc(m)
        End Sub
    End Class
End Namespace
