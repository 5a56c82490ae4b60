''' <summary>
''' Turns rows of a comma-separated text file into account records and flags rows that cannot be
''' inserted. LoadHotSpotDataFromTextFile reads the file through
''' UtilModule.ReadDataFromFileToArrayList and pads each short row to five fields. It then checks
''' the user name, password and minute, parses the expiry date, and builds each record with
''' NewHotSpotAccount. Rows that fail a check stay in the list with CanInsertIntoDB set to False and
''' ErrorText filled in, so callers must test that flag before using a record.
''' </summary>
Class HotSpotAccount_Data
    Public UserName As String
    Public NetPassword As String
    Public NoMinute As Integer
    Public ExpireDate As DateTime
    Public AccountInfo As String

    Public CanInsertIntoDB As Boolean
    Public ErrorText As String
    Private Const POS_USERNAME As Integer = 0
    Private Const POS_PASSWORD As Integer = 1
    Private Const POS_NOMINUTE As Integer = 2
    Private Const POS_EXPIREDATE As Integer = 3
    Private Const POS_ACCOUNTNOTE As Integer = 4
    Private Const NUMBER_IN_WIRELESSTEXTARRAY = 5

    Public Shared Function NewHotSpotAccount(ByVal userName As String, ByVal password As String, ByVal minute As Integer, ByVal expireDate As DateTime, ByVal accountInfo As String, ByVal canInsertDB As Boolean, ByVal errorText As String) As HotSpotAccount_Data
        Dim accountData As New HotSpotAccount_Data
        accountData.UserName = userName
        accountData.NetPassword = password
        accountData.NoMinute = minute
        accountData.ExpireDate = expireDate
        accountData.AccountInfo = accountInfo
        accountData.CanInsertIntoDB = canInsertDB
        accountData.ErrorText = errorText
        Return accountData
    End Function

    Public Shared Function LoadHotSpotDataFromTextFile(ByVal filePath As String, ByVal defaultExpireMinute As Integer, ByRef arrayAccountData As List(Of HotSpotAccount_Data), ByRef resultText As String) As Boolean
        Dim strArray As New ArrayList

        ' If the read fails, the method returns False with the exception text in resultText and
        ' leaves arrayAccountData unchanged.
        If UtilModule.ReadDataFromFileToArrayList(filePath, strArray, resultText) = False Then
            Return False
        End If

        ' Because the parameter is ByRef, this new list replaces the caller's list.
        arrayAccountData = New List(Of HotSpotAccount_Data)

        Dim canInsertDB As Boolean
        Dim expireDate As DateTime
        Dim expireMinute As Integer
        For Each strData() As String In strArray
            ' The flag and message are reset for each row; expireMinute and expireDate are
            ' assigned on every path further down.
            canInsertDB = True
            Dim errorText As String = ""

            ' ReDim Preserve to upper bound 5 gives six elements, and the added ones are Nothing.
            ' VB's = treats Nothing as equal to "", so missing columns count as blank.
            If strData.Length < NUMBER_IN_WIRELESSTEXTARRAY Then
                ReDim Preserve strData(NUMBER_IN_WIRELESSTEXTARRAY)
            End If
            'ถ้าไม่ระบุuser name หรือ password จะฟ้อง error
            If strData(POS_USERNAME) = "" Then
                canInsertDB = False
                errorText = "ไม่ได้ระบุ user name"
            End If

            ' When both user name and password are blank, this message overwrites the user-name
            ' message; only the text of the last failing check is kept.
            If strData(POS_PASSWORD) = "" Then
                canInsertDB = False
                errorText = "ไม่ได้ระบุ password"
            End If

            ' A blank minute takes defaultExpireMinute, so a default of 60 gives 60. "abc" gives
            ' -1 and an invalid row. "1.5" passes IsNumeric and CInt rounds it to 2.
            If strData(POS_NOMINUTE) = "" Then
                expireMinute = defaultExpireMinute
            Else
                If IsNumeric(strData(POS_NOMINUTE)) = False Then
                    canInsertDB = False
                    errorText = "minute ต้องเป็นตัวเลขเท่านั้น"
                    expireMinute = -1
                Else
                    expireMinute = CInt(strData(POS_NOMINUTE))
                End If
            End If

            If strData(POS_EXPIREDATE) = "" Then
                ' Nothing for a DateTime is Date.MinValue, and ReturnDateTimeDataFromString also
                ' returns MinValue for text it cannot read, so a blank date and an unreadable date
                ' end up the same.
                expireDate = Nothing
            Else
                expireDate = UtilModule.ReturnDateTimeDataFromString(strData(POS_EXPIREDATE))
            End If

            If strData(POS_ACCOUNTNOTE) = "" Then
                ' This turns a padded Nothing into "", so AccountInfo is never Nothing.
                strData(POS_ACCOUNTNOTE) = ""
            End If

            arrayAccountData.Add(HotSpotAccount_Data.NewHotSpotAccount(strData(POS_USERNAME), strData(POS_PASSWORD), expireMinute, expireDate, strData(POS_ACCOUNTNOTE), canInsertDB, errorText))
        Next

        ' On success, resultText is cleared even if some rows failed; those failures are only in
        ' each record's ErrorText.
        resultText = ""
        Return True
    End Function
End Class
