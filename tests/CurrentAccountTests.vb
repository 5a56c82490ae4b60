Public Class CurrentAccountTests
    <Fact>
    Public Sub ShowsTheShopsCurrentAccounts()
        Using conn = Fresh()
            AddAccount(conn, "alice", minutes:=1200, note:="ห้อง 1")
            AddAccount(conn, "bob", #1/31/2099 10:30:00 AM#, minutes:=0)
            AddAccount(conn, "expired", #1/1/2020#)
            Dim shown As String() = Nothing, count As String = Nothing
            Dim ui As New Ui
            ui.OnForm("Current Internet Account", Sub(f)
                                                      Dim form = DirectCast(f, frmCurrentAccount)
                                                      shown = Ui.Rows(form.lvwDisplayAccount)
                                                      count = form.txtNoOfAccount.Text
                                                      form.cmdClose.PerformClick()
                                                  End Sub)
            ui.Run(Sub() Call New POSInsertAccountModule(New CDBUtil, conn).InsertHotSpotAccountFromCSV())
            Assert.Equal({"1.|alice|pw-alice|1,200||ห้อง 1", "2.|bob|pw-bob||31/01/2099 10:30|"}, shown)
            Assert.Equal("2", count)
        End Using
    End Sub
End Class
