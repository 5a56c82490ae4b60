''' <summary>
''' Drives frmCurrentAccount through Ui. Each test seeds a fresh table with Db.AddAccount, starts
''' the module and queues steps keyed on form titles and message box captions. It then checks the
''' list view rows it captured or the table left behind. InsertAccountTests also uses Start and
''' Current to reach the same form.
''' </summary>
Public Class CurrentAccountTests
    Private Const TITLE As String = "Current Internet Account"

    ''' <summary>
    ''' Ui.Run calls this Action after starting its timer, and the call stays inside the module
    ''' while its forms are open, so each test's last step clicks Close on this form.
    ''' </summary>
    Friend Shared Function Start(ByVal conn As MySqlConnection) As Action
        Return Sub() Call New POSInsertAccountModule(New CDBUtil, conn).InsertHotSpotAccountFromCSV()
    End Function

    Friend Shared Function Current(ByVal f As Form) As frmCurrentAccount
        Return DirectCast(f, frmCurrentAccount)
    End Function

    <Fact>
    Public Sub ShowsTheShopsCurrentAccounts()
        Using conn = Fresh()
            AddAccount(conn, "alice", minutes:=1200, note:="ห้อง 1")
            AddAccount(conn, "bob", #1/31/2099 10:30:00 AM#, minutes:=0)
            AddAccount(conn, "expired", #1/1/2020#)
            Dim shown As String() = Nothing, count As String = Nothing
            Dim ui As New Ui
            ui.OnForm(TITLE, Sub(f)
                                 shown = Ui.Rows(Current(f).lvwDisplayAccount)
                                 count = Current(f).txtNoOfAccount.Text
                                 Current(f).cmdClose.PerformClick()
                             End Sub)
            ui.Run(Start(conn))
            ' The cells are number, user, password, minutes, expiry and note. 1200 is grouped as
            ' 1,200, zero minutes and a NULL expiry show blank, and expiry reads dd/MM/yyyy HH:mm.
            ' The account that expired in 2020 is left out.
            Assert.Equal({"1.|alice|pw-alice|1,200||ห้อง 1", "2.|bob|pw-bob||31/01/2099 10:30|"}, shown)
            Assert.Equal("2", count)
        End Using
    End Sub

    <Fact>
    Public Sub DeletesTheTickedAccountsAndReloads()
        Using conn = Fresh()
            AddAccount(conn, "a") : AddAccount(conn, "b") : AddAccount(conn, "c")
            Dim shown As String() = Nothing
            Dim ui As New Ui
            ui.OnForm(TITLE, Sub(f)
                                 ' Items(1) is b, the second row; after Yes and OK the form
                                 ' reloads the list and numbers the rest from 1.
                                 Current(f).lvwDisplayAccount.Items(1).Checked = True
                                 Current(f).xcmdDeleteAccount.PerformClick()
                             End Sub) _
              .Answer("Delete Confirmation", "Yes") _
              .Answer("Delete Success", "OK") _
              .OnForm(TITLE, Sub(f)
                                 shown = Ui.Rows(Current(f).lvwDisplayAccount)
                                 Current(f).cmdClose.PerformClick()
                             End Sub)
            ui.Run(Start(conn))
            Assert.Equal("a,c", UserNames(conn))
            Assert.Equal({"1.|a|pw-a|60||", "2.|c|pw-c|60||"}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteDoesNothingUntickedOrAnsweredNo_SelectAllTakesEveryRow()
        Using conn = Fresh()
            AddAccount(conn, "a") : AddAccount(conn, "b") : AddAccount(conn, "theirs", shop:=6)
            Dim afterNo As String = Nothing
            Dim ui As New Ui
            ui.OnForm(TITLE, Sub(f)
                                 ' Nothing is ticked yet, so this click must open no dialog: one
                                 ' would sit on top and Ui would time out waiting for the
                                 ' confirmation.
                                 Current(f).xcmdDeleteAccount.PerformClick()
                                 ' Select all ticks every listed row, but only SHOP's accounts are
                                 ' listed, so theirs survives the later delete.
                                 Current(f).chkSelectAll.Checked = True
                                 Current(f).xcmdDeleteAccount.PerformClick()
                             End Sub) _
              .Answer("Delete Confirmation", "No") _
              .OnForm(TITLE, Sub(f)
                                 afterNo = UserNames(conn)
                                 Current(f).xcmdDeleteAccount.PerformClick()
                             End Sub) _
              .Answer("Delete Confirmation", "Yes") _
              .Answer("Delete Success", "OK") _
              .OnForm(TITLE, Sub(f) Current(f).cmdClose.PerformClick())
            ui.Run(Start(conn))
            Assert.Equal("a,b,theirs", afterNo)
            Assert.Equal("theirs", UserNames(conn))
        End Using
    End Sub
End Class
