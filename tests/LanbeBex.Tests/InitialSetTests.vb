''' <summary>期初設定 (F3000_InitialSet).</summary>
Public Class InitialSetTests
    Inherits FormTest

    ''' <summary>
    ''' The opening amounts of one year keyed by account code, read straight from the table; empty
    ''' when the year has none.
    ''' </summary>
    Private Shared Function Opening(ByVal year As String) As Dictionary(Of String, Long)
        Return Query("SELECT 科目C, 金額 FROM T_期初設定 WHERE 年度 = ? ORDER BY 科目C", year).Rows.Cast(Of DataRow) _
            .ToDictionary(Function(r) r(0).ToString, Function(r) Convert.ToInt64(r(1)))
    End Function

    Private Shared Function ShownCodes(ByVal f As F3000_InitialSet) As String()
        Return f.grdView.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("科目C").Value.ToString).ToArray()
    End Function

    <Test>
    Public Sub FirstYearAutoSetWritesZeroForEveryAccount()
        Dim f = Open(Of F3000_InitialSet)()
        ' With no opening rows at all, the screen asks for auto-setting and keeps manual entry
        ' disabled.
        Assert.That(f.lblMsg.Text, Iz.EqualTo("初年度は自動設定してください"))
        Assert.That(f.rdoManual.Enabled, Iz.False)
        f.cbxYear.Text = "2025"
        f.btnAutoSet.PerformClick()

        ' The first year writes a 0 row for all five accounts of the fresh database, yet only 1010
        ' and 3010 are expected in the grid.
        Assert.That(Opening("2025"), Iz.EqualTo(New Dictionary(Of String, Long) From {{"1010", 0}, {"3010", 0}, {"4010", 0}, {"5010", 0}, {"9990", 0}}))
        Assert.That(ShownCodes(f), Iz.EqualTo({"1010", "3010"}))
        Assert.That(f.rdoManual.Enabled And f.rdoRemove.Enabled, Iz.True)
        Assert.That(Messages, Iz.EqualTo({"2025年度の自動期初設定を行います。", "期初設定を終了しました。"}))
    End Sub

    <Test>
    Public Sub ManualAddUpdateAndDeleteChangeOneAccount()
        AddAccount("1020", "普通預金", "資産", "借")
        Exec("INSERT INTO T_期初設定 (年度, 科目C, 金額) VALUES ('2025', '1010', 0), ('2025', '3010', 0)")
        Dim f = Open(Of F3000_InitialSet)()
        f.cbxYear.Text = "2025"
        Assert.That(f.rdoManual.Checked, Iz.True)

        ' The account is chosen by its "code) name" text, and "2,000" with its thousands separator
        ' is expected to be stored as 2000.
        f.cbxAccount.Text = "1020) 普通預金"
        f.txtYen.Text = "2,000"
        f.btnAdd.PerformClick()
        f.cbxAccount.SelectedIndex = -1
        f.cbxAccount.Text = "1010) 現金"
        ' Choosing 1010 is expected to show its stored amount, 0, before it is changed to 1500.
        Assert.That(f.txtYen.Text, Iz.EqualTo("0"))
        f.txtYen.Text = "1,500"
        f.btnUpdate.PerformClick()
        Assert.That(Opening("2025"), Iz.EqualTo(New Dictionary(Of String, Long) From {{"1010", 1500}, {"1020", 2000}, {"3010", 0}}))

        f.cbxAccount.SelectedIndex = -1
        f.cbxAccount.Text = "1020) 普通預金"
        f.btnDelete.PerformClick()
        Assert.That(Opening("2025").Keys, Iz.EqualTo({"1010", "3010"}))
        Assert.That(Messages, Iz.EqualTo({"[普通預金] の期初設定を追加します。", "追加終了。", "[現金] の期初設定を修正します。", "修正終了。",
                                          "[普通預金] の期初設定を削除します。", "削除終了。"}))
    End Sub

    <Test>
    Public Sub AmountsMustBeGivenAsWholeNumbers()
        Exec("INSERT INTO T_期初設定 (年度, 科目C, 金額) VALUES ('2025', '1010', 0)")
        Dim f = Open(Of F3000_InitialSet)()
        f.cbxYear.Text = "2025"
        f.cbxAccount.Text = "3010) 前期所得"
        f.txtYen.Text = ""
        f.btnAdd.PerformClick()
        f.txtYen.Focus()
        f.txtYen.Text = "12.5"
        ' No button is clicked here: the second message is expected when focus leaves the amount
        ' field holding 12.5.
        f.cbxAccount.Focus()
        Assert.That(Messages, Iz.EqualTo({"金額を入力してください。", "金額を整数で入力してください。"}))
        Assert.That(Opening("2025").Keys, Iz.EqualTo({"1010"}))
    End Sub

    ''' <summary>The second case has no asset rows: its debit side sums to Null and counts as 0.</summary>
    <TestCase("('2025', '1010', 1000), ('2025', '3010', 0)", "1,000", "0")>
    <TestCase("('2025', '3010', 1000)", "0", "1,000")>
    Public Sub LeavingAnUnbalancedYearShowsBothTotalsAndStays(ByVal rows As String, ByVal debit As String, ByVal credit As String)
        ' The test case's row text is joined straight into the INSERT.
        Exec("INSERT INTO T_期初設定 (年度, 科目C, 金額) VALUES " & rows)
        Dim f = Open(Of F3000_InitialSet)()
        f.cbxYear.Text = "2025"
        ' Leaving 2025 for 2024 is refused: in the first case 1010's 1000 is on the debit side
        ' against 3010's 0; in the second only 3010 has 1000, on the credit side, and the debit
        ' total shows 0.
        f.cbxYear.Text = "2024"
        Assert.That(Messages, Iz.EqualTo({"借方合計金額：" & debit & vbCrLf & "貸方合計金額：" & credit & vbCrLf & vbCrLf & "借方と貸方の合計金額が一致しません。"}))
        Assert.That(f.cbxYear.Text, Iz.EqualTo("2025"))
    End Sub

    <Test>
    Public Sub RemoveDeletesTheWholeYear()
        Exec("INSERT INTO T_期初設定 (年度, 科目C, 金額) VALUES ('2025', '1010', 0), ('2025', '3010', 0), ('2025', '4010', 0)")
        Dim f = Open(Of F3000_InitialSet)()
        f.cbxYear.Text = "2025"
        f.rdoRemove.Checked = True
        f.btnRemove.PerformClick()
        Assert.That(Opening("2025"), Iz.Empty)
        ' With the year's rows gone, the screen is back at the first-year prompt.
        Assert.That(f.lblMsg.Text, Iz.EqualTo("初年度は自動設定してください"))
        Assert.That(Messages, Iz.EqualTo({"2025年度の期初設定内容を削除します。", "設定削除終了。"}))
    End Sub

    <Test>
    Public Sub LaterYearCarriesThePreviousWorksheetOver()
        AddAccount("1020", "普通預金", "資産", "借")
        AddAccount("2010", "借入金", "負債", "貸")
        AddAccount("3020", "元入金", "資本", "貸")
        ' A 2024 opening row makes 2025 a later year, so auto-set reads the 2024 worksheet instead
        ' of writing zeros.
        Exec("INSERT INTO T_期初設定 (年度, 科目C, 金額) VALUES ('2024', '1010', 0)")
        Exec("INSERT INTO T_精算表 (年度, 科目C, 金額) VALUES ('2024', '1010', 5000), ('2024', '1020', 2000), ('2024', '2010', 1000), " &
             "('2024', '3020', 3000), ('2024', '3010', 999), ('2024', '4010', 8000), ('2024', '5010', 100), ('2024', '9990', 0)")
        Dim f = Open(Of F3000_InitialSet)()
        f.cbxYear.Text = "2025"
        f.btnAutoSet.PerformClick()
        ' 1010, 1020, 2010 and 3020 carry their worksheet amounts; 3010 gets 3000, not its
        ' worksheet 999, which balances 7000 of assets against 1000 + 3000 + 3000; 4010, 5010 and
        ' 9990 start at 0.
        Assert.That(Opening("2025"), Iz.EqualTo(New Dictionary(Of String, Long) From {
            {"1010", 5000}, {"1020", 2000}, {"2010", 1000}, {"3010", 3000}, {"3020", 3000}, {"4010", 0}, {"5010", 0}, {"9990", 0}}))
    End Sub

    <Test>
    Public Sub LaterYearWithoutAPreviousWorksheetWritesNothing()
        ' Only 2023 has opening rows, so there is no 2024 worksheet to carry over and nothing is
        ' written.
        Exec("INSERT INTO T_期初設定 (年度, 科目C, 金額) VALUES ('2023', '1010', 0)")
        Dim f = Open(Of F3000_InitialSet)()
        f.cbxYear.Text = "2025"
        f.btnAutoSet.PerformClick()
        Assert.That(Messages, Iz.EqualTo({"前年度の精算表が未作成なので、2025年度の自動期初設定はできません"}))
        Assert.That(Opening("2025"), Iz.Empty)
    End Sub

End Class
