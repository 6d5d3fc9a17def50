Imports System.IO

''' <summary>仕訳 (F3010_Journal) and 交通費 (F3020_Commute).</summary>
Public Class JournalTests
    Inherits FormTest

    ''' <summary>
    ''' Each row of T_仕訳帳 becomes one space-joined string in 通番 order, so a whole journal can be
    ''' compared in a single assertion.
    ''' </summary>
    Private Shared Function Journal() As String()
        Return Query("SELECT 通番 || ' ' || 年月日 || ' ' || 借方C || ' ' || 貸方C || ' ' || 金額 || ' ' || 摘要 FROM T_仕訳帳 ORDER BY 通番") _
            .Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray()
    End Function

    ''' <summary>
    ''' Each T_交通費1 row becomes "通番 借貸 内訳". An empty 内訳 leaves a trailing space, as in "202500008 1
    ''' ".
    ''' </summary>
    Private Shared Function Commute() As String()
        Return Query("SELECT 通番 || ' ' || 借貸 || ' ' || 内訳 FROM T_交通費1 ORDER BY 通番").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray()
    End Function

    ''' <summary>
    ''' The date is set after the form opens, so the form's own default date does not decide the
    ''' entry number or the year shown.
    ''' </summary>
    Private Shared Function OpenJournal(ByVal day As Date) As F3010_Journal
        Dim f = Open(Of F3010_Journal)()
        f.dtpJournal.Value = day
        Return f
    End Function

    ''' <summary>
    ''' Only the four input controls are filled. The caller then clicks the button it is testing, so
    ''' the same helper serves both add and refused-input cases.
    ''' </summary>
    Private Shared Sub Enter(ByVal f As F3010_Journal, ByVal debit As String, ByVal credit As String, ByVal yen As String, ByVal memo As String)
        f.cbxDebtor.Text = debit
        f.cbxCreditor.Text = credit
        f.txtYen.Text = yen
        f.txtComplement.Text = memo
    End Sub

    <Test>
    Public Sub AddSavesTheEntryUnderTheYearsFirstNumber()
        Dim f = OpenJournal(New Date(2025, 3, 10))
        Enter(f, "1010) 現金", "4010) 売上", "1,200", "あいうえおかきくけこさしすせそたちつてと")
        f.btnAdd.PerformClick()

        Assert.That(Journal(), Iz.EqualTo({"202500001 20250310 1010 4010 1200 あいうえおかきくけこさしすせそ"}))
        ' Neither side is the travel account, so no T_交通費1 row may appear.
        Assert.That(Commute(), Iz.Empty)
        Dim row As DataGridViewRow = f.grdView.Rows(0)
        Assert.That({row.Cells("借方").Value, row.Cells("貸方").Value}, Iz.EqualTo({"現金", "売上"}))
        Assert.That(Messages, Iz.EqualTo({"追加終了。"}))
    End Sub

    <Test>
    Public Sub TravelAccountOnEitherSideAddsItsTravelRow()
        ' An existing 202500007 shows that new numbers continue from the year's highest number,
        ' 00008 and then 00009, rather than from a count of rows.
        AddEntry("202500007", "20250101", "1010", "4010", 10)
        Dim f = OpenJournal(New Date(2025, 3, 10))
        Enter(f, "5010) 旅費交通費", "1010) 現金", "300", "")
        f.btnAdd.PerformClick()
        Enter(f, "1010) 現金", "5010) 旅費交通費", "50", "")
        f.btnAdd.PerformClick()
        ' 借貸 records the travel account's side: 1 when it is the debit, as in 5010/1010, and -1
        ' when it is the credit, as in 1010/5010.
        Assert.That(Commute(), Iz.EqualTo({"202500008 1 ", "202500009 -1 "}))
    End Sub

    <Test>
    Public Sub ChosenRowIsUpdatedThenMovedToAnotherYearThenDeleted()
        AddEntry("202500001", "20250310", "5010", "1010", 1000, "a")
        ' A travel row is added by hand so the test can check that it follows its entry through
        ' the renumbering and the delete.
        Exec("INSERT INTO T_交通費1 (通番, 内訳, 借貸) VALUES ('202500001', '', 1)")
        Dim f = OpenJournal(New Date(2025, 3, 10))
        ClickRow(f.grdView, 0)
        ' Clicking a grid row loads it into the inputs, with the account shown as "code) name" and
        ' the amount given thousands separators. The click also switches the form to update mode.
        Assert.That({f.lblItemNo.Text, f.cbxDebtor.Text, f.cbxCreditor.Text, f.txtYen.Text}, Iz.EqualTo({"202500001", "5010) 旅費交通費", "1010) 現金", "1,000"}))
        Assert.That(f.rdoUpdate.Checked, Iz.True)

        f.txtYen.Text = "2,000"
        f.btnUpdate.PerformClick()
        Assert.That(Journal(), Iz.EqualTo({"202500001 20250310 5010 1010 2000 a"}))

        ' Moving the date into 2024 renumbers the entry to that year's first number, 202400001.
        ' Its travel row moves with it, keeping its 借貸 of 1.
        f.dtpJournal.Value = New Date(2024, 12, 31)
        f.btnUpdate.PerformClick()
        Assert.That(Journal(), Iz.EqualTo({"202400001 20241231 5010 1010 2000 a"}))
        Assert.That(Commute(), Iz.EqualTo({"202400001 1 "}))

        ClickRow(f.grdView, 0)
        f.rdoDelete.Checked = True
        f.btnDelete.PerformClick()
        Assert.That(Journal(), Iz.Empty)
        Assert.That(Commute(), Iz.Empty)
        ' Both updates and the delete each show a confirmation and then a completion message,
        ' which gives six messages in this order.
        Assert.That(Messages, Iz.EqualTo({"仕訳を修正登録します。", "修正終了。", "仕訳を修正登録します。", "修正終了。",
                                          "表示されている仕訳を削除します。", "削除を終了しました。"}))
    End Sub

    <Test>
    Public Sub EntryMistakesAreRefused()
        Dim f = OpenJournal(New Date(2025, 3, 10))
        Enter(f, "", "4010) 売上", "100", "")
        ' Setting Text to "" may still leave an item selected, so the index is cleared to make the
        ' debit truly empty.
        f.cbxDebtor.SelectedIndex = -1
        f.btnAdd.PerformClick()
        Enter(f, "1010) 現金", "", "100", "")
        f.cbxCreditor.SelectedIndex = -1
        f.btnAdd.PerformClick()
        ' "12.5" is not an integer, so the third click is refused like the first two. No row is
        ' written in any of the three cases.
        Enter(f, "1010) 現金", "4010) 売上", "12.5", "")
        f.btnAdd.PerformClick()
        Assert.That(Messages, Iz.EqualTo({"借方欄が空欄です。", "貸方欄が空欄です。", "金額を整数で入力してください。"}))
        Assert.That(Journal(), Iz.Empty)
    End Sub

    <Test>
    Public Sub PrintWritesAndPrintsTheYearsJournal()
        AddEntry("202500001", "20250310", "1010", "4010", 1200, "売上金")
        Dim f = OpenJournal(New Date(2025, 3, 10))
        ' The captured print text must match the lines written to 仕訳帳.xls. The sheet is headed by
        ' the whole calendar year of the chosen date.
        Dim paper As String = Printed(AddressOf f.btnPrint.PerformClick)
        Dim expected As String() = {"仕訳帳", "", "2025年1月1日～2025年12月31日", "年月日" & vbTab & "借方" & vbTab & "貸方" & vbTab & "金額" & vbTab & "摘要",
                                    "20250310" & vbTab & "現金" & vbTab & "売上" & vbTab & "1200" & vbTab & "売上金"}
        Assert.That(File.ReadAllLines(CC.FILE_FOLDER & "仕訳帳.xls"), Iz.EqualTo(expected))
        Assert.That(paper, Iz.EqualTo(String.Join(Environment.NewLine, expected) & Environment.NewLine))
        Assert.That(Messages, Iz.EqualTo({"印刷を終了しました。"}))
    End Sub

    <Test>
    Public Sub PrintWithoutTheTemplateSaysSoAndWritesNothing()
        AddEntry("202500001", "20250310", "1010", "4010", 1200)
        ' The output file is deleted first, so the check that it does not exist afterwards proves
        ' this run wrote nothing.
        File.Delete(CC.FILE_FOLDER & "仕訳帳.xls")
        ' The template is moved aside and put back in Finally, so later tests find it even if the
        ' click throws.
        File.Move(CC.FILE_FOLDER & "仕訳帳原紙.xls", CC.FILE_FOLDER & "原紙.bak")
        Try
            OpenJournal(New Date(2025, 3, 10)).btnPrint.PerformClick()
        Finally
            File.Move(CC.FILE_FOLDER & "原紙.bak", CC.FILE_FOLDER & "仕訳帳原紙.xls")
        End Try
        Assert.That(Messages, Iz.EqualTo({"[" & CC.FILE_FOLDER & "仕訳帳原紙.xls]が見つかりません。"}))
        Assert.That(File.Exists(CC.FILE_FOLDER & "仕訳帳.xls"), Iz.False)
    End Sub

    <Test>
    Public Sub TravelCostsAreListedWithTheOtherSideAndTakeADetail()
        ' The other side is a liability account, so the commute list must show account names other
        ' than 現金.
        AddAccount("2010", "未払金", "負債", "貸")
        AddEntry("202500001", "20250310", "5010", "2010", 300, "電車")
        AddEntry("202500002", "20250311", "1010", "5010", 50, "払戻")
        Exec("INSERT INTO T_交通費1 (通番, 内訳, 借貸) VALUES ('202500001', '', 1), ('202500002', '', -1)")
        Dim journal = OpenJournal(New Date(2025, 3, 10))
        journal.btnToCommute.PerformClick()
        Dim f As F3020_Commute = Windows.Forms.Application.OpenForms.OfType(Of F3020_Commute).Single()
        f.cbxYear.Text = "2025"
        ' The other side's name appears with the amount, and the amount is negative when travel
        ' was the credit: the 50 refund shows as -50.
        Assert.That(f.grdView.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("相手科目").Value.ToString & " " & r.Cells("金額").Value.ToString),
                    Iz.EqualTo({"未払金 300", "現金 -50"}))

        ClickRow(f.grdView, 0)
        f.txtDetail.Text = "東京－横浜　往復　打合せのため　ＪＲ線利用　１２３４５"
        f.btnUpdate.PerformClick()
        ' The 27-character detail is stored as its first 20 characters, and only the chosen row
        ' changes.
        Assert.That(Commute(), Iz.EqualTo({"202500001 1 東京－横浜　往復　打合せのため　ＪＲ線利", "202500002 -1 "}))

        Dim paper As String = Printed(AddressOf f.btnPrint.PerformClick)
        ' The first two sheet lines are skipped. From the period line on, each row holds date,
        ' signed amount, journal memo and detail, with an empty detail left as a trailing tab.
        Assert.That(File.ReadAllLines(CC.FILE_FOLDER & "交通費.xls").Skip(2), Iz.EqualTo({
            "2025年1月1日～2025年12月31日", "年月日" & vbTab & "金額" & vbTab & "摘要" & vbTab & "内訳",
            "20250310" & vbTab & "300" & vbTab & "電車" & vbTab & "東京－横浜　往復　打合せのため　ＪＲ線利",
            "20250311" & vbTab & "-50" & vbTab & "払戻" & vbTab}))
        Assert.That(paper, Does.Contain("20250311" & vbTab & "-50"))

        f.btnToJournal.PerformClick()
        ' Going back must leave exactly one visible journal form, not a second copy opened over
        ' the first.
        Assert.That(Windows.Forms.Application.OpenForms.OfType(Of F3010_Journal).Count(Function(j) j.Visible), Iz.EqualTo(1))
        Assert.That(Messages, Iz.EqualTo({"修正終了。", "印刷を終了しました。"}))
    End Sub

End Class
