Imports MySql.Data.MySqlClient
Imports POSMySQL.POSControl

''' <summary>
''' Holds shared SQL helpers for shops and the WirelessUserNamePassword table. Each value is
''' concatenated into the SQL text; only the three text fields in StringForInsertWirelessAccount
''' pass through ReplaceSuitableStringForSQL.
''' </summary>
Class POSHotSpotSQL
    Public Shared Function ListShopData(ByVal dbUtil As CDBUtil, ByVal objCnn As MySqlConnection) As DataTable
        Dim strSQL As String
        ' Lists non-deleted rows with IsShop = 1, leaves out ProductLevelID 1, and orders them by
        ' code and then name.
        strSQL = "Select ProductLevelID, ProductLevelCode, ProductLevelName From ProductLevel Where Deleted = 0 AND ProductLevelID <> 1 AND IsShop = 1 Order By ProductLevelCode, ProductLevelName "
        Return dbUtil.List(strSQL, objCnn)
    End Function

    ''' <summary>
    ''' groupOfAccount must hold one or more comma-joined tuples from
    ''' StringForInsertWirelessAccount, in this column order. The statement runs in objTrans, so the
    ''' caller commits or rolls back.
    ''' </summary>
    Public Shared Function InsertGroupOfWirelessAccount(ByVal dbUtil As CDBUtil, ByVal objCnn As MySqlConnection, ByVal objTrans As MySqlTransaction, ByVal groupOfAccount As String) As Integer
        Dim strSQL As String
        strSQL = "Insert INTO WirelessUserNamePassword(ProductLevelID, PriceGroupID, UserName, NetPassword, NoMinute, ExpireDateTime, GenerateDate, GenerateDateTime, AccountInfo, Used) VALUES " & groupOfAccount
        Return dbUtil.sqlExecute(strSQL, objCnn, objTrans)
    End Function

    ''' <summary>
    ''' Builds one VALUES tuple, with Used fixed at 0. The three date arguments go in unquoted, so
    ''' callers pass finished SQL literals. For example, shop 3, group 2, "u1", "p1", 60, NULL, …
    ''' gives "(3, 2, 'u1', 'p1', 60, NULL, …, '…', 0)".
    ''' </summary>
    Public Shared Function StringForInsertWirelessAccount(ByVal shopID As Integer, ByVal priceGroupID As Integer, ByVal userName As String, ByVal password As String, ByVal minute As Integer, ByVal expireDateTime As String, ByVal generateDate As String, ByVal generateDateTime As String, ByVal accountInfo As String) As String
        Return "(" & _
                shopID & ", " & _
                priceGroupID & ", '" & _
                pRoMiSeUtil.pRoMiSeUtil.ReplaceSuitableStringForSQL(userName) & "', '" & _
                pRoMiSeUtil.pRoMiSeUtil.ReplaceSuitableStringForSQL(password) & "', " & _
                minute & ", " & _
                expireDateTime & ", " & _
                generateDate & ", " & _
                generateDateTime & ", '" & _
                pRoMiSeUtil.pRoMiSeUtil.ReplaceSuitableStringForSQL(accountInfo) & "', 0) "
    End Function

    ''' <summary>
    ''' Counts unused accounts for this shop and price group that have no expiry or expire at or
    ''' after currentDateTime, which must also be an SQL literal.
    ''' </summary>
    Public Shared Function GetCurrentNoOfInternetAccount(ByVal dbUtil As CDBUtil, ByVal objCnn As MySqlConnection, ByVal shopID As Integer, ByVal priceGroupID As Integer, ByVal currentDateTime As String) As Integer
        Dim tbl As DataTable
        Dim strSQL As String
        strSQL = "Select Count(*) as NoAccount " & _
                    "From WirelessUserNamePassword " & _
                    "Where ProductLevelID = " & shopID & _
                            " AND PriceGroupID = " & priceGroupID & _
                            " AND  ((ExpireDateTime IS NULL) OR (ExpireDateTime >= " & currentDateTime & "))" & _
                            " AND Used = 0 "
        tbl = dbUtil.List(strSQL, objCnn)
        ' Count(*) without GROUP BY yields one row, so the 0 branch applies only if List returns
        ' no rows.
        If tbl.Rows.Count = 0 Then
            Return 0
        Else
            Return CInt(tbl.Rows(0).Item("NoAccount"))
        End If
    End Function

    Public Shared Function GetCurrentInternetAccount(ByVal dbUtil As CDBUtil, ByVal objCnn As MySqlConnection, ByVal shopID As Integer, ByVal priceGroupID As Integer, ByVal currentDateTime As String) As DataTable
        Dim strSQL As String
        ' Uses the same WHERE clause as GetCurrentNoOfInternetAccount, so the count and this list
        ' stay in step if both are changed together.
        strSQL = "Select * " & _
                    "From WirelessUserNamePassword " & _
                    "Where ProductLevelID = " & shopID & _
                            " AND PriceGroupID = " & priceGroupID & _
                            " AND  ((ExpireDateTime IS NULL) OR (ExpireDateTime >= " & currentDateTime & "))" & _
                            " AND Used = 0 "
        Return dbUtil.List(strSQL, objCnn)
    End Function

    Public Shared Function DeleteWirelessAccount(ByVal dbUtil As CDBUtil, ByVal objCnn As MySqlConnection, ByVal shopID As Integer, ByVal groupOfWirelessID As String) As Integer
        Dim strSQL As String
        ' groupOfWirelessID is a comma-separated list of WirelessIDs. An empty string produces "IN
        ' ()", which MySQL rejects. The ProductLevelID test keeps the delete to this shop, and no
        ' transaction is used here.
        strSQL = "Delete From WirelessUserNamePassword " & _
                    "Where ProductLevelID = " & shopID & _
                            " AND WirelessID IN (" & groupOfWirelessID & ") "
        Return dbUtil.sqlExecute(strSQL, objCnn)
    End Function
End Class
