Imports System.IO

''' <summary>精算表 (F3100_TBalance) and 決算諸表 (F3200_BSPL).</summary>
Public Class StatementTests
    Inherits FormTest

    ''' <summary>
    ''' Every cell of each row is joined with spaces, so an empty cell shows as a doubled or
    ''' trailing space.
    ''' </summary>
    Private Shared Function Shown(ByVal grid As DataGridView) As String()
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(" ", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value.ToString))).ToArray()
    End Function

    Private Shared Function Worksheet(ByVal year As String) As String()
        Return Query("SELECT 科目C || ' ' || 金額 FROM T_精算表 WHERE 年度 = ? ORDER BY 科目C", year).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray()
    End Function

    ''' <summary>A year-end worksheet for 2025 with one entry in the journal, as F3100 would leave it.</summary>
    Private Shared Sub ArrangeWorksheet(ByVal ParamArray amounts As Object())
        AddEntry("202500001", "20250105", "1010", "4010", 3000)
        AddEntry("202500002", "20250210", "4010", "1010", 200)
        For i As Integer = 0 To amounts.Length - 1 Step 2
            Exec("INSERT INTO T_精算表 (年度, 科目C, 金額) VALUES ('2025', ?, ?)", amounts(i), amounts(i + 1))
        Next
    End Sub

    <Test>
    Public Sub WorksheetIsCreatedFromOpeningAmountsAndTheYearsEntries()
        Exec("INSERT INTO T_期初設定 (年度, 科目C, 金額) VALUES ('2025', '1010', 10000), ('2025', '3010', 10000)")
        AddEntry("202500001", "20250105", "1010", "4010", 3000)
        AddEntry("202500002", "20250101", "5010", "1010", 500)
        AddEntry("202400001", "20241231", "1010", "4010", 7)
        Dim f = Open(Of F3100_TBalance)()
        f.cbxYear.Text = "2025"
        Assert.That(f.lblMsg.Text, Iz.EqualTo("[作成]ボタンをクリックしてください"))
        f.btnCreate.PerformClick()

        ' 1010 is 10000 opening + 3000 − 500 = 12500, and the 2024 entry is left out. 3010 is
        ' carried from its opening amount. 9990 appears with 0 even though it has no entry.
        Assert.That(Worksheet("2025"), Iz.EqualTo({"1010 12500", "3010 10000", "4010 3000", "5010 500", "9990 0"}))
        Assert.That(Shown(f.grdView), Iz.EqualTo({"現金 12500", "前期所得 10000", "売上 3000", "旅費交通費 500", "諸口 0"}))
        ' Once the worksheet exists, create is disabled and delete is enabled.
        Assert.That(f.btnCreate.Enabled Or Not f.btnDelete.Enabled, Iz.False)
        Assert.That(Messages, Iz.EqualTo({"2025年度の精算表を作成します。", "2025年度の精算表を作成しました。"}))
    End Sub

    <Test>
    Public Sub WorksheetDeleteTakesTheStatementsWithIt()
        ArrangeWorksheet("1010", 2800, "4010", 2800)
        Exec("INSERT INTO T_貸借対照表 (DNo) VALUES ('2025001')")
        Exec("INSERT INTO T_損益計算書 (DNo) VALUES ('2025001')")
        Exec("INSERT INTO T_月別売上 (DNo) VALUES ('2025001'), ('2024001')")
        Dim f = Open(Of F3100_TBalance)()
        f.cbxYear.Text = "2025"
        f.btnDelete.PerformClick()
        Assert.That(Worksheet("2025"), Iz.Empty)
        ' Only statement rows whose DNo starts with 2025 are removed, so the 2024 monthly sales
        ' row remains.
        Assert.That(Scalar("SELECT ((SELECT COUNT(*) FROM T_貸借対照表) + (SELECT COUNT(*) FROM T_損益計算書)) || ' ' || (SELECT DNo FROM T_月別売上)"), Iz.EqualTo("0 2024001"))
        Assert.That(f.btnCreate.Enabled, Iz.True)
    End Sub

    <Test>
    Public Sub ScreensNeedTheYearsEntriesAndWorksheet()
        Dim tb = Open(Of F3100_TBalance)()
        tb.cbxYear.Text = "2025"
        Assert.That(tb.lblMsg.Text, Iz.EqualTo("当年度の仕訳データは入力されていません"))
        AddEntry("202500001", "20250105", "1010", "4010", 3000)
        Dim bspl = Open(Of F3200_BSPL)()
        bspl.cbxYear.Text = "2025"
        Assert.That(bspl.lblMsg.Text, Iz.EqualTo("当年度の精算表は作成されていません"))
        ' With no worksheet, or with no entries, neither screen lets the user create.
        Assert.That(tb.btnCreate.Enabled Or bspl.btnCreate.Enabled, Iz.False)
    End Sub

    <Test>
    Public Sub StatementsAreCreatedShownAndPrinted()
        AddAccount("1020", "普通預金", "資産", "借")
        AddAccount("2010", "借入金", "負債", "貸")
        AddAccount("3020", "元入金", "資本", "貸")
        ArrangeWorksheet("1010", 12500, "1020", 2000, "2010", 1000, "3010", 10000, "3020", 3000, "4010", 2800, "5010", 500, "9990", 0)
        Dim f = Open(Of F3200_BSPL)()
        f.cbxYear.Text = "2025"
        f.btnCreate.PerformClick()

        Assert.That(Shown(f.grdView), Iz.EqualTo({"現金 12500 借入金 1000", "普通預金 2000 元入金 3000", "  控除前所得 10500", "合　計 14500 合　計 14500"}))
        f.rdoPL.Checked = True
        ' Income less expenses: 2800 − 500 = 2300.
        Assert.That(Shown(f.grdView), Iz.EqualTo({"収　　入 売上 2800", "収　　入 収入計 2800", "経　　費 旅費交通費 500", "経　　費 経費計 500", "所得金額  2300"}))
        f.rdoSales.Checked = True
        ' Sales are grouped by month of the entry date: January 3000, February −200 for the debit
        ' to 売上, empty months 0, total 2800.
        Assert.That(Shown(f.grdView), Iz.EqualTo({"1 3000", "2 -200", "3 0", "4 0", "5 0", "6 0", "7 0", "8 0", "9 0", "10 0", "11 0", "12 0", "計 2800"}))

        Printed(AddressOf f.btnPrint.PerformClick)
        Dim sheet As String() = File.ReadAllLines(CC.FILE_FOLDER & "月別売上表.xls")
        Assert.That(sheet.Take(5), Iz.EqualTo({"月別売上表", "2025年度 月 別 売 上 金 額", "", "月" & vbTab & "金額", "1" & vbTab & "3000"}))
        Assert.That(sheet.Last(), Iz.EqualTo("計" & vbTab & "2800"))
        Assert.That(Messages, Iz.EqualTo({"印刷を終了しました。"}))

        ' Deleting the statements clears all three tables and lets the user create again.
        f.btnDelete.PerformClick()
        Assert.That(Scalar("SELECT (SELECT COUNT(*) FROM T_貸借対照表) + (SELECT COUNT(*) FROM T_損益計算書) + (SELECT COUNT(*) FROM T_月別売上)"), Iz.EqualTo(0))
        Assert.That(f.btnCreate.Enabled And Not f.grdView.Visible, Iz.True)
    End Sub

    <Test>
    Public Sub BalanceSheetWithMoreAssetsLeavesTheRightSideEmptyBelow()
        AddAccount("1020", "普通預金", "資産", "借")
        AddAccount("1030", "売掛金", "資産", "借")
        ArrangeWorksheet("1010", 100, "1020", 200, "1030", 300, "3010", 0)
        Dim f = Open(Of F3200_BSPL)()
        f.cbxYear.Text = "2025"
        f.btnCreate.PerformClick()
        ' There are no liabilities, so the right side shows only 控除前所得 of 600 and its cells stay
        ' empty beside the longer asset list.
        Assert.That(Shown(f.grdView), Iz.EqualTo({"現金 100 控除前所得 600", "普通預金 200  ", "売掛金 300  ", "合　計 600 合　計 600"}))
    End Sub

    <Test>
    Public Sub BalanceSheetWithMoreDebtsLeavesTheLeftSideEmptyBelow()
        AddAccount("2010", "借入金", "負債", "貸")
        AddAccount("2020", "未払金", "負債", "貸")
        ArrangeWorksheet("1010", 500, "2010", 200, "2020", 100, "3010", 0)
        Dim f = Open(Of F3200_BSPL)()
        f.cbxYear.Text = "2025"
        f.btnCreate.PerformClick()
        ' Debts total 300, so 控除前所得 is 500 − 300 = 200. The left side has one asset and is left
        ' empty for the lower rows.
        Assert.That(Shown(f.grdView), Iz.EqualTo({"現金 500 借入金 200", "  未払金 100", "  控除前所得 200", "合　計 500 合　計 500"}))
    End Sub

End Class
