''' <summary>
''' The test database named by HOTSPOT_TEST_DB, laid anew from the schema for each test, and the
''' POS data that the host program would set.
''' </summary>
Friend Module Db
    ''' <summary>
    ''' The shop ID the host program would set; tests use 6 for another shop's accounts.
    ''' </summary>
    Public Const SHOP As Integer = 5

    ''' <summary>
    ''' Drops and recreates the table from the WirelessUserNamePassword.sql file beside the test
    ''' assembly, so each test starts with an empty table. It then sets the settings row with the
    ''' given default minutes and expire-in-one-day turned on. The caller owns the open connection
    ''' and disposes it.
    ''' </summary>
    Public Function Fresh(Optional ByVal defaultMinute As Integer = 60) As MySqlConnection
        Dim conn As New MySqlConnection(Environment.GetEnvironmentVariable("HOTSPOT_TEST_DB"))
        conn.Open()
        Dim dbUtil As New CDBUtil
        dbUtil.sqlExecute("DROP TABLE IF EXISTS WirelessUserNamePassword", conn)
        dbUtil.sqlExecute(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WirelessUserNamePassword.sql")), conn)

        Dim wireless As New DataTable
        wireless.Columns.Add("DefaultMinute", GetType(Integer))
        wireless.Columns.Add("DefaultExpireInOneDay", GetType(Integer))
        clsUtilData.POSHotSpotWirelessProperty = wireless.Rows.Add(defaultMinute, 1)
        clsUtilData.POSShopID = SHOP
        ' Clears a business date left by an earlier test. While it is unset, saved accounts take
        ' today as GenerateDate, as InsertAccountTests checks.
        clsUtilData.POSCurrentDate = Nothing
        Return conn
    End Function

    ''' <summary>Adds an account and returns its WirelessID; expire Nothing is NULL.</summary>
    Public Function AddAccount(ByVal conn As MySqlConnection, ByVal userName As String, Optional ByVal expire As Object = Nothing, Optional ByVal minutes As Integer = 60, Optional ByVal note As String = "", Optional ByVal shop As Integer = SHOP, Optional ByVal used As Integer = 0, Optional ByVal priceGroup As Integer = 0) As Integer
        Using command As New MySqlCommand("INSERT INTO WirelessUserNamePassword(ProductLevelID, PriceGroupID, UserName, NetPassword, NoMinute, ExpireDateTime, AccountInfo, Used) VALUES (@shop, @priceGroup, @user, @pass, @minutes, @expire, @note, @used)", conn)
            command.Parameters.AddWithValue("@shop", shop)
            command.Parameters.AddWithValue("@priceGroup", priceGroup)
            command.Parameters.AddWithValue("@user", userName)
            ' Every password is pw- plus the user name, which the tests' expected rows and
            ' duplicate cases rely on.
            command.Parameters.AddWithValue("@pass", "pw-" & userName)
            command.Parameters.AddWithValue("@minutes", minutes)
            command.Parameters.AddWithValue("@expire", If(expire, DBNull.Value))
            command.Parameters.AddWithValue("@note", note)
            command.Parameters.AddWithValue("@used", used)
            command.ExecuteNonQuery()
            ' The auto-increment WirelessID, which SqlTests passes to the delete.
            Return CInt(command.LastInsertedId)
        End Using
    End Function

    Public Function Accounts(ByVal conn As MySqlConnection) As DataTable
        ' Ordered by WirelessID, so rows and UserNames follow insert order and row indices match
        ' the order in which accounts were added.
        Return New CDBUtil().List("SELECT * FROM WirelessUserNamePassword ORDER BY WirelessID", conn)
    End Function

    Public Function UserNames(ByVal conn As MySqlConnection) As String
        Return String.Join(",", Accounts(conn).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("UserName"))))
    End Function

    ''' <summary>Writes a CSV file of these lines and returns its path.</summary>
    Public Function Csv(ByVal ParamArray lines As String()) As String
        ' A fresh GUID name in the temp folder keeps each test's file apart from the others.
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".csv")
        System.IO.File.WriteAllLines(file, lines)
        Return file
    End Function
End Module
