' Stand-in for the maker's numeric up-down library OzUD, which can't be had here.
' It is the framework's NumericUpDown, raising ValueChanged with OzUD's own event arguments
' and taking typed digits at once; the maker's other settings are kept as they are set.
Namespace OzUD

    Public Class ValueChangedEventArgs
        Inherits EventArgs
    End Class

    Public Class OzUD
        Inherits NumericUpDown

        Public Enum ENumCulletPosOnEnter
            Head
            Tail
        End Enum
        Public Enum EnumInputType
            Numeric
        End Enum
        Public Enum ENumValueOnEnter
            None
        End Enum

        Public Shadows Event ValueChanged(ByVal sender As Object, ByVal e As ValueChangedEventArgs)

        Protected Overrides Sub OnValueChanged(ByVal e As EventArgs)
            MyBase.OnValueChanged(e)
            RaiseEvent ValueChanged(Me, New ValueChangedEventArgs)
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Dim Typed As Decimal
            If Decimal.TryParse(Text, Typed) AndAlso Typed >= Minimum AndAlso Typed <= Maximum Then Value = Typed
        End Sub

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            ' Mono lays the text box under the up and down buttons; it ends where they begin.
            Controls(1).Width = Controls(0).Left
        End Sub

        Public Shadows Property AutoSizeMode As AutoSizeMode
        Public Property AddButtonColor As Color
        Public Property SubButtonColor As Color
        Public Property SelectionColor As Color
        Public Property AllowKeyInput As Boolean
        Public Property AutoIncrement As Boolean
        Public Property InsertMode As Boolean
        Public Property CulletPositionOnEnter As ENumCulletPosOnEnter
        Public Property InputType As EnumInputType
        Public Property ValueOnEnter As ENumValueOnEnter
        Public Property IntDate As Integer
        Public Property IntTime As Integer
        Public Property PaddingZeroLength As Integer
        Public Property Preset As Decimal
    End Class

End Namespace
