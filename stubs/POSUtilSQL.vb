' Stand-in for the maker's POS library POSDBSQLFront.POSUtilSQL, which is not to be had.
Imports POSMySQL.POSControl

Namespace POSDBSQLFront
    Public Class POSUtilSQL
        ''' <summary>The database server's current date and time.</summary>
        Public Shared Function GetServerCurrentDateTime(ByVal dbUtil As CDBUtil, ByVal conn As MySqlConnection) As DateTime
            Return CDate(dbUtil.List("SELECT NOW() AS ServerDateTime", conn).Rows(0).Item("ServerDateTime"))
        End Function
    End Class
End Namespace
