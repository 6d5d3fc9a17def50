''' <summary>科目登録 (F2010_AccountMaster) and コード変更 (F2014_ACodeAlter).</summary>
Public Class AccountMasterTests
    Inherits FormTest

    Private Shared Function Account(ByVal code As String) As DataRow
        Dim dt As DataTable = Query("SELECT 科目, 種類, 借貸, Special FROM T_科目マスタ WHERE 科目C = ?", code)
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0))
    End Function

    <Test>
    Public Sub AddsAnUnknownCodeAfterConfirmation()
        Dim f = Open(Of F2010_AccountMaster)()
        f.txtCode.Text = "1020"
        ' Code 1020 is not in the fresh database, so Add is expected to be enabled as soon as the
        ' code is typed, before any name or type is given.
        Assert.That(f.btnAdd.Enabled, Iz.True)
        f.txtAccount.Text = "普通預金"
        f.cbxType.Text = "資産"
        f.btnAdd.PerformClick()

        ' The type 資産 is expected to store 借 as the side and an empty Special; the two messages
        ' are the add confirmation and the completion notice, both answered OK by the helper
        ' timer.
        Assert.That(Account("1020").ItemArray, Iz.EqualTo({"普通預金", "資産", "借", ""}))
        Assert.That(Messages, Iz.EqualTo({"科目コード [1020] を追加登録します。", "登録を終了しました。"}))
        Assert.That(f.grdView.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("科目C").Value.ToString), Has.Member("1020"))
        ' SetUp resets CC.UpdateDB to False before each test, so True here shows the add marked
        ' the database as changed.
        Assert.That(CC.UpdateDB, Iz.True)
    End Sub

    <Test>
    Public Sub CreditTypesGetKashiAndLongNamesAreCutTo16Bytes()
        Dim f = Open(Of F2010_AccountMaster)()
        f.txtCode.Text = "2010"
        ' These are 10 full-width characters, 20 Shift-JIS bytes; cut to 16 bytes only the first 8
        ' remain, "あいうえおかきく", and the type 負債 is expected to store 貸.
        f.txtAccount.Text = "あいうえおかきくけこ"
        f.cbxType.Text = "負債"
        f.btnAdd.PerformClick()
        Assert.That(Account("2010").ItemArray, Iz.EqualTo({"あいうえおかきく", "負債", "貸", ""}))
    End Sub

    <Test>
    Public Sub CancelledAddWritesNothing()
        Dim f = Open(Of F2010_AccountMaster)()
        f.txtCode.Text = "1020"
        f.txtAccount.Text = "普通預金"
        f.cbxType.Text = "資産"
        ' The queued Cancel goes to the first OK/Cancel box, the add confirmation, so nothing is
        ' written and UpdateDB stays False.
        Answers.Enqueue(DialogResult.Cancel)
        f.btnAdd.PerformClick()
        Assert.That(Account("1020"), Iz.Null)
        Assert.That(CC.UpdateDB, Iz.False)
    End Sub

    <Test>
    Public Sub KnownCodeLoadsAndUpdateSavesNameAndType()
        AddAccount("6010", "消耗品費", "経費", "借")
        Dim f = Open(Of F2010_AccountMaster)()
        f.txtCode.Text = "6010"
        ' A code already in the table fills name and type from it and disables Add.
        Assert.That({f.txtAccount.Text, f.cbxType.Text}, Iz.EqualTo({"消耗品費", "経費"}))
        Assert.That(f.btnAdd.Enabled, Iz.False)
        f.txtAccount.Text = "雑収入"
        f.cbxType.Text = "収入"
        f.btnUpdate.PerformClick()
        ' Changing the type from 経費 to 収入 is expected to flip the stored side from 借 to 貸 as well.
        Assert.That(Account("6010").ItemArray, Iz.EqualTo({"雑収入", "収入", "貸", ""}))
    End Sub

    <Test>
    Public Sub InputMistakesAreRefusedInOrder()
        Dim f = Open(Of F2010_AccountMaster)()
        f.txtCode.Text = "12a4"
        f.txtAccount.Text = "x"
        f.cbxType.Text = "資産"
        f.btnAdd.PerformClick()
        f.txtCode.Text = "1234"
        f.cbxType.Text = "資産"
        f.btnAdd.PerformClick()
        f.txtAccount.Text = "x"
        f.cbxType.SelectedIndex = -1
        f.btnAdd.PerformClick()
        ' Each of the three clicks is expected to give exactly one message, in the order code,
        ' name, type, and no row for 1234 is ever written.
        Assert.That(Messages, Iz.EqualTo({"科目コードは、4桁の整数で入力してください。", "科目を入力してください。", "種類を入力してください。"}))
        Assert.That(Account("1234"), Iz.Null)
    End Sub

    <Test>
    Public Sub DeleteRefusesSpecialAndUsedCodes()
        AddAccount("6010", "消耗品費", "経費", "借")
        ' 6010 is used twice in 2024, once as debit and once as credit, and once in 2025, so the
        ' refusal is expected to count per year across both sides: 2 and 1.
        AddEntry("202400001", "20240105", "6010", "1010", 100)
        AddEntry("202400002", "20240205", "1010", "6010", 100)
        AddEntry("202500001", "20250105", "6010", "1010", 100)
        Dim f = Open(Of F2010_AccountMaster)()
        f.txtCode.Text = "1010"
        ' 1010 is the account with Special set to CASH in the fresh database, as the code-change
        ' test shows, so it is refused as a special-purpose code.
        f.btnDelete.PerformClick()
        f.txtCode.Text = "6010"
        f.btnDelete.PerformClick()
        Assert.That(Messages, Iz.EqualTo({"このコードは特定の目的に使われるため、削除できません。",
            "コード[6010]には、過去に以下の仕訳データが存在するため、削除はできません。" & vbCrLf &
            vbCrLf & "        2024年  2件" & vbCrLf & "        2025年  1件"}))
        Assert.That(Account("1010"), Iz.Not.Null)
        Assert.That(Account("6010"), Iz.Not.Null)
    End Sub

    <Test>
    Public Sub DeleteRemovesAnUnusedCodeWithItsOpeningAndWorksheetRows()
        AddAccount("6010", "消耗品費", "経費", "借")
        ' The opening and worksheet rows for 6010 are expected to go with the account: the last
        ' assert adds both tables' counts and expects 0.
        Exec("INSERT INTO T_期初設定 (年度, 科目C, 金額) VALUES ('2025', ?, 0)", "6010")
        Exec("INSERT INTO T_精算表 (年度, 科目C, 金額) VALUES ('2025', ?, 0)", "6010")
        Dim f = Open(Of F2010_AccountMaster)()
        f.txtCode.Text = "6010"
        f.btnDelete.PerformClick()
        Assert.That(Messages, Iz.EqualTo({"コード [6010] を削除します。", "削除を終了しました。"}))
        Assert.That(Account("6010"), Iz.Null)
        Assert.That(Scalar("SELECT COUNT(*) FROM T_期初設定") + Scalar("SELECT COUNT(*) FROM T_精算表"), Iz.EqualTo(0))
    End Sub

    <Test>
    Public Sub CodeChangeRefusesACodeInUse()
        Dim f = Open(Of F2010_AccountMaster)()
        f.txtCode.Text = "1010"
        ' The menu's btnAlter click waits in the dialog's ShowDialog; the helper timer hands the
        ' open dialog to this handler, which tries 3010 and closes the dialog so the click
        ' returns.
        OnDialog = Sub(d As Form)
                       Dim alter = DirectCast(d, F2014_ACodeAlter)
                       alter.txtNewCode.Text = "3010"
                       alter.btnAlter.PerformClick()
                       alter.Close()
                   End Sub
        f.btnAlter.PerformClick()
        ' 3010 already exists in the fresh database, so the only message is the refusal.
        Assert.That(Messages, Iz.EqualTo({"コード [3010] は現在使われています。"}))
        Assert.That(Account("1010"), Iz.Not.Null)
    End Sub

    <Test>
    Public Sub CodeChangeCarriesEntriesBalancesAndTheSpecialSetting()
        AddEntry("202500001", "20250105", "1010", "4010", 500)
        Exec("INSERT INTO T_期初設定 (年度, 科目C, 金額) VALUES ('2025', '1010', 1000)")
        Dim f = Open(Of F2010_AccountMaster)()
        f.txtCode.Text = "1010"
        OnDialog = Sub(d As Form)
                       Dim alter = DirectCast(d, F2014_ACodeAlter)
                       alter.txtNewCode.Text = "1011"
                       alter.btnAlter.PerformClick()
                   End Sub
        f.btnAlter.PerformClick()
        Assert.That(Messages, Iz.EqualTo({"現コード [1010] を 新コード [1011] に変更します。", "コード変更を終了しました。"}))
        Assert.That(Account("1011").ItemArray, Iz.EqualTo({"現金", "資産", "借", "CASH"}))
        Assert.That(Scalar("SELECT 借方C FROM T_仕訳帳"), Iz.EqualTo("1011"))
        Assert.That(Scalar("SELECT 科目C FROM T_期初設定"), Iz.EqualTo("1011"))
        ' CC.AcCodeCash was 1010 after GetSettings in SetUp; the change is expected to move it to
        ' 1011 along with the journal, opening row and Special value.
        Assert.That(CC.AcCodeCash, Iz.EqualTo("1011"))
        Assert.That(f.txtCode.Text, Iz.EqualTo("1011"))
    End Sub

End Class
