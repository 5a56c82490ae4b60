Imports System.IO
Imports System.Text
Imports POSMySQL.POSControl
Imports MySql.Data.MySqlClient

Module UtilModule
    ''' <summary>
    ''' Stores each line as a String() split on commas outside quotes. Any exception returns False
    ''' with the exception text in resultText.
    ''' </summary>
    Public Function ReadDataFromFileToArrayList(ByVal filePath As String, ByRef arrayData As ArrayList, ByRef resultText As String) As Boolean
        Try
            Dim strData As String
            Dim arrData() As String

            Dim objFileStream As New System.IO.FileStream(filePath, _
                            IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
            Dim objStreamReader As New StreamReader(objFileStream, System.Text.Encoding.Default)

            arrayData = New ArrayList
            strData = ""
            Do While objStreamReader.Peek <> -1
                strData = objStreamReader.ReadLine()
                ' The line a,"b,c",d becomes a|b,c|d and then {"a","b,c","d"}. A pipe already in
                ' the data also splits a field.
                arrData = Split(ConvertCommaToPipeString(strData), "|")
                arrayData.Add(arrData)
            Loop

            objStreamReader.Close()
            objFileStream.Close()
        Catch ex As Exception
            resultText = ex.ToString()
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Commas outside double quotes become pipes, and every quote character is dropped. A doubled
    ''' quote inside quotes toggles the state twice and disappears instead of leaving one quote.
    ''' </summary>
    Friend Function ConvertCommaToPipeString(ByVal strData As String) As String
        Dim i As Integer
        Dim result As String = ""
        Dim inDoubleQuote As Boolean = False

        For i = 0 To Len(strData) - 1
            Select Case strData.Chars(i)
                Case ","
                    If inDoubleQuote = False Then
                        result &= "|"
                    Else
                        result &= strData.Chars(i)
                    End If
                Case """"
                    If inDoubleQuote Then
                        inDoubleQuote = False
                    Else
                        inDoubleQuote = True
                    End If
                Case Else
                    result &= strData.Chars(i)
            End Select
        Next i

        Return result
    End Function

    Friend Function ReturnDateTimeDataFromString(ByVal strDate As String) As DateTime
        ' Empty or non-date text returns Date.MinValue, the same value as an unset DateTime.
        If strDate = "" Then Return Date.MinValue
        If IsDate(strDate) = False Then
            Return Date.MinValue
        End If
        Dim arrData() As String

        Dim strCurDate As String
        ' Time is taken only when there are exactly two space-separated parts, so "… 10:00 AM"
        ' splits into three parts and gets midnight.
        arrData = Split(strDate, " ")
        strCurDate = arrData(0)

        Dim strTime As String
        If arrData.Length = 2 Then
            strTime = arrData(1)
        Else
            strTime = ""
        End If

        ' IsDate also takes dashes and dots, and the year first.
        arrData = strCurDate.Split("/"c, "-"c, "."c)
        ' A four-digit first part means year first, so reversing the order gives day, month, year.
        ' Other input is always read as day/month/year.
        If Len(arrData(0)) = 4 Then Array.Reverse(arrData)
        Dim year, month, day, hour, minute, second As Integer
        ' A year of up to two digits gets 2000 added, so 07 becomes 2007. Three or four digits are
        ' used as they are, and longer parts keep their first four characters.
        If Len(arrData(2)) <= 2 Then
            year = 2000 + CInt(arrData(2))
        ElseIf Len(arrData(2)) <= 4 Then
            year = CInt(arrData(2))
        Else
            year = CInt(Mid(arrData(2), 1, 4))
        End If
        month = CInt(arrData(1))
        day = CInt(arrData(0))

        hour = 0
        minute = 0
        second = 0
        If strTime <> "" Then
            ' Each time part goes through CInt, so a part that is not a number throws here without
            ' a catch.
            arrData = Split(strTime, ":")
            If arrData.Length >= 1 Then
                If CInt(arrData(0)) <> 0 Then
                    hour = CInt(arrData(0))
                End If
            End If
            If arrData.Length >= 2 Then
                If CInt(arrData(1)) <> 0 Then
                    minute = CInt(arrData(1))
                End If
            End If
            If arrData.Length >= 3 Then
                If CInt(arrData(2)) <> 0 Then
                    second = CInt(arrData(2))
                End If
            End If
        End If

        ' Out-of-range parts make this constructor throw ArgumentOutOfRangeException. One example
        ' is month 25 from month-first text that still passed IsDate.
        Return New Date(year, month, day, hour, minute, second)
    End Function
End Module
