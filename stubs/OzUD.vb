' Stand-in for the outside up-down control OzUD (skeleton).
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
    End Class
End Namespace
