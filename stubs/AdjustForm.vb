' Stand-in for the maker's library clsAdjustFormAndControl.AdjustForm, which is not to be had:
' scales forms designed at 1024 x 768 to the primary screen's resolution.
Namespace clsAdjustFormAndControl
    Public Class AdjustForm
        Private Const DESIGN_WIDTH As Double = 1024
        Private Const DESIGN_HEIGHT As Double = 768

        Private Shared Function RatioX() As Double
            Return Screen.PrimaryScreen.Bounds.Width / DESIGN_WIDTH
        End Function

        Private Shared Function RatioY() As Double
            Return Screen.PrimaryScreen.Bounds.Height / DESIGN_HEIGHT
        End Function

        Public Shared Function AdjustSizeByScreenResolution(ByVal designSize As Size) As Size
            Return New Size(CInt(designSize.Width * RatioX()), CInt(designSize.Height * RatioY()))
        End Function

        ''' <summary>Moves and resizes every control of the form, nested ones included.</summary>
        Public Shared Sub AdjustControlByScreenResolution(ByVal frm As Form)
            AdjustChildren(frm)
        End Sub

        Private Shared Sub AdjustChildren(ByVal parent As Control)
            For Each ctl As Control In parent.Controls
                ctl.Location = New Point(CInt(ctl.Left * RatioX()), CInt(ctl.Top * RatioY()))
                ctl.Size = AdjustSizeByScreenResolution(ctl.Size)
                AdjustChildren(ctl)
            Next
        End Sub

        Public Shared Sub AdjustColumnInListviewByScreenResolution(ByVal lvw As ListView)
            For Each column As ColumnHeader In lvw.Columns
                column.Width = CInt(column.Width * RatioX())
            Next
        End Sub
    End Class
End Namespace
