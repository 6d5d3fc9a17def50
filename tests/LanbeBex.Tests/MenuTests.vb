Imports System.IO
Imports System.Reflection

''' <summary>The menu (F1000_Menu): its screens, the backup on exit, and the restore (F9000, F9010).</summary>
Public Class MenuTests
    Inherits FormTest

    ''' <summary>
    ''' Backups live in a "Backup" folder beside the running program.
    ''' </summary>
    Private Shared ReadOnly BackupFolder As String = Path.Combine(Windows.Forms.Application.StartupPath, "Backup")

    <SetUp>
    Public Sub ClearBackups()
        ' Each test starts with no backup folder, so earlier backups cannot change what is listed,
        ' pruned or restored.
        If Directory.Exists(BackupFolder) Then Directory.Delete(BackupFolder, True)
    End Sub

    ''' <summary>Runs one of the steps that the menu's Form_Closing takes before it ends the program.</summary>
    Private Shared Function CallMenu(ByVal name As String, ByVal ParamArray args As Object()) As Object
        ' The named non-public instance method is invoked on the shared Menu instance, so its
        ' arguments must match that method's parameters.
        Return GetType(F1000_Menu).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Menu, args)
    End Function

    <Test>
    Public Sub EachButtonOpensItsScreenAndClosingItBringsTheMenuBack()
        Dim m As F1000_Menu = Menu
        m.Show()
        Assert.That(m.Text, Iz.EqualTo("青色申告用簡易会計ソフト (Ver 1.0.0.0)"))
        Dim screens As New Dictionary(Of Button, Type) From {
            {m.btnAMaster, GetType(F2010_AccountMaster)}, {m.btnInitialSet, GetType(F3000_InitialSet)},
            {m.btnJournal, GetType(F3010_Journal)}, {m.btnCommute, GetType(F3020_Commute)},
            {m.btnGL, GetType(F3030_GeneralLedger)}, {m.btnCash, GetType(F3040_CashIO)},
            {m.btnTBalance, GetType(F3100_TBalance)}, {m.btnBSPL, GetType(F3200_BSPL)},
            {m.btnMaintain, GetType(F9000_Maintenance)}}
        ' Each button must hide the menu while its screen is open, and closing that screen must
        ' show the menu again. The type name labels any failure.
        For Each pair In screens
            pair.Key.PerformClick()
            Dim screen As Form = Windows.Forms.Application.OpenForms.Cast(Of Form).Single(Function(f) f.GetType() Is pair.Value)
            Assert.That(m.Visible, Iz.False, pair.Value.Name)
            screen.Close()
            Assert.That(m.Visible, Iz.True, pair.Value.Name)
        Next
        ' Both depreciation and fixed-asset buttons must be disabled.
        Assert.That(m.btnDepreciation.Enabled Or m.btnFixedAsset.Enabled, Iz.False)
        Assert.That(Messages, Iz.Empty)
    End Sub

    <Test>
    Public Sub ExitAfterAnUpdateCompactsTheDatabaseAndKeepsTheOldOne()
        ' The account is added through the master screen so that the compacted database has a real
        ' change to keep.
        Dim f = Open(Of F2010_AccountMaster)()
        f.txtCode.Text = "1020"
        f.txtAccount.Text = "普通預金"
        f.cbxType.Text = "資産"
        f.btnAdd.PerformClick()
        f.Close()
        Dim before As Byte() = File.ReadAllBytes(DbPath)
        Directory.CreateDirectory(BackupFolder)

        ' The compaction returns True. The file as it was before compaction is kept in the backup
        ' folder under MyAccount plus the day's CC.Date2Ymd form.
        Assert.That(CallMenu("OptimizeDB", CC.FILE_FOLDER, BackupFolder), Iz.True)

        Dim backup As String = Path.Combine(BackupFolder, "MyAccount" & CC.Date2Ymd(Date.Now) & ".mdb")
        Assert.That(File.ReadAllBytes(backup), Iz.EqualTo(before))
        ' The temporary opt.mdb is gone after the compaction, and the added 1020 account survives
        ' it.
        Assert.That(File.Exists(CC.FILE_FOLDER & "opt.mdb"), Iz.False)
        Assert.That(Scalar("SELECT 科目 FROM T_科目マスタ WHERE 科目C = '1020'"), Iz.EqualTo("普通預金"))
    End Sub

    <Test>
    Public Sub BackupsPastTheLimitAreDeletedOnlyWhenAnsweredOK()
        Directory.CreateDirectory(BackupFolder)
        ' The two files are dated 31 and 30 days back, so they fall on either side of the age
        ' limit.
        Dim old As String = Path.Combine(BackupFolder, "MyAccount" & CC.Date2Ymd(Date.Now.AddDays(-31)) & ".mdb")
        Dim recent As String = Path.Combine(BackupFolder, "MyAccount" & CC.Date2Ymd(Date.Now.AddDays(-30)) & ".mdb")
        File.WriteAllText(old, "")
        File.WriteAllText(recent, "")

        ' The first check is answered Cancel and deletes nothing. The second has no queued answer
        ' and deletes only the older file.
        Answers.Enqueue(DialogResult.Cancel)
        CallMenu("CheckBackup", Windows.Forms.Application.StartupPath & "\", BackupFolder)
        Assert.That(File.Exists(old), Iz.True)
        CallMenu("CheckBackup", Windows.Forms.Application.StartupPath & "\", BackupFolder)
        Assert.That(File.Exists(old), Iz.False)
        Assert.That(File.Exists(recent), Iz.True)
        ' The confirmation lists each file to be deleted on its own six-space indented line after
        ' a CRLF.
        Assert.That(Messages(0), Does.EndWith(vbCrLf & "      " & Path.GetFileName(old)))
    End Sub

    <Test>
    Public Sub RestoreReplacesTheDatabaseWithTheChosenBackup()
        Directory.CreateDirectory(BackupFolder)
        ' The first backup lacks account 1020 and the second has it. Deleting 1020 afterwards
        ' means it comes back only if the second backup is restored.
        File.Copy(DbPath, Path.Combine(BackupFolder, "MyAccount20250101.mdb"))
        AddAccount("1020", "普通預金", "資産", "借")
        File.Copy(DbPath, Path.Combine(BackupFolder, "MyAccount20250301.mdb"))
        Exec("DELETE FROM T_科目マスタ WHERE 科目C = '1020'")

        Dim listed As String() = Nothing
        OnDialog = Sub(d As Form)
                       Dim recover = DirectCast(d, F9010_RecoverDB)
                       listed = recover.lbxDB.Items.Cast(Of String).ToArray()
                       recover.lbxDB.SelectedIndex = 0
                       recover.btnRecover.PerformClick()
                       recover.Close()
                   End Sub
        Open(Of F9000_Maintenance)().btnRecoverDB.PerformClick()

        ' Backups are listed newest first, so index 0 chooses the 20250301 file.
        Assert.That(listed, Iz.EqualTo({"MyAccount20250301.mdb", "MyAccount20250101.mdb"}))
        Assert.That(Messages, Iz.EqualTo({"[MyAccount]データベースを選択されたデータベースに置き換えます。", "データベースを復元しました。"}))
        Assert.That(Scalar("SELECT 科目 FROM T_科目マスタ WHERE 科目C = '1020'"), Iz.EqualTo("普通預金"))
    End Sub

    <Test>
    Public Sub RestoreOfABackupGoneSinceListingKeepsTheDatabase()
        Directory.CreateDirectory(BackupFolder)
        File.Copy(DbPath, Path.Combine(BackupFolder, "MyAccount20250101.mdb"))
        AddAccount("1020", "普通預金", "資産", "借")
        ' This backup was taken before 1020 was added. 1020 still being there after the click
        ' shows no restore happened.
        OnDialog = Sub(d As Form)
                       Dim recover = DirectCast(d, F9010_RecoverDB)
                       recover.lbxDB.SelectedIndex = 0
                       ' The file disappears between listing and clicking, so the restore fails
                       ' and reports an error whose text starts with the form and handler names.
                       File.Delete(Path.Combine(BackupFolder, "MyAccount20250101.mdb"))
                       recover.btnRecover.PerformClick()
                       recover.Close()
                   End Sub
        Open(Of F9000_Maintenance)().btnRecoverDB.PerformClick()

        Assert.That(Messages(1), Does.StartWith("[RecoverDB]_[btnRecover_Click]"))
        Assert.That(Scalar("SELECT 科目 FROM T_科目マスタ WHERE 科目C = '1020'"), Iz.EqualTo("普通預金"))
    End Sub

    <Test>
    Public Sub RestoreWithNoBackupsOffersNothing()
        Dim listed As String() = Nothing
        Dim canRestore As Boolean = True
        OnDialog = Sub(d As Form)
                       Dim recover = DirectCast(d, F9010_RecoverDB)
                       ' Even with the placeholder line selected, the restore button must stay
                       ' disabled when no backups exist.
                       recover.lbxDB.SelectedIndex = 0
                       listed = recover.lbxDB.Items.Cast(Of String).ToArray()
                       canRestore = recover.btnRecover.Enabled
                       recover.Close()
                   End Sub
        Open(Of F9000_Maintenance)().btnRecoverDB.PerformClick()
        Assert.That(listed, Iz.EqualTo({"使用可能なバックアップはありません"}))
        Assert.That(canRestore, Iz.False)
    End Sub

End Class
