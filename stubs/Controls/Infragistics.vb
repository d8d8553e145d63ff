' Stand-in for the Infragistics Windows Forms controls that Form1 uses, which no package registry
' serves: each class is the plain Windows Forms control it stands for, with only the members that
' Form1 sets.

Namespace Infragistics.Win
    Public Enum UIElementButtonStyle
        [Default]
    End Enum
End Namespace

Namespace Infragistics.Win.Misc
    Public Class UltraButton
        Inherits Button

        Public Property ButtonStyle As UIElementButtonStyle
    End Class
End Namespace

Namespace Infragistics.Win.UltraWinEditors
    Public Class UltraTextEditor
        Inherits TextBox
        Implements System.ComponentModel.ISupportInitialize

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UltraPictureBox
        Inherits PictureBox

        Public Property BorderShadowColor As Color
        Public Property ImageTransparentColor As Color
    End Class
End Namespace
