' Does the POS program's part: opens the shop's database, sets the POS data the library reads and
' starts the library. Arguments: connection string, shop ID, default minutes, default expire in one day (0 or 1).
Imports MySql.Data.MySqlClient
Imports POSMySQL.POSControl
Imports FrontUtil

Module Program
    Sub Main(ByVal args As String())
        Dim wireless As New DataTable
        wireless.Columns.Add("DefaultMinute", GetType(Integer))
        wireless.Columns.Add("DefaultExpireInOneDay", GetType(Integer))
        clsUtilData.POSHotSpotWirelessProperty = wireless.Rows.Add(CInt(args(2)), CInt(args(3)))
        clsUtilData.POSShopID = CInt(args(1))

        Using conn As New MySqlConnection(args(0))
            conn.Open()
            Call New POSInsertHotSpotAccount.POSInsertAccountModule(New CDBUtil, conn).InsertHotSpotAccountFromCSV()
        End Using
    End Sub
End Module
