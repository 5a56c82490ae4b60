' Plain stand-in for the third-party panel ExtendedDotNET.Controls.Panels.Panel: a Panel that keeps
' the caption, border and gradient values set on it and draws as an ordinary panel.
Imports System.Drawing.Drawing2D

Namespace ExtendedDotNET.Controls
    Public Enum BorderStyle
        Style2003
        ExplorerBar
    End Enum

    Namespace Panels
        Public Class Panel
            Inherits System.Windows.Forms.Panel

            Public Property Border As Boolean
            Public Property BorderColor As Color
            Public Property BorderWidth As Integer
            Public Property Caption As Boolean
            Public Property CaptionBeginColor As Color
            Public Property CaptionEndColor As Color
            Public Property CaptionGradientDirection As LinearGradientMode
            Public Property CaptionHeight As Integer
            Public Property CaptionText As String
            Public Property CaptionTextAlignment As StringAlignment
            Public Property CaptionTextColor As Color
            Public Property GradientDirection As LinearGradientMode
            Public Property GradientEnd As Color
            Public Property GradientStart As Color
            Public Property IconVisible As Boolean
            Public Property PanelIcon As Image
            Public Property Style As Global.ExtendedDotNET.Controls.BorderStyle
            Public Property TextAntialias As Boolean
        End Class
    End Namespace
End Namespace
