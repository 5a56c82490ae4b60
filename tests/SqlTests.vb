''' <summary>
''' Calls POSHotSpotSQL directly on a fresh table. The current-account query is given the shop,
''' price group 0 and the server time as a quoted literal. The delete is given a comma-separated
''' list of WirelessIDs.
''' </summary>
Public Class SqlTests
    <Fact>
    Public Sub CurrentAccountsLeaveOutExpiredUsedAndOtherShopsOrPriceGroups()
        Using conn = Fresh()
            Dim serverNow As Date = POSDBSQLFront.POSUtilSQL.GetServerCurrentDateTime(New CDBUtil, conn)
            AddAccount(conn, "noexpiry")
            AddAccount(conn, "soon", serverNow.AddMinutes(1))
            AddAccount(conn, "gone", serverNow.AddMinutes(-1))
            AddAccount(conn, "used", used:=1)
            AddAccount(conn, "theirs", shop:=6)
            AddAccount(conn, "pricegroup", priceGroup:=1)
            ' Of the six accounts, only unused rows in this shop and price group 0, with no expiry
            ' or one after that time, come back.
            Dim table = POSHotSpotSQL.GetCurrentInternetAccount(New CDBUtil, conn, SHOP, 0, pRoMiSeUtil.pRoMiSeUtil.FormatDateTimeForMySQL(serverNow))
            Assert.Equal({"noexpiry", "soon"}, table.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("UserName"))))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteTakesOnlyTheShopsAccounts()
        Using conn = Fresh()
            Dim mine = AddAccount(conn, "mine")
            AddAccount(conn, "kept")
            Dim theirs = AddAccount(conn, "theirs", shop:=6)
            ' theirs is named in the list but belongs to shop 6, so only mine is deleted.
            POSHotSpotSQL.DeleteWirelessAccount(New CDBUtil, conn, SHOP, mine & ", " & theirs)
            Assert.Equal("kept,theirs", UserNames(conn))
        End Using
    End Sub
End Class
