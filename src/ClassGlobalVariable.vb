Imports POSMySQL.POSControl
Imports MySql.Data.MySqlClient
''' <summary>
''' Carries the database helper and open connection as one object, which frmCurrentAccount receives
''' in its constructor.
''' </summary>
Class ClassGlobalVariable
    Friend POSDBUtil As CDBUtil
    Friend POSConn As MySqlConnection

    Public Sub New(ByVal dbUtil As CDBUtil, ByVal conn As MySqlConnection)
        POSDBUtil = dbUtil
        POSConn = conn
    End Sub
End Class
