''' <summary>
''' Imports hotspot internet accounts from a text file, shows them in a list view for checking, and
''' writes them to the MySQL database. Loading fills arrayHotSpotAccount through
''' HotSpotAccount_Data.LoadHotSpotDataFromTextFile and adds one list view row per entry in the same
''' order, so entry i and row i describe the same account. The insert button is enabled only when
''' every loaded row can be inserted. On insert, the accounts are checked again against the accounts
''' already on the server, then written in batches inside one transaction. RefreshAccountData
''' reports whether that insert succeeded.
''' </summary>
Friend Class frmInsertHotSpotAccount
    Private Const FORM_WIDTH As Integer = 881
    Private Const FORM_HEIGHT As Integer = 600

    ''' <summary>
    ''' Sub-item indexes of a list view row. Index 0 is the row number, so these follow the order in
    ''' which InsertDataIntoListview adds its sub-items.
    ''' </summary>
    Private Const POSITION_USERNAME As Integer = 1
    Private Const POSITION_PASSWORD As Integer = 2
    Private Const POSITION_MINUTE As Integer = 3
    Private Const POSITION_EXPIRE As Integer = 4
    Private Const POSITION_ACCOUNTNOTE As Integer = 5
    Private Const POSITION_ERROR As Integer = 6

    Private clsVariable As ClassGlobalVariable
    Private arrayHotSpotAccount As List(Of HotSpotAccount_Data)
    ''' <summary>
    ''' Passed to the file loader, which uses it for accounts loaded from the file.
    ''' </summary>
    Private _defaultMinute As Integer
    ''' <summary>
    ''' Reset to False when the form loads and set to True only after a committed insert, so the
    ''' caller can read RefreshAccountData after closing to decide whether to reload.
    ''' </summary>
    Private _refreshData As Boolean

    Public ReadOnly Property RefreshAccountData() As Boolean
        Get
            Return _refreshData
        End Get
    End Property

    Public Sub New(ByVal clsGlobalVariable As ClassGlobalVariable, ByVal defaultMinute As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        clsVariable = clsGlobalVariable
        Call SetControlPropertyInForm()

        ' Scales the 881x600 design size to the current screen before the controls and list view
        ' columns are adjusted the same way.
        Me.Size = clsAdjustFormAndControl.AdjustForm.AdjustSizeByScreenResolution(New Size(FORM_WIDTH, FORM_HEIGHT))

        clsAdjustFormAndControl.AdjustForm.AdjustControlByScreenResolution(Me)
        clsAdjustFormAndControl.AdjustForm.AdjustColumnInListviewByScreenResolution(lvwDisplayAccount)

        _defaultMinute = defaultMinute
    End Sub

    Private Sub xcmdClose_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xcmdClose.Click
        Me.Close()
    End Sub

    Private Sub xcmdBrowseFile_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xcmdBrowseFile.Click
        If Not (ofdlgLoadFile.ShowDialog = System.Windows.Forms.DialogResult.OK) Then Exit Sub

        txtFilePath.Text = ofdlgLoadFile.FileName
    End Sub

    ''' <summary>
    ''' Appends one row whose sub-items must stay in POSITION_* order. Minutes of zero or less and
    ''' an unset expire date show as blank, and 1500 minutes shows as "1,500". Rows that cannot be
    ''' inserted are drawn in red.
    ''' </summary>
    Private Sub InsertDataIntoListview(ByVal userName As String, ByVal passWord As String, ByVal minutes As Integer, ByVal expireDate As DateTime, ByVal accountNote As String, ByVal errorText As String, ByVal canInsertToDB As Boolean)
        Dim lvwItem As ListViewItem
        Dim strMinute As String
        Dim strExpireDate As String

        lvwItem = New ListViewItem

        lvwItem.SubItems.Add(userName)
        lvwItem.SubItems.Add(passWord)

        If minutes > 0 Then
            strMinute = Format(minutes, "#,##0")
            lvwItem.SubItems.Add(strMinute)
        Else
            lvwItem.SubItems.Add("")
        End If

        ' A DateTime compared with Nothing is compared with DateTime.MinValue, which marks an
        ' account that has no expire date.
        If expireDate = Nothing Then
            lvwItem.SubItems.Add("")
        Else
            strExpireDate = Format(expireDate, "dd/MM/yyyy HH:mm")
            lvwItem.SubItems.Add(strExpireDate)
        End If

        lvwItem.SubItems.Add(accountNote)
        lvwItem.SubItems.Add(errorText)

        ' Numbers the rows from the current count, so the first row after a Clear reads "1.".
        lvwItem.Text = (lvwDisplayAccount.Items.Count + 1) & "."

        If canInsertToDB = False Then
            lvwItem.ForeColor = System.Drawing.Color.Red
        End If

        lvwDisplayAccount.Items.Add(lvwItem)
    End Sub

    Private Sub frmInsertHotSpotAccount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtFilePath.Text = ""

        xcmdBrowseFile.Select()

        _refreshData = False
    End Sub

    Private Sub SetControlPropertyInForm()
        Call SetTextInControl()
    End Sub

    Private Sub SetTextInControl()
        Me.lblBrowseFile.Text = "Load File :"

        Me.chdUserName.Text = "User Name"
        Me.chdPassword.Text = "Password"
        Me.chdNoMinute.Text = "Minutes"
        Me.chdExpireDate.Text = "Expire"
        Me.chdAccountNote.Text = "Note"

        Me.xcmdClose.Text = "Close"
        Me.xcmdBrowseFile.Text = "Browse..."
        Me.xcmdLoadFile.Text = "Load"
        Me.xcmdInsertAccount.Text = "บันทึกลงฐานข้อมูล"

        Me.Text = "Insert HotSpot Internet Account"
    End Sub

    ''' <summary>
    ''' Reloads the whole list from the chosen file, replacing any earlier rows, and enables the
    ''' insert button only if every loaded entry is insertable.
    ''' </summary>
    Private Sub xcmdLoadFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xcmdLoadFile.Click
        Dim hasInvalidData As Boolean
        Dim accountData As HotSpotAccount_Data
        Dim loadErrorText As String = ""

        hasInvalidData = False

        If txtFilePath.Text = "" Then
            MessageBox.Show("กรุณาเลือก file ที่ต้องการ import ก่อน", "Invalid Data", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        pbrImportData.Visible = True

        ' When the load fails, the loader's message is shown and the list view keeps its previous
        ' rows. The code after this call relies on arrayHotSpotAccount having been filled by it.
        If Not HotSpotAccount_Data.LoadHotSpotDataFromTextFile(txtFilePath.Text, _defaultMinute, arrayHotSpotAccount, loadErrorText) Then
            MessageBox.Show(loadErrorText, "Invalid Data", MessageBoxButtons.OK, MessageBoxIcon.Error)
            pbrImportData.Visible = False
            Exit Sub
        End If

        pbrImportData.Maximum = arrayHotSpotAccount.Count
        pbrImportData.Value = 0

        lvwDisplayAccount.Items.Clear()

        For Each accountData In arrayHotSpotAccount
            Call InsertDataIntoListview(accountData.UserName, accountData.NetPassword, accountData.NoMinute, accountData.ExpireDate, accountData.AccountInfo, accountData.ErrorText, accountData.CanInsertIntoDB)
            If accountData.CanInsertIntoDB = False Then
                hasInvalidData = True
            End If

            pbrImportData.Value += 1
        Next

        pbrImportData.Visible = False

        ' This also disables a button that an earlier, fully valid load had enabled.
        xcmdInsertAccount.Enabled = Not hasInvalidData

        If xcmdInsertAccount.Enabled Then
            xcmdInsertAccount.Select()
        End If
    End Sub

    ''' <summary>
    ''' Returns True when no loaded account already exists on the server. The existing accounts are
    ''' read for this shop at the server's current time. The flag starts True and becomes False at
    ''' the first match.
    ''' </summary>
    Private Function CheckInvalidInsertHotSpotAccount() As Boolean
        Dim hasInvalidData As Boolean = True
        Dim tblCurrentAccount As DataTable
        Dim accountData As HotSpotAccount_Data
        Dim i As Integer
        Dim aryDr() As DataRow

        tblCurrentAccount = POSHotSpotSQL.GetCurrentInternetAccount(clsVariable.POSDBUtil, clsVariable.POSConn, FrontUtil.clsUtilData.POSShopID, 0, pRoMiSeUtil.pRoMiSeUtil.FormatDateTimeForMySQL(POSDBSQLFront.POSUtilSQL.GetServerCurrentDateTime(clsVariable.POSDBUtil, clsVariable.POSConn)))
        If tblCurrentAccount.Rows.Count > 0 Then
            For i = 0 To arrayHotSpotAccount.Count - 1
                accountData = arrayHotSpotAccount(i)
                If accountData.CanInsertIntoDB Then
                    ' The user name and password are passed through ReplaceSuitableStringForSQL
                    ' before going into the DataTable filter expression. The match needs both the
                    ' user name and the password to be equal.
                    aryDr = tblCurrentAccount.Select("UserName = '" & pRoMiSeUtil.pRoMiSeUtil.ReplaceSuitableStringForSQL(accountData.UserName) & "' AND NetPassword = '" & pRoMiSeUtil.pRoMiSeUtil.ReplaceSuitableStringForSQL(accountData.NetPassword) & "'")
                    If aryDr.Length > 0 Then
                        accountData.CanInsertIntoDB = False
                        accountData.ErrorText = "User name and password already exist."

                        hasInvalidData = False

                        ' Marks row i in place, which is only correct because the list view rows
                        ' follow arrayHotSpotAccount's order.
                        lvwDisplayAccount.Items(i).SubItems(POSITION_ERROR).Text = accountData.ErrorText
                        lvwDisplayAccount.Items(i).ForeColor = System.Drawing.Color.Red
                    End If
                End If
            Next

            ' A single duplicate blocks the whole import. The button stays disabled until a new
            ' file is loaded.
            If hasInvalidData = False Then
                MessageBox.Show("Can not insert HotSpot account.", "Invalid Data", MessageBoxButtons.OK, MessageBoxIcon.Error)
                xcmdInsertAccount.Enabled = False
                Return False
            End If
        End If

        Return True
    End Function

    Private Sub xcmdInsertAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xcmdInsertAccount.Click
        Dim accountData As HotSpotAccount_Data
        Dim serverDateTimeForSQL As String
        Dim i As Integer
        Dim sqlStrValue As System.Text.StringBuilder
        Dim expireDateSQL As String
        Dim currentDateForSQL As String
        Dim isInsertToDB As Boolean
        Dim myTrans As MySql.Data.MySqlClient.MySqlTransaction
        Dim strInsert As String
        Dim insertCount As Integer

        ' Nothing has been loaded yet.
        If arrayHotSpotAccount Is Nothing Then
            Exit Sub
        End If

        If Not CheckInvalidInsertHotSpotAccount() Then
            Exit Sub
        End If

        ' Falls back to today's local date when no POS date is set, because that date is stored
        ' with each row and used for the default expiry.
        If FrontUtil.clsUtilData.POSCurrentDate = Nothing Then
            FrontUtil.clsUtilData.POSCurrentDate = Now().Date
        End If

        currentDateForSQL = pRoMiSeUtil.pRoMiSeUtil.FormatDateForMySQL(FrontUtil.clsUtilData.POSCurrentDate)
        ' Read once, so every inserted row gets the same server timestamp.
        serverDateTimeForSQL = pRoMiSeUtil.pRoMiSeUtil.FormatDateTimeForMySQL(POSDBSQLFront.POSUtilSQL.GetServerCurrentDateTime(clsVariable.POSDBUtil, clsVariable.POSConn))

        If arrayHotSpotAccount.Count > 0 Then
            myTrans = clsVariable.POSConn.BeginTransaction
            Try
                insertCount = 0
                sqlStrValue = New System.Text.StringBuilder

                ' Runs Count+1 times, and the extra last pass only flushes what is left. A batch
                ' is sent before adding row i once it holds 3000 rows. For example, with 7000
                ' rows, batches are sent at i=3000, at i=6000 and at i=7000, the last one holding
                ' 1000 rows.
                For i = 0 To (arrayHotSpotAccount.Count)
                    If i = arrayHotSpotAccount.Count Then
                        isInsertToDB = True
                    ElseIf insertCount >= 3000 Then
                        isInsertToDB = True
                    Else
                        isInsertToDB = False
                    End If

                    If isInsertToDB Then
                        strInsert = sqlStrValue.ToString
                        ' Drops the trailing ", " that follows every appended value.
                        strInsert = Mid(strInsert, 1, Len(strInsert) - 2)

                        POSHotSpotSQL.InsertGroupOfWirelessAccount(clsVariable.POSDBUtil, clsVariable.POSConn, myTrans, strInsert)

                        insertCount = 0
                        sqlStrValue = New System.Text.StringBuilder
                    End If

                    If i = arrayHotSpotAccount.Count Then
                        Exit For
                    End If

                    accountData = arrayHotSpotAccount(i)
                    If accountData.CanInsertIntoDB Then
                        ' With no expire date, the account gets the day after the POS date when
                        ' DefaultExpireInOneDay is 1. Otherwise the literal SQL NULL is used.
                        If accountData.ExpireDate = Nothing Then
                            If FrontUtil.clsUtilData.POSHotSpotWirelessProperty.Item("DefaultExpireInOneDay") = 1 Then
                                expireDateSQL = pRoMiSeUtil.pRoMiSeUtil.FormatDateForMySQL(FrontUtil.clsUtilData.POSCurrentDate.AddDays(1))
                            Else
                                expireDateSQL = "NULL"
                            End If
                        Else
                            ' A date from the file keeps its time of day, unlike the default
                            ' expiry, which is a date only.
                            expireDateSQL = pRoMiSeUtil.pRoMiSeUtil.FormatDateTimeForMySQL(accountData.ExpireDate)
                        End If

                        sqlStrValue.Append(POSHotSpotSQL.StringForInsertWirelessAccount(FrontUtil.clsUtilData.POSShopID, 0, accountData.UserName, accountData.NetPassword, accountData.NoMinute, expireDateSQL, currentDateForSQL, serverDateTimeForSQL, accountData.AccountInfo) & ", ")
                        insertCount += 1
                    End If
                Next
                ' Committed only after every batch has been sent, so the import is all or nothing.
                myTrans.Commit()
            Catch myException As Exception
                ' On any failure, all batches are rolled back and the form stays open with
                ' RefreshAccountData unchanged.
                myTrans.Rollback()

                MessageBox.Show(myException.ToString, "!! Error !!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            MessageBox.Show("Insert Internet Account Into Database Success.", "Insert Data Success.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            _refreshData = True
            Me.Close()
        End If
    End Sub

End Class
