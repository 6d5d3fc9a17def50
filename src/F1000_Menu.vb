' Main menu that opens the other screens and maintains the Access database when it closes. Each
' menu button click builds the matching form, shows it while the menu's controls are briefly
' disabled, and then hides the menu. On closing, a Backup folder under the startup path is created
' if missing. When CC.UpdateDB is True, the database is compacted and the old file is kept there
' under a dated name. Backups older than CC.DBSaveLimit days are then offered for deletion, and
' the process ends.
Option Explicit On 
Option Strict Off

Imports JRO
Public Class F1000_Menu
    Private Const F_NAME As String = "Menu"

    Private Sub Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnInitialSet.Click, btnJournal.Click, btnCommute.Click, btnGL.Click, btnCash.Click, _
                btnTBalance.Click, btnAMaster.Click, btnBSPL.Click, btnMaintain.Click, _
                btnDepreciation.Click, btnFixedAsset.Click
        ' The cast is direct, so this handler only works for Button senders; the button's Name,
        ' not its caption, selects the form.
        Dim btn As Button = DirectCast(sender, Button)

        Dim frm As Form
        Select Case btn.Name
            Case "btnAMaster"
                frm = New F2010_AccountMaster
            Case "btnInitialSet"
                frm = New F3000_InitialSet
            Case "btnJournal"
                frm = New F3010_Journal
            Case "btnCommute"
                frm = New F3020_Commute
            Case "btnGL"
                frm = New F3030_GeneralLedger
            Case "btnCash"
                frm = New F3040_CashIO
            Case "btnTBalance"
                frm = New F3100_TBalance
            Case "btnBSPL"
                frm = New F3200_BSPL
            Case "btnMaintain"
                frm = New F9000_Maintenance
            ' btnDepreciation and btnFixedAsset are wired to this handler but land here, so they
            ' show a message and open nothing; Exit Sub keeps the unassigned frm from being shown.
            Case Else
                CC.ShowMsg("工事中　", CC.MSG_EXC)
                Exit Sub
            End Select

        ControlsEnabledChange(False)
        ' DoEvents lets the disabled buttons and the wait cursor paint before the new form is
        ' shown.
        Windows.Forms.Application.DoEvents()
        frm.Show()
        ControlsEnabledChange(True)

        ' The menu is hidden rather than closed, because closing it would run Form_Closing and end
        ' the application.
        Me.Hide()
    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Me.Close()
    End Sub

    Private Sub Form_Closing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim appPath As String = Application.StartupPath
        ' OptimizeDB and CheckBackup join names onto these paths by plain concatenation, so the
        ' trailing separator matters.
        If appPath.EndsWith("\") = False Then appPath &= "\"
        Dim bkPath As String = appPath & "Backup"
        If IO.Directory.Exists(bkPath) = False Then IO.Directory.CreateDirectory(bkPath)

        If CC.UpdateDB = True Then      'アップデート実施時
            ' If compaction fails, the process ends at once and the backup cleanup is skipped.
            If OptimizeDB(CC.FILE_FOLDER, bkPath) = False Then End
        End If

        CheckBackup(appPath, bkPath)   'バックアップ

        End
    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CC.SetForm(Me)
        ' The executing assembly's version is appended to the form's existing title text.
        Dim s As String = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString
        Me.Text &= " (Ver " & s & ")"
    End Sub
    Private Function OptimizeDB(ByVal vpath As String, ByVal vsfolder As String) As Boolean
        '******************************************************
        '*  処理概要：データベースの最適化
        '*  戻り値： True…正常終了  False…異常終了
        '******************************************************
        Dim fncName As String = New StackFrame(0).GetMethod.Name

        Try
            ' vpath is concatenated directly with the file names, so it must already end with a
            ' path separator.
            Dim sFile As String = vpath & CC.ACCESS_DB
            Dim dFile As String = vpath & "opt.mdb"
            ' A leftover opt.mdb from an earlier run is removed so the compacted copy starts from
            ' no existing file.
            If IO.File.Exists(dFile) = True Then IO.File.Delete(dFile)
            Dim sdb As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sFile
            Dim ddb As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dFile
            Dim engine As New JRO.JetEngine
            engine.CompactDatabase(sdb, ddb)
            ' DBの最適化

            Dim s As String = CC.Date2Ymd(Date.Now)
            ' The backup name is the database name without its 4-character extension, then the
            ' date stamp, then .mdb; CheckBackup parses names in this layout.
            Dim bfile As String = vsfolder & "\" & CC.ACCESS_DB.Substring(0, CC.ACCESS_DB.Length - 4) & s & ".mdb"
            If IO.File.Exists(bfile) = True Then IO.File.Delete(bfile)
            ' Order matters: the original is moved aside only after compaction succeeded, and the
            ' compacted file takes its name last; File.Move throws if its target exists, hence the
            ' delete just above.
            IO.File.Move(sFile, bfile)              '旧ファイルをバックアップ
            IO.File.Move(dFile, sFile)              '新ファイルの作成

            Return True
        Catch ex As Exception
            CC.ShowCatchMsg(F_NAME, fncName, ex)
            Return False
        End Try
    End Function

    Private Sub CheckBackup(ByVal vpath As String, ByVal vsfolder As String)
        '*************************************************
        '*  処理概要：バックアップデータの消去
        '*  引１　　：(I/ )アプリケーションパス
        '*  戻り値　：
        '*************************************************
        Dim fncName As String = New StackFrame(0).GetMethod.Name

        ' The stamp starts right after the base name; for example, a 13-character database name
        ' gives bfn 9, backup names of 21 characters, and the stamp in characters 9 to 16.
        Dim bfn As Integer = CC.ACCESS_DB.Length - ".mdb".Length    '9
        Dim dLen As Integer = "yyyymmdd".Length   '8

        Try
            Dim pastDate As Date                '保存期限日付
            Dim pastYmd As Integer              '保存期限日付の数値

            pastDate = Date.Now.AddDays(-CC.DBSaveLimit)
            pastYmd = Convert.ToInt32(CC.Date2Ymd(pastDate))
            Dim bymd As String = String.Empty   'バックアップの日付（文字列）
            Dim s2 As String = String.Empty     'バックアップのファイル名

            Dim deleteList As New List(Of String)
            Dim x As String
            Dim bseq As Integer

            Dim msg As String = "以下のバックアップデータベースは保存期間を過ぎています。" & ControlChars.CrLf & _
                                "これらのデータベースを削除しますか？" & ControlChars.CrLf
            For Each x In IO.Directory.GetFiles(vsfolder)                                                         'バックアップデータの消去
                s2 = IO.Path.GetFileName(x)                                             'ファイル名
                ' Only file names of exactly this length are considered, so other files in the
                ' folder are never listed.
                If s2.Length = CC.ACCESS_DB.Length + dLen Then                                               '判断可
                    bymd = s2.Substring(bfn, dLen)
                    If CC.Ymd2Date(bymd) <> CC.ERR_DATE Then
                        bseq = Convert.ToInt32(bymd)
                        ' Stamps compare as integers because yyyymmdd runs from year to day, so a
                        ' smaller number is an earlier date; a backup dated exactly on the limit
                        ' is kept.
                        If bseq < pastYmd Then
                            deleteList.Add(x)
                            msg &= ControlChars.CrLf & CC.Space(6) & s2
                        End If
                    End If
                End If
            Next

            ' Files are deleted only when CC.MsgCanceled(msg) returns False; msg lists each
            ' expired file name.
            If deleteList.Count > 0 AndAlso CC.MsgCanceled(msg) = False Then
                For i As Integer = 0 To deleteList.Count - 1
                    IO.File.Delete(deleteList.Item(i))
                Next
            End If

        Catch ex As Exception
            ' An exception partway through the deletions stops the loop, so the remaining listed
            ' files stay in place.
            CC.ShowCatchMsg(F_NAME, fncName, ex)
        End Try
    End Sub
    Private Sub ControlsEnabledChange(ByVal vbool As Boolean)
        '******************************************************
        '*  処理概要：画面上の全てのボタンを使用不可/可にする
        '*  引数　　：(I/ )True…画面の操作を可にする
        '*            　　　　True以外…画面の操作を禁止する
        '******************************************************
        For Each c As Control In Panel1.Controls
            c.Enabled = vbool
        Next
        ' These two buttons are forced off after the loop, so re-enabling the panel never turns
        ' them on.
        btnDepreciation.Enabled = False
        btnFixedAsset.Enabled = False

        btnEnd.Enabled = vbool
        If vbool = True Then
            Cursor = Cursors.Default
        Else
            Cursor = Cursors.WaitCursor
        End If
    End Sub
End Class
