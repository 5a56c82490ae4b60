''' <summary>
''' Checks HotSpotAccount_Data.LoadHotSpotDataFromTextFile on CSV files written by Db.Csv. Load
''' asserts that each load succeeds, with 45 as the default minute count, and returns the parsed
''' rows. The two tests then check how fields are split, how dates are read and what error text each
''' row gets.
''' </summary>
Public Class CsvTests
    Private Shared Function Load(ByVal ParamArray lines As String()) As List(Of HotSpotAccount_Data)
        Dim accounts As List(Of HotSpotAccount_Data) = Nothing, errorText As String = Nothing
        Assert.True(HotSpotAccount_Data.LoadHotSpotDataFromTextFile(Csv(lines), 45, accounts, errorText))
        Return accounts
    End Function

    <Fact>
    Public Sub ReadsQuotedFieldsShortRowsAndDates()
        ' Row a reads 01/02/27 day first, as 1 February 2027. Row c has an empty minute field and
        ' takes the default 45. Row d's 32/13/2026 is no date, so its ExpireDate stays
        ' Date.MinValue, yet every row can still be inserted.
        Dim rows = Load("a,""p,1"",10,01/02/27,""note, with comma""",
                        "b,p2",
                        "c,p3,,31/12/2099 23:59:30",
                        "d,p4,5,32/13/2026",
                        "e,p5,5,31-12-2026 10:00",
                        "f,p6,5,31.12.26",
                        "g,p7,5,2026-12-31")
        Assert.Equal({"a", "p,1", "note, with comma"}, {rows(0).UserName, rows(0).NetPassword, rows(0).AccountInfo})
        Assert.Equal(#2/1/2027#, rows(0).ExpireDate)
        Assert.Equal({"b", "p2", ""}, {rows(1).UserName, rows(1).NetPassword, rows(1).AccountInfo})
        Assert.Equal(Date.MinValue, rows(1).ExpireDate)
        Assert.Equal(45, rows(2).NoMinute)
        Assert.Equal(#12/31/2099 11:59:30 PM#, rows(2).ExpireDate)
        Assert.Equal(Date.MinValue, rows(3).ExpireDate)
        Assert.Equal({#12/31/2026 10:00:00 AM#, #12/31/2026#, #12/31/2026#}, rows.Skip(4).Select(Function(r) r.ExpireDate))
        Assert.True(rows.All(Function(r) r.CanInsertIntoDB))
    End Sub

    <Fact>
    Public Sub MarksRowsWithoutUserOrPasswordOrWithWordMinutes()
        Dim rows = Load(",p1,10", "u2,,10", "u3,p3,ten", "u4,p4,7")
        ' Each fault gives its own error text and blocks the insert, while u4 passes with empty
        ' text.
        Assert.Equal({"ไม่ได้ระบุ user name", "ไม่ได้ระบุ password", "minute ต้องเป็นตัวเลขเท่านั้น", ""}, rows.Select(Function(r) r.ErrorText))
        Assert.Equal({False, False, False, True}, rows.Select(Function(r) r.CanInsertIntoDB))
    End Sub
End Class
