''' <summary>CC's rules that the jobs rest on.</summary>
Public Class CCTests

    <Test>
    Public Sub DatesGoBothWaysAndImpossibleOnesAreRefused()
        Assert.That(CC.Date2Ymd(New Date(2024, 3, 5)), Iz.EqualTo("20240305"))
        Assert.That(CC.Ymd2Date("20240305"), Iz.EqualTo(New Date(2024, 3, 5)))
        ' 2023 has no 29 February, so 30 February comes back as CC.ERR_DATE, and so does a string
        ' too short to be a date.
        Assert.That(CC.Ymd2Date("20230230"), Iz.EqualTo(CC.ERR_DATE))
        Assert.That(CC.Ymd2Date("2024"), Iz.EqualTo(CC.ERR_DATE))
    End Sub

    <Test>
    Public Sub MaxDayFollowsTheGregorianLeapRule()
        ' A year divisible by 400 is a leap year (2000), one divisible by 100 but not by 400 is
        ' not (1900), and one divisible by 4 otherwise is (2024).
        Assert.That(CC.MaxDay(2000, 2), Iz.EqualTo(29))
        Assert.That(CC.MaxDay(1900, 2), Iz.EqualTo(28))
        Assert.That(CC.MaxDay(2024, 2), Iz.EqualTo(29))
        Assert.That(CC.MaxDay(2023, 2), Iz.EqualTo(28))
        Assert.That(CC.MaxDay(2024, 4), Iz.EqualTo(30))
        Assert.That(CC.MaxDay(2024, 12), Iz.EqualTo(31))
    End Sub

    <Test>
    Public Sub PadLeft0PadsDigitsAndKeepsLongerText()
        Assert.That(CC.PadLeft0("5", 2), Iz.EqualTo("05"))
        Assert.That(CC.PadLeft0("007", 4), Iz.EqualTo("0007"))
        Assert.That(CC.PadLeft0("123", 2), Iz.EqualTo("123"))
    End Sub

    <Test>
    Public Sub NLeftBCutsByShiftJisBytes()
        ' "あ" takes two Shift-JIS bytes, so "aあb" is 4; cut at 2 bytes, True keeps the character
        ' that crosses the limit and False drops it.
        Assert.That(CC.NGetByteCount("aあb"), Iz.EqualTo(4))
        Assert.That(CC.NLeftB("aあb", 2, True), Iz.EqualTo("aあ"))
        Assert.That(CC.NLeftB("aあb", 2, False), Iz.EqualTo("a"))
        Assert.That(CC.NLeftB("あい", 1, False), Iz.EqualTo(String.Empty))
        Assert.That(CC.NLeftB("aあb", 9, False), Iz.EqualTo("aあb"))
    End Sub

    <Test>
    Public Sub IsIntegerTakesOneSignAndBlanksOnly()
        ' Blanks around the number and one leading sign are allowed; a sign alone, a decimal point
        ' or empty text are not.
        Assert.That(CC.IsInteger(" -12 "), Iz.True)
        Assert.That(CC.IsInteger("+7"), Iz.True)
        Assert.That(CC.IsInteger("-"), Iz.False)
        Assert.That(CC.IsInteger("1.5"), Iz.False)
        Assert.That(CC.IsInteger(""), Iz.False)
    End Sub

    <Test>
    Public Sub GridRowIndexPassesOverEmptyCells()
        Using grid As New DataGridView
            grid.Columns.Add("科目C", "科目C")
            grid.Rows.Add("1010")
            ' -1 means no row holds the value in that column.
            Assert.That(CC.GridRowIndex(grid, "科目C", "1010"), Iz.EqualTo(0))
            Assert.That(CC.GridRowIndex(grid, "科目C", "2010"), Iz.EqualTo(-1))
        End Using
    End Sub

End Class
