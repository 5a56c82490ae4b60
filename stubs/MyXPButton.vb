' Plain stand-in for the third-party button control MyXPButton.MyXPButton: a Button that keeps the
' style values set on it and draws as an ordinary button.
Namespace MyXPButton
    Public Class emunType
        Public Enum BtnShape
            Rectangle
        End Enum

        Public Enum XPStyle
            Style2
            Style3
            XPExplorer
            XPTaskBar
        End Enum
    End Class

    Public Class MyXPButton
        Inherits Button

        Public Property AdjustImageLocation As Point
        Public Property BtnShape As emunType.BtnShape
        Public Property BtnStyle As emunType.XPStyle
        Public Property ButtonColorA As Color
        Public Property ButtonColorB As Color
    End Class
End Namespace
