' Stand-in for the maker's utility library pRoMiSeUtil.pRoMiSeUtil, which is not to be had.
Imports System.Globalization

Namespace pRoMiSeUtil
    Public Class pRoMiSeUtil
        ''' <summary>A quoted MySQL datetime literal, e.g. '2026-12-14 18:30:00'.</summary>
        Public Shared Function FormatDateTimeForMySQL(ByVal d As DateTime) As String
            Return "'" & d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "'"
        End Function

        ''' <summary>A quoted MySQL date literal, e.g. '2026-12-14'.</summary>
        Public Shared Function FormatDateForMySQL(ByVal d As DateTime) As String
            Return "'" & d.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture) & "'"
        End Function

        ''' <summary>Makes a value safe inside single quotes: backslashes and quotes are doubled.</summary>
        Public Shared Function ReplaceSuitableStringForSQL(ByVal s As String) As String
            If s Is Nothing Then Return ""
            Return s.Replace("\", "\\").Replace("'", "''")
        End Function
    End Class
End Namespace
