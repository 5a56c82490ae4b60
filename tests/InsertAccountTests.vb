''' <summary>
''' Drives frmInsertHotSpotAccount, which opens from the Insert button of the current accounts form.
''' Each test reaches it through OpenInsert and loads a CSV with LoadFile or LoadAndSave. It then
''' either records the form through Review, whose Take closes it, or answers the message that saving
''' shows. The last step closes the current accounts form so that Ui.Run returns.
''' </summary>
Public Class InsertAccountTests
    Private Const CURRENT_TITLE As String = "Current Internet Account"
    Private Const INSERT_TITLE As String = "Insert HotSpot Internet Account"

    Private Shared Function Insert(ByVal f As Form) As frmInsertHotSpotAccount
        Return DirectCast(f, frmInsertHotSpotAccount)
    End Function

    ''' <summary>Opens Insert Account from the current accounts, then runs the steps given on the insert form.</summary>
    Private Shared Function OpenInsert(ByVal ui As Ui) As Ui
        ' Only clicks Insert; the caller's next step names the insert form, which Ui waits to see
        ' on top.
        Return ui.OnForm(CURRENT_TITLE, Sub(f) CurrentAccountTests.Current(f).xcmdInsertAccount.PerformClick())
    End Function

    ''' <summary>Sets the file and loads it.</summary>
    Private Shared Sub LoadFile(ByVal f As Form, ByVal file As String)
        ' Sets the path directly instead of browsing; load reads the file named in this box.
        Insert(f).txtFilePath.Text = file
        Insert(f).xcmdLoadFile.PerformClick()
    End Sub

    ''' <summary>Sets the file, loads it and clicks save.</summary>
    Private Shared Sub LoadAndSave(ByVal f As Form, ByVal file As String)
        LoadFile(f, file)
        ' On the insert form, the save button is also named xcmdInsertAccount.
        Insert(f).xcmdInsertAccount.PerformClick()
    End Sub

    Private Shared Sub CloseCurrent(ByVal f As Form)
        CurrentAccountTests.Current(f).cmdClose.PerformClick()
    End Sub

    ''' <summary>What the insert form shows: its rows, which are red and whether save is enabled; then closes it.</summary>
    Private Class Review
        Public Shown As String(), Red As Boolean(), CanSave As Boolean

        Public Sub Take(ByVal f As Form)
            Shown = Ui.Rows(Insert(f).lvwDisplayAccount)
            ' A row with an error shows in red, which the tests check against the rows that carry
            ' error text.
            Red = Insert(f).lvwDisplayAccount.Items.Cast(Of ListViewItem).Select(Function(i) i.ForeColor = Drawing.Color.Red).ToArray()
            CanSave = Insert(f).xcmdInsertAccount.Enabled
            ' Closing the insert form returns to the current accounts form, so the step after a
            ' Take must name that form.
            Insert(f).xcmdClose.PerformClick()
        End Sub
    End Class

    <Fact>
    Public Sub LoadsABrowsedCsvForReview()
        Using conn = Fresh(defaultMinute:=45)
            ' u1 fills all five fields. u2 has neither minutes nor expiry and takes the default 45
            ' minutes. The third row lacks a user name, so it turns red and save is disabled.
            Dim file = Csv("u1,p1,90,31/12/2099 23:59,""note, with comma""", "u2,p2", ",p3,10")
            Dim path As String = Nothing, review As New Review
            Dim ui As New Ui
            OpenInsert(ui) _
              .OnForm(INSERT_TITLE, Sub(f) Insert(f).xcmdBrowseFile.PerformClick()) _
              .ChooseFile("Load File For Internet Account", file) _
              .OnForm(INSERT_TITLE, Sub(f)
                                  ' The file chosen in the dialog must land in txtFilePath.
                                  path = Insert(f).txtFilePath.Text
                                  Insert(f).xcmdLoadFile.PerformClick()
                                  review.Take(f)
                              End Sub) _
              .OnForm(CURRENT_TITLE, AddressOf CloseCurrent)
            ui.Run(CurrentAccountTests.Start(conn))
            Assert.Equal(file, path)
            ' Insert rows carry a seventh cell, the error text, and minutes are not grouped here.
            Assert.Equal({"1.|u1|p1|90|31/12/2099 23:59|note, with comma|", "2.|u2|p2|45|||", "3.||p3|10|||ไม่ได้ระบุ user name"}, review.Shown)
            Assert.Equal({False, False, True}, review.Red)
            Assert.False(review.CanSave)
        End Using
    End Sub

    <Fact>
    Public Sub LoadRefusesNoFileAndUnreadableFile_DefaultMinuteIsZeroWithoutSettings()
        Using conn = Fresh()
            ' Set after Fresh so that the form sees no settings row; the loaded u,p row then shows
            ' blank minutes and still enables save.
            clsUtilData.POSHotSpotWirelessProperty = Nothing
            Dim review As New Review
            Dim ui As New Ui
            OpenInsert(ui) _
              .OnForm(INSERT_TITLE, Sub(f) Insert(f).xcmdLoadFile.PerformClick()) _
              .Answer("Invalid Data", "OK") _
              .OnForm(INSERT_TITLE, Sub(f) LoadFile(f, "/nonexistent/accounts.csv")) _
              .Answer("Invalid Data", "OK") _
              .OnForm(INSERT_TITLE, Sub(f)
                                  LoadFile(f, Csv("u,p"))
                                  review.Take(f)
                              End Sub) _
              .OnForm(CURRENT_TITLE, AddressOf CloseCurrent)
            ui.Run(CurrentAccountTests.Start(conn))
            ' An empty path and an unreadable file each give an Invalid Data message, and the
            ' second message names the path.
            Assert.Equal("Invalid Data: กรุณาเลือก file ที่ต้องการ import ก่อน", ui.Messages(0))
            Assert.Contains("/nonexistent/accounts.csv", ui.Messages(1))
            Assert.Equal({"1.|u|p||||"}, review.Shown)
            Assert.True(review.CanSave)
        End Using
    End Sub

    <Fact>
    Public Sub SavesTheLoadedAccountsAndReloadsTheList()
        Using conn = Fresh()
            AddAccount(conn, "old")
            ' The business date becomes GenerateDate. serverNow is read before the run, and it
            ' bounds GenerateDateTime to within a minute.
            clsUtilData.POSCurrentDate = #3/4/2099#
            Dim serverNow As Date = POSDBSQLFront.POSUtilSQL.GetServerCurrentDateTime(New CDBUtil, conn)
            Dim shown As String() = Nothing
            Dim ui As New Ui
            OpenInsert(ui) _
              .OnForm(INSERT_TITLE, Sub(f) LoadAndSave(f, Csv("n1,p1,30,31/12/2099 23:59,ห้อง 2", "n2,p2"))) _
              .Answer("Insert Data Success.", "OK") _
              .OnForm(CURRENT_TITLE, Sub(f)
                                   shown = Ui.Rows(CurrentAccountTests.Current(f).lvwDisplayAccount)
                                   CloseCurrent(f)
                               End Sub)
            ui.Run(CurrentAccountTests.Start(conn))
            ' n2 has no expiry and expire-in-one-day is on, so it expires at midnight after the
            ' business date: 4 March 2099 gives 05/03/2099 00:00. Its minutes are Fresh's default
            ' of 60.
            Assert.Equal({"1.|old|pw-old|60||", "2.|n1|p1|30|31/12/2099 23:59|ห้อง 2", "3.|n2|p2|60|05/03/2099 00:00|"}, shown)
            Dim rows = Accounts(conn).Rows
            For Each i In {1, 2}
                ' rows(0) is old; each new row gets the shop, price group 0 and Used 0.
                Assert.Equal({SHOP, 0, 0}, {CInt(rows(i)("ProductLevelID")), CInt(rows(i)("PriceGroupID")), CInt(rows(i)("Used"))})
                Assert.Equal(#3/4/2099#, rows(i)("GenerateDate"))
                Assert.InRange(CDate(rows(i)("GenerateDateTime")), serverNow.AddSeconds(-1), serverNow.AddMinutes(1))
            Next
            Assert.Equal(#3/5/2099#, rows(2)("ExpireDateTime"))
        End Using
    End Sub

    <Fact>
    Public Sub SaveRefusesRowsMatchingACurrentUserNameAndPassword()
        Using conn = Fresh()
            ' dup's password is pw-dup, so the CSV row dup,pw-dup matches both fields and is
            ' refused. The row same,other shares only the user name and passes. One refused row
            ' stops the whole save.
            AddAccount(conn, "dup")
            AddAccount(conn, "same")
            Dim review As New Review
            Dim ui As New Ui
            OpenInsert(ui) _
              .OnForm(INSERT_TITLE, Sub(f) LoadAndSave(f, Csv("dup,pw-dup,10", "same,other,10"))) _
              .Answer("Invalid Data", "OK") _
              .OnForm(INSERT_TITLE, AddressOf review.Take) _
              .OnForm(CURRENT_TITLE, AddressOf CloseCurrent)
            ui.Run(CurrentAccountTests.Start(conn))
            Assert.Equal("Invalid Data: Can not insert HotSpot account.", ui.Messages.Single())
            Assert.Equal({"1.|dup|pw-dup|10|||User name and password already exist.", "2.|same|other|10|||"}, review.Shown)
            Assert.Equal({True, False}, review.Red)
            Assert.False(review.CanSave)
            Assert.Equal("dup,same", UserNames(conn))
        End Using
    End Sub

    ''' <summary>
    ''' 3000 numbered rows plus one more with the given user name, so that last row falls beyond the
    ''' first 3000.
    ''' </summary>
    Private Shared Function ManyRows(ByVal lastUserName As String) As String
        Return Csv(Enumerable.Range(1, 3000).Select(Function(i) "u" & i & ",p" & i & ",10").Concat({lastUserName & ",p,10"}).ToArray())
    End Function

    <Fact>
    Public Sub SavesAcrossTheBatchOf3000_WithNoExpiryWhenOneDayIsOff()
        Using conn = Fresh()
            ' Edits the shared settings row in place. With expire-in-one-day off, the saved expiry
            ' stays NULL, and with no business date set, GenerateDate is today.
            clsUtilData.POSHotSpotWirelessProperty("DefaultExpireInOneDay") = 0
            Dim ui As New Ui
            OpenInsert(ui) _
              .OnForm(INSERT_TITLE, Sub(f) LoadAndSave(f, ManyRows("last"))) _
              .Answer("Insert Data Success.", "OK") _
              .OnForm(CURRENT_TITLE, AddressOf CloseCurrent)
            ui.Run(CurrentAccountTests.Start(conn))
            Dim rows = Accounts(conn).Rows
            Assert.Equal(3001, rows.Count)
            Assert.Equal("last", rows(3000)("UserName"))
            Assert.Equal(Today, rows(3000)("GenerateDate"))
            Assert.True(IsDBNull(rows(3000)("ExpireDateTime")))
        End Using
    End Sub

    <Fact>
    Public Sub SaveErrorRollsBackEveryBatchAndKeepsTheDialog()
        Using conn = Fresh()
            Dim stillOpen As Boolean
            Dim ui As New Ui
            OpenInsert(ui) _
              .OnForm(INSERT_TITLE, Sub(f) LoadAndSave(f, ManyRows(New String("x"c, 51)))) _
              .Answer("!! Error !!", "OK") _
              .OnForm(INSERT_TITLE, Sub(f)
                                  ' Reached only if the insert form is still on top after the
                                  ' error is answered.
                                  stillOpen = True
                                  Insert(f).xcmdClose.PerformClick()
                              End Sub) _
              .OnForm(CURRENT_TITLE, AddressOf CloseCurrent)
            ui.Run(CurrentAccountTests.Start(conn))
            Assert.True(stillOpen)
            Assert.Contains("Data too long", ui.Messages.Single())
            Assert.Equal(0, Accounts(conn).Rows.Count)
        End Using
    End Sub
End Class
