Imports System.IO

''' <summary>総勘定元帳 (F3030_GeneralLedger) and 現金出納帳 (F3040_CashIO).</summary>
Public Class LedgerTests
    Inherits FormTest

    ''' <summary>
    ''' Only the named cells are joined with spaces, so empty cells show up as doubled spaces in the
    ''' expected strings.
    ''' </summary>
    Private Shared Function Shown(ByVal grid As DataGridView, ByVal ParamArray columns As String()) As String()
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(" ", columns.Select(Function(c) r.Cells(c).Value.ToString))).ToArray()
    End Function

    ''' <summary>
    ''' The 2025 entries are inserted out of date order, to show that the views sort by date. The
    ''' 2024 entry must not appear in 2025, and cash opens 2025 at 10000.
    ''' </summary>
    Private Shared Sub ArrangeCashYear()
        Exec("INSERT INTO T_期初設定 (年度, 科目C, 金額) VALUES ('2025', '1010', 10000)")
        AddEntry("202500002", "20250105", "1010", "4010", 3000, "売上金")
        AddEntry("202500001", "20250101", "5010", "1010", 500, "電車")
        AddEntry("202400001", "20241231", "1010", "4010", 7, "前年")
    End Sub

    <Test>
    Public Sub LedgerRunsTheDebitAccountsBalanceFromTheOpeningRow()
        ArrangeCashYear()
        Dim f = Open(Of F3030_GeneralLedger)()
        f.cbxAccount.Text = "1010) 現金"
        f.cbxYear.Text = "2025"
        ' The opening row carries 10000 as the balance. A debit account adds debits and subtracts
        ' credits: 10000 − 500 = 9500, then 9500 + 3000 = 12500.
        Assert.That(Shown(f.grdView, "年月日", "借方", "貸方", "残高", "相手科目", "摘要"), Iz.EqualTo({
            "20250101   10000  ", "20250101  500 9500 旅費交通費 電車", "20250105 3000  12500 売上 売上金"}))

        Dim paper As String = Printed(AddressOf f.btnPrint.PerformClick)
        Dim sheet As String() = File.ReadAllLines(CC.FILE_FOLDER & "総勘定元帳.xls")
        Assert.That(sheet.Take(3), Iz.EqualTo({"総勘定元帳", "勘定科目" & vbTab & "現金(1010)", "2025年1月1日～2025年12月31日"}))
        ' The last sheet row keeps the grid's column order, with the empty credit cell written as
        ' an empty field.
        Assert.That(sheet.Last(), Iz.EqualTo(String.Join(vbTab, {"20250105", "3000", "", "12500", "売上", "売上金"})))
        Assert.That(paper, Does.Contain("12500"))
        Assert.That(Messages, Iz.EqualTo({"印刷を終了しました。"}))
    End Sub

    <Test>
    Public Sub LedgerOfACreditAccountAddsCredits()
        ArrangeCashYear()
        AddEntry("202500003", "20250201", "4010", "1010", 1000, "返品")
        Dim f = Open(Of F3030_GeneralLedger)()
        f.cbxYear.Text = "2025"
        f.cbxAccount.Text = "4010) 売上"
        ' 4010 has no opening amount, so its first row is 0. A credit account adds credits and
        ' subtracts debits: 0 + 3000 = 3000, then 3000 − 1000 for the 返品 entry = 2000.
        Assert.That(Shown(f.grdView, "残高"), Iz.EqualTo({"0", "3000", "2000"}))
    End Sub

    <Test>
    Public Sub LedgerOfAYearWithoutEntriesShowsTheMessage()
        ArrangeCashYear()
        Dim f = Open(Of F3030_GeneralLedger)()
        f.cbxAccount.Text = "1010) 現金"
        f.cbxYear.Text = "2023"
        ' 2023 has no entries, so the message replaces the grid and printing is disabled.
        Assert.That(f.lblMsg.Visible And Not f.grdView.Visible And Not f.btnPrint.Enabled, Iz.True)
    End Sub

    <Test>
    Public Sub CashBookRunsReceiptsAndPaymentsFromTheOpeningRow()
        ArrangeCashYear()
        Dim f = Open(Of F3040_CashIO)()
        f.cbxYear.Text = "2025"
        ' The cash book gives the same running balance as the 現金 ledger, with 預入 and 引出 in place
        ' of 借方 and 貸方.
        Assert.That(Shown(f.grdView, "年月日", "預入", "引出", "残高", "相手科目", "摘要"), Iz.EqualTo({
            "20250101   10000  ", "20250101  500 9500 旅費交通費 電車", "20250105 3000  12500 売上 売上金"}))

        Printed(AddressOf f.btnPrint.PerformClick)
        Dim sheet As String() = File.ReadAllLines(CC.FILE_FOLDER & "現金出納帳.xls")
        Assert.That(sheet(2), Iz.EqualTo("2025年1月1日～2025年12月31日"))
        Assert.That(sheet.Last(), Iz.EqualTo(String.Join(vbTab, {"20250105", "3000", "", "12500", "売上", "売上金"})))
        Assert.That(Messages, Iz.EqualTo({"印刷を終了しました。"}))
    End Sub

    <Test>
    Public Sub CashBookNeedsTheYearsOpeningAmountAndEntries()
        ArrangeCashYear()
        Dim f = Open(Of F3040_CashIO)()
        ' 2024 has an entry but no opening amount in T_期初設定, so the screen names the missing
        ' setting. 2023 lacks both and only shows lblMsg.
        f.cbxYear.Text = "2024"
        Assert.That(Messages, Iz.EqualTo({"2024年度は期初設定がされていません。"}))
        f.cbxYear.Text = "2023"
        Assert.That(f.lblMsg.Visible And Not f.grdView.Visible, Iz.True)
    End Sub

End Class
