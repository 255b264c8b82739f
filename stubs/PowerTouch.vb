' Stand-in for the Arcadia.PowerTouch button library, which no package registry serves. Its
' PowerButton is a plain Windows Forms button; the properties that only set its look or sound are
' kept and do nothing more.
Namespace Global.Arcadia.PowerTouch

    Public Class PowerButtonEnum
        Public Enum asdClickSound
            asdNoSound
            asdClickSound_None
        End Enum

        Public Enum asdXPColorScheme
            asdNoXP
            Sand
        End Enum
    End Class

    Public Class PowerButton
        Inherits Button

        Public BorderColor As Color
        Public ClickSound, MouseInSound As PowerButtonEnum.asdClickSound
        Public XPColorScheme As PowerButtonEnum.asdXPColorScheme
    End Class

End Namespace
