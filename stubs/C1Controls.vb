' Stand-ins for ComponentOne's C1Input, C1List and C1Ribbon controls, which no registry here
' serves: each is the Windows Forms control it extends.
Namespace C1Input
    Public Class C1TextBox
        Inherits TextBox
        Implements ISupportInitialize

        Public Property BorderColor As Color

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace C1List
    Public Class C1Combo
        Inherits ComboBox
    End Class
End Namespace

Namespace C1Ribbon
    Public Class C1RibbonForm
        Inherits Form
    End Class
End Namespace
