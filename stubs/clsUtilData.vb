' Stand-in for the POS front end's shared data FrontUtil.clsUtilData, which is not to be had;
' the host program sets these values.
Namespace FrontUtil
    Public Class clsUtilData
        Public Shared POSShopID As Integer
        ''' <summary>The POS's business date; Nothing until the host sets it.</summary>
        Public Shared POSCurrentDate As Date
        ''' <summary>The POS's hotspot settings row (DefaultMinute, DefaultExpireInOneDay); Nothing when the POS has none.</summary>
        Public Shared POSHotSpotWirelessProperty As DataRow
    End Class
End Namespace
