' Shows the shop's current internet accounts in a list view and lets the user add accounts through
' a dialog or delete the checked ones. The data is fetched through POSHotSpotSQL into
' dtCurrentAccount, and each row becomes one list item in the same order. Deletion reads IDs from
' dtCurrentAccount by list index, so the table and the list must be rebuilt together after every
' change.
Imports POSDBSQLFront.POSUtilSQL
Imports pRoMiSeUtil.pRoMiSeUtil
Imports clsAdjustFormAndControl.AdjustForm
Imports FrontUtil

Friend Class frmCurrentAccount

    ''' <summary>
    ''' Supplies the database helper and connection used by every query; it is set once in the
    ''' constructor.
    ''' </summary>
    Private clsVariable As ClassGlobalVariable

    Private Const FORM_WIDTH = 795
    Private Const FORM_HEIGHT = 654

    Private Const POSITION_USERNAME = 1
    Private Const POSITION_PASSWORD = 2
    Private Const POSITION_MINUTE = 3
    Private Const POSITION_EXPIRE = 4
    Private Const POSITION_ACCOUNTNOTE = 5

    ''' <summary>
    ''' Row i matches list item i; the delete handler depends on this order.
    ''' </summary>
    Private dtCurrentAccount As DataTable

    Public Sub New(ByVal clsGlobalVariable As ClassGlobalVariable)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Me.BackColor = Color.Lavender
        Me.Size = AdjustSizeByScreenResolution(New Size(FORM_WIDTH, FORM_HEIGHT))

        Call AdjustColumnInListviewByScreenResolution(Me.lvwDisplayAccount)

        clsVariable = clsGlobalVariable

        Call SetTextInControl()

    End Sub

    Private Sub SetTextInControl()
        Me.cmdClose.Text = "Close"
        Me.xcmdInsertAccount.Text = "Insert Account"

        Me.lblHeader.Text = "Current Internet Account"
        Me.chdAccountNo.Text = ""
        Me.chdUserName.Text = "User Name"
        Me.chdPassword.Text = "Password"
        Me.chdNoMinute.Text = "Minutes"
        Me.chdExpireDate.Text = "Expire"
        Me.chdAccountNote.Text = "Note"
        Me.lblNoOfAccount.Text = "จำนวน Account ปัจจุบัน"

        Me.Text = "Current Internet Account"

    End Sub

    Private Sub DisplayCurrentInternetAccountInListview()

        ' Passes the server's current time, not the local clock, formatted for MySQL.
        dtCurrentAccount = POSHotSpotSQL.GetCurrentInternetAccount(clsVariable.POSDBUtil, clsVariable.POSConn, clsUtilData.POSShopID, 0, FormatDateTimeForMySQL(GetServerCurrentDateTime(clsVariable.POSDBUtil, clsVariable.POSConn)))

        Dim i As Integer
        Dim expireDateTime As DateTime

        Me.lvwDisplayAccount.Items.Clear()

        ' Null text columns are replaced with "" in the table itself, because CStr on DBNull
        ' throws.
        For i = 0 To dtCurrentAccount.Rows.Count - 1
            If IsDBNull(dtCurrentAccount.Rows(i).Item("UserName")) Then
                dtCurrentAccount.Rows(i).Item("UserName") = ""
            End If

            If IsDBNull(dtCurrentAccount.Rows(i).Item("NetPassword")) Then
                dtCurrentAccount.Rows(i).Item("NetPassword") = ""
            End If

            If IsDBNull(dtCurrentAccount.Rows(i).Item("AccountInfo")) Then
                dtCurrentAccount.Rows(i).Item("AccountInfo") = ""
            End If

            If IsDBNull(dtCurrentAccount.Rows(i).Item("ExpireDateTime")) Then
                ' Nothing for a DateTime is DateTime.MinValue; InsertDataIntoListview compares
                ' against it to leave the Expire column blank.
                expireDateTime = Nothing
            Else
                expireDateTime = CDate(dtCurrentAccount.Rows(i).Item("ExpireDateTime"))
            End If

            Call InsertDataIntoListview(CStr(dtCurrentAccount.Rows(i).Item("UserName")), CStr(dtCurrentAccount.Rows(i).Item("NetPassword")), CInt(dtCurrentAccount.Rows(i).Item("NoMinute")), expireDateTime, CStr(dtCurrentAccount.Rows(i).Item("AccountInfo")))
        Next

        ' The count gets a thousands separator, so 1234 becomes "1,234".
        txtNoOfAccount.Text = Format(dtCurrentAccount.Rows.Count, "#,##0")

        ' If the box was checked, unchecking it raises CheckedChanged, which clears the checks on
        ' the newly loaded items.
        chkSelectAll.Checked = False
    End Sub

    ''' <summary>
    ''' Adds one row whose subitems follow the column order: user name, password, minutes, expire
    ''' and note. The item text is a running number.
    ''' </summary>
    Private Sub InsertDataIntoListview(ByVal userName As String, _
                                       ByVal passWord As String, _
                                       ByVal minutes As Integer, _
                                       ByVal expireDate As DateTime, _
                                       ByVal accountNote As String)
        Dim oItem As ListViewItem
        oItem = New ListViewItem()

        oItem.SubItems.Add(userName)
        oItem.SubItems.Add(passWord)

        ' Zero or negative minutes show blank; 1500 shows "1,500".
        If minutes > 0 Then
            oItem.SubItems.Add(Format(minutes, "#,##0"))
        Else
            oItem.SubItems.Add("")
        End If

        If expireDate = Nothing Then
            oItem.SubItems.Add("")
        Else
            oItem.SubItems.Add(Format(expireDate, "dd/MM/yyyy HH:mm"))
        End If

        oItem.SubItems.Add(accountNote)

        ' Numbering uses the count before the add, so the third item becomes "3.". This only works
        ' because the list was cleared before the loop.
        oItem.Text = Me.lvwDisplayAccount.Items.Count + 1 & "."

        Me.lvwDisplayAccount.Items.Add(oItem)

    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub

    Private Sub frmCurrentAccount_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Call DisplayCurrentInternetAccountInListview()

    End Sub

    Private Sub xcmdInsertAccount_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles xcmdInsertAccount.Click
        Dim defaultMinute As Integer

        ' Uses the configured DefaultMinute when the hotspot property row exists, otherwise 0.
        If clsUtilData.POSHotSpotWirelessProperty Is Nothing = False Then
            defaultMinute = CInt(clsUtilData.POSHotSpotWirelessProperty("DefaultMinute"))
        Else
            defaultMinute = 0
        End If

        Dim fInsertAccount As New frmInsertHotSpotAccount(clsVariable, defaultMinute)

        fInsertAccount.ShowDialog()

        ' Reloads only when the dialog reports that accounts changed.
        If fInsertAccount.RefreshAccountData = True Then
            Call DisplayCurrentInternetAccountInListview()
        End If

        fInsertAccount.Dispose()

    End Sub

    Private Sub xcmdDeleteAccount_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles xcmdDeleteAccount.Click
        Dim i As Integer
        Dim deleteAccountID As String = ""

        ' Index i selects both the list item and the table row. For example, checked rows with
        ' WirelessID 12 and 15 build "12, 15, ".
        For i = 0 To lvwDisplayAccount.Items.Count - 1
            If lvwDisplayAccount.Items(i).Checked = True Then
                deleteAccountID = deleteAccountID & dtCurrentAccount.Rows(i).Item("WirelessID") & ", "
            End If
        Next

        ' When nothing is checked, the handler returns without asking for confirmation.
        If deleteAccountID = "" Then Exit Sub

        If MessageBox.Show("คุณต้องการลบ Internet Account ที่เลือกใช่หรือไม่", "Delete Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

        ' Removes the trailing ", ", so "12, 15, " becomes "12, 15".
        deleteAccountID = Mid(deleteAccountID, 1, Len(deleteAccountID) - 2)

        Call POSHotSpotSQL.DeleteWirelessAccount(clsVariable.POSDBUtil, clsVariable.POSConn, clsUtilData.POSShopID, deleteAccountID)

        MessageBox.Show("ทำการลบ Internet Account เรียบร้อยแล้ว", "Delete Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' Rebuilds both the table and the list so their indexes line up again.
        Call DisplayCurrentInternetAccountInListview()

    End Sub

    Private Sub chkSelectAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSelectAll.CheckedChanged
        Dim i As Integer

        ' Gives every item the same checked state as the select-all box.
        For i = 0 To lvwDisplayAccount.Items.Count - 1
            lvwDisplayAccount.Items(i).Checked = chkSelectAll.Checked
        Next
    End Sub

End Class
