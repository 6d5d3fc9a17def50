' Lets the user replace the live Access database with a backup copy. On load the form finds the
' Backup folder beside the executable. It lists the matching backup file names in descending name
' order, or a placeholder when there are none. Selecting a real entry enables the restore button.
' The restore handler asks for confirmation, copies the chosen file over CC.FILE_FOLDER &
' CC.ACCESS_DB, then reloads the list and disables the button again.
Imports System.IO

Public Class F9010_RecoverDB

#Region "定数定義"
    Private Const F_NAME As String = "RecoverDB"        'フォーム名
    ''' <summary>
    ''' Shown as the only list entry when no backup exists, and compared against the selected item
    ''' in lbxDB_SIChanged so this placeholder can never enable the restore button.
    ''' </summary>
    Private Const NO_DATA As String = "使用可能なバックアップはありません"
    Private Const SAVE_FOLDER As String = "Backup"      'データフォルダ名
#End Region


    ''' <summary>
    ''' Startup folder ending in a backslash, filled in by Initializeform; the restore and reload
    ''' paths are built from it, so it is empty until the form has loaded.
    ''' </summary>
    Private _apath As String = String.Empty

#Region "コマンドボタンクリック"
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        '-------------------------------
        '処理：フォームを閉じる
        '   ：
        '-------------------------------
        Me.Close()
    End Sub
    Private Sub btnRecover_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecover.Click
        '-------------------------------
        '処理：データベースを選択されたものに
        '   ：置き換える
        '-------------------------------
        Dim pro As String = New StackFrame(0).GetMethod.Name
        Dim strMsg As String = "[MyAccount]データベースを選択されたデータベースに置き換えます。"

        ' Stops before any file is touched when CC.MsgCanceled returns True.
        If CC.MsgCanceled(strMsg, True) = True Then
            Exit Sub
        End If

        Try
            Dim dpn = CC.FILE_FOLDER & CC.ACCESS_DB
            ' The button is enabled only while a real file name is selected, so SelectedItems(0)
            ' here names a file inside the Backup folder.
            Dim spn = _apath & SAVE_FOLDER & "\" & lbxDB.SelectedItems(0).ToString

            ' The live file is overwritten only by a successful copy, so a backup that cannot be
            ' read leaves it in place.
            File.Copy(spn, dpn, True)

            CC.ShowMsg("データベースを復元しました。", CC.MSG_INF)
            ' The reload clears the list and its selection, so the button is disabled explicitly
            ' to match.
            SetLbxDB(_apath & SAVE_FOLDER) 'リストボックス再セット
            btnRecover.Enabled = False
            CC.UpdateDB = False         '2013/01/26

        Catch ex As Exception
            CC.ShowCatchMsg(F_NAME, pro, ex)
        End Try

    End Sub
#End Region

#Region "フォームロード"
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-------------------------------
        '処理：初期処理
        '   ：
        '-------------------------------
        Initializeform()
    End Sub
#End Region

#Region "リストボックスイベント"
    ''' <summary>
    ''' This handler is the only place the restore button is ever enabled.
    ''' </summary>
    Private Sub lbxDB_SIChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbxDB.SelectedIndexChanged
        '-------------------------------
        '処理：選択されていれば復元ボタン
        '   ：をEnableにする
        '-------------------------------
        If lbxDB.SelectedIndex < 0 Then
            btnRecover.Enabled = False

        ElseIf lbxDB.SelectedItems(0).ToString = NO_DATA Then
            btnRecover.Enabled = False
        Else
            btnRecover.Enabled = True
        End If
    End Sub
#End Region

    Private Sub Initializeform()
        '-------------------------------
        '処理：初期処理
        '戻値：
        '-------------------------------
        Dim pro As String = New StackFrame(0).GetMethod.Name

        btnRecover.Enabled = False      '復元ボタンは無効にする

        'データフォルダのパスを設定
        Dim sp As String = Application.StartupPath
        ' Guarantees a trailing separator so appending SAVE_FOLDER gives a child path, e.g. C:\App
        ' becomes C:\App\Backup rather than C:\AppBackup.
        If sp.EndsWith("\") = False Then
            sp += "\"
        End If
        _apath = sp

        Dim folder As String = sp & SAVE_FOLDER

        If Directory.Exists(folder) = True Then
            SetLbxDB(folder)

        Else
            lbxDB.Items.Add(NO_DATA)
        End If

    End Sub

#Region "リストボックスセット"
    Private Sub SetLbxDB(ByVal vfolder As String)
        '-------------------------------
        '処理：リストボックスにデータをセットする
        '引数：バックアップファイルのフォルダ名(フルパス)
        '戻値：
        '-------------------------------
        lbxDB.Items.Clear()

        Dim ptn As String = Path.GetFileNameWithoutExtension(CC.ACCESS_DB)
        Dim p As String
        Dim s As String = String.Empty
        Dim arr() As String = Directory.GetFiles(vfolder)
        Dim al As List(Of String) = New List(Of String)

        For Each p In arr
            s = Path.GetFileName(p)
            ' A candidate must be longer than the live database name and start with its base name;
            ' with a name db.mdb, db_1.mdb (8 characters) is listed while db.mdb itself is not.
            ' The length test also keeps the Substring below in range.
            If s.Length > CC.ACCESS_DB.Length Then
                If s.Substring(0, ptn.Length) = ptn Then
                    al.Add(s)
                End If
            End If
        Next

        If al.Count = 0 Then
            lbxDB.Items.Add(NO_DATA)
        Else
            ' Sort followed by Reverse gives descending order, so db_2.mdb is listed above
            ' db_1.mdb.
            al.Sort()           'ファイル名をソートする
            al.Reverse()        '逆順

            Dim i As Integer

            For i = 0 To al.Count - 1
                lbxDB.Items.Add(al.Item(i))
            Next

        End If

    End Sub
#End Region

End Class
