' Shows, builds and deletes a year's settlement worksheet (T_精算表) in a WinForms form over an OleDb
' database. Choosing a year in cbxYear resets the form, checks for journal rows of that year, then
' checks for stored worksheet rows, and enables Create or shows the grid. CreateTB rebuilds each
' account's year-end balance from opening amounts and journal lines inside one transaction.
' DeleteTable removes that year's worksheet and the year's rows in three report tables, also in
' one transaction. The fields _year and _dt carry the chosen year and the displayed rows between
' these handlers.
Option Strict On
Option Explicit On

Imports System.Data.OleDb

Public Class F3100_TBalance

    '**************************************************************************************
    ' フォーム名　：精算表(F3100_TBalance.vb)　［A_Menu.vb］
    '
    ' 機能　　　　：精算表のボタン処理等
    '
    ' 備考　　　　：
    '
    ' 作成　　　　：2013/02/01
    ' 変更　　　　：
    '　　　　　　　2013/08/01  科目マスタ、精算表データをV_精算表から取得するよう変更
    '　　　　　　　　　　　　　年度指定をWHERE後に出すよう変更
    '　　　　　　　2013/09/01  作成時の科目名を削除
    '**************************************************************************************

    Private Const F_NAME As String = "TBalance"     'フォーム名

    ''' <summary>
    ''' Holds the rows bound to grdView; set only by ShowTB and released by the year change, delete
    ''' and closing handlers.
    ''' </summary>
    Private _dt As DataTable    '表示用のデータテーブル
    ''' <summary>
    ''' The year text as picked in cbxYear; used as an exact 年度 match and as a LIKE prefix with "%"
    ''' appended.
    ''' </summary>
    Private _year As String     '選択年

    '**************************************************************************************
    ' コントロール[Button]		名前：btnBack						※処理（Click）
    '**************************************************************************************
    Private Sub btnBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click

        ' Closing raises FormClosing, which releases _dt and shows the menu form again.
        Me.Close()

    End Sub

    '**************************************************************************************
    ' コントロール[Button]		名前：btnCreate					   	※処理（Click）
    '
    ' 機能　　　　：精算表を作成
    '
    ' 備考　　　　：
    '
    ' 作成　　　　：2013/02/01
    ' 変更　　　　：
    '**************************************************************************************
    Private Sub btnCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreate.Click
        Dim msg As String

        '確認メッセージを表示／キャンセルの場合は抜ける
        msg = _year & "年度の精算表を作成します。"
        ' Nothing is written when CC.MsgCanceled returns True.
        If CC.MsgCanceled(msg) Then Exit Sub

        '作成
        If CreateTB() Then
            msg = _year & "年度の精算表を作成しました。"
            CC.ShowMsg(msg, CC.MSG_INF)

            ' CC.UpdateDB is set only after a successful create, never on failure.
            CC.UpdateDB = True
            ' ShowTB reloads the new rows and enables Delete once at least one row is shown;
            ' Create is disabled so the year cannot be built twice.
            ShowTB()
            Me.btnCreate.Enabled = False
        End If
    End Sub


    '**************************************************************************************
    ' コントロール[Button]		名前：btnDelete					   	※処理（Click）
    '
    ' 機能　　　　：精算表の全データを削除
    '
    ' 備考　　　　：
    '
    ' 作成　　　　：2013/02/01
    ' 変更　　　　：
    '**************************************************************************************
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim msg As String

        '確認メッセージを表示／キャンセルの場合は抜ける
        msg = _year & "年度の精算表を削除します。"
        If CC.MsgCanceled(msg) Then Exit Sub

        '削除
        Me.btnDelete.Enabled = False
        If DeleteTable() Then
            msg = _year & "年度の精算表を削除しました。"
            CC.ShowMsg(msg, CC.MSG_INF)

            CC.UpdateDB = True

            ' The grid is detached before the table is cleared, so clearing does not update a
            ' bound grid that is about to be hidden.
            If _dt IsNot Nothing Then
                Me.grdView.DataSource = Nothing
                _dt.Clear()
                _dt = Nothing
            End If

            ' Returns the form to the "not yet created" state for this year, with only Create
            ' enabled.
            Me.grdView.Visible = False
            Me.btnCreate.Enabled = True
            Me.lblMsg.Text = "[作成]ボタンをクリックしてください"
            Me.lblMsg.Visible = True
            Me.btnCreate.Focus()
        Else
            ' The worksheet is still there after a failed delete, so it can be tried again.
            Me.btnDelete.Enabled = True
        End If
    End Sub


    '**************************************************************************************
    ' コントロール[Button]		名前：btnPrint						※処理（Click）
    '
    ' 機能　　　　：
    '
    ' 備考　　　　：
    '
    ' 作成　　　　：2013/02/11
    ' 変更　　　　：
    '**************************************************************************************
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        '工事中

        CC.ShowMsg("工事中　", CC.MSG_EXC)
    End Sub

    '**************************************************************************************
    ' コントロール[ComboBox]名前：cbxYear						※処理（KeyDown）
    '**************************************************************************************
    Private Sub cbxYear_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cbxYear.KeyDown
        ' Key handling for the combo box is passed on to CC.CtrlKeyDown with this form.
        CC.CtrlKeyDown(Me, e)
    End Sub

    '**************************************************************************************
    ' コントロール[ComboBox]名前：cbxYear						※処理（SelectedIndexChanged）
    '
    ' 機能　　　　：年の選択により、データを取得して一覧表示
    '
    ' 備考　　　　：
    '
    ' 作成　　　　：2013/02/01
    ' 変更　　　　：
    '**************************************************************************************
    Private Sub cbxYear_SIChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxYear.SelectedIndexChanged
        ' SelectedIndex is below zero when the text matches no listed year; no year is then
        ' loaded.
        If Me.cbxYear.SelectedIndex < 0 Then Exit Sub

        _year = Me.cbxYear.Text
        Me.lblMsg.Visible = False
        ' Both buttons start disabled; only the checks below decide which one to enable.
        Me.btnDelete.Enabled = False
        Me.btnCreate.Enabled = False

        If _dt IsNot Nothing Then
            Me.grdView.DataSource = Nothing
            _dt.Clear()
            _dt = Nothing
        End If

        Me.grdView.Visible = False

        ' Journal rows are checked first: a year with no journal entries gets neither Create nor
        ' Delete.
        If CheckJournal() = False Then
            Me.lblMsg.Text = "当年度の仕訳データは入力されていません"
            Me.lblMsg.Visible = True
            Me.btnBack.Focus()
            Exit Sub
        End If

        ' With journal rows but no stored worksheet, only Create is offered.
        If CheckTB() = False Then
            Me.btnCreate.Enabled = True
            Me.lblMsg.Text = "[作成]ボタンをクリックしてください"
            Me.lblMsg.Visible = True
            Me.btnCreate.Focus()
            Exit Sub
        End If

        '精算表を表示
        ShowTB()
    End Sub

    '**************************************************************************************
    ' フォーム[Form]	名前：F3100_TBalance					※処理（FormClosing）
    '
    ' 機能　　　　：データテーブルの解放
    '　　　　　　　メニュー画面を再表示
    '
    ' 備考　　　　：
    '
    ' 作成　　　　：2013/02/01
    ' 変更　　　　：
    '**************************************************************************************
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If _dt IsNot Nothing Then
            Me.grdView.DataSource = Nothing
            _dt.Clear()
            _dt = Nothing
        End If

        ' The menu form is shown again whenever this form closes, including via btnBack.
        F1000_Menu.Show()
    End Sub

    '**************************************************************************************
    ' フォーム[Form]	名前：F3100_TBalance				  	※処理（Load）
    '
    ' 機能　　　　：フォームの設定
    '
    ' 備考　　　　：
    '
    ' 作成　　　　：2013/02/01
    ' 変更　　　　：
    '**************************************************************************************
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'フォームの設定
        CC.SetForm(Me)

        ' The list must be filled before the Text assignment below, which can only select an
        ' existing item.
        FillCbxYear()

        ' When the current year is in the list, setting Text selects it and raises
        ' SelectedIndexChanged, loading that year's state.
        Me.cbxYear.Text = Year(Now).ToString
    End Sub

    '**************************************************************************************
    ' 機能　　　　：仕訳データの有無チェック
    '
    ' 戻り値　　　：True  - データあり
    '　　　　　　　False - データなし
    '
    ' 備考　　　　：
    '
    ' 作成　　　　：2013/02/01
    ' 変更　　　　：
    '**************************************************************************************
    Private Function CheckJournal() As Boolean
        Dim rtn As Boolean = False

        ' The connection is not opened here; DataAdapter.Fill opens and closes it itself.
        Using cn As New OleDbConnection(CC.CnSt)
            Dim sql As String = "SELECT 通番 FROM T_仕訳帳 WHERE 年月日 LIKE @year"

            Using da As New OleDbDataAdapter(sql, cn)
                ' "%" makes this a prefix match on 年月日; for example year 2013 matches every date
                ' text that starts with "2013".
                da.SelectCommand.Parameters.AddWithValue("@year", _year & "%")

                Dim dt As New DataTable
                da.Fill(dt)

                ' Any single matching row is enough to report that the year has journal data.
                If dt.Rows.Count > 0 Then rtn = True
            End Using
        End Using

        Return rtn
    End Function

    '**************************************************************************************
    ' 機能　　　　：精算表データの有無チェック
    '
    ' 戻り値　　　：True  - データあり
    '　　　　　　　False - データなし
    '
    ' 備考　　　　：
    '
    ' 作成　　　　：2013/02/01
    ' 変更　　　　：2013/06/01 チェック対象テーブルを総勘定元帳(T_総勘定元帳)から精算表(T_精算表)に変更
    '**************************************************************************************
    Private Function CheckTB() As Boolean
        Dim rtn As Boolean = False

        Using cn As New OleDbConnection(CC.CnSt)
            Dim sql As String = "SELECT 科目C FROM T_精算表 WHERE 年度 = @year"

            Using da As New OleDbDataAdapter(sql, cn)
                ' 年度 is compared for equality here, unlike the LIKE prefix used on journal dates.
                da.SelectCommand.Parameters.AddWithValue("@year", _year)

                Dim dt As New DataTable
                da.Fill(dt)

                If dt.Rows.Count > 0 Then rtn = True
            End Using
        End Using

        Return rtn
    End Function

    '**************************************************************************************
    ' 機能　　　　：精算表の全データ削除処理
    '
    ' 戻り値　　　：True  - 成功
    '　　　　　　　False - 失敗
    '
    ' 備考　　　　：2013/08/01 同年度の総勘定元帳、貸借対照表、損益計算書、月別売上のデータを削除するよう変更
    '
    ' 作成　　　　：2013/02/01
    ' 変更　　　　：2013/08/01
    '**************************************************************************************
    Private Function DeleteTable() As Boolean
        ' The method's own name is passed to CC.ShowCatchMsg so an error message names where it
        ' happened.
        Dim myName As String = New System.Diagnostics.StackFrame(0).GetMethod().Name

        CC.FormDisabled(Me)     'フォーム無効

        Using cn As New OleDbConnection(CC.CnSt)
            cn.Open()

            ' All four deletes share this transaction, so either the whole year is removed or
            ' nothing is.
            Dim trn As OleDbTransaction = cn.BeginTransaction

            Try
                '削除
                Dim sql0 As String = "DELETE FROM T_精算表 WHERE 年度 = @year0"

                Using cmd0 As New OleDbCommand(sql0, cn)
                    cmd0.Parameters.AddWithValue("@year0", _year)

                    cmd0.Transaction = trn   'トランザクション
                    cmd0.ExecuteNonQuery()
                End Using

                ' The three report tables are matched by DNo starting with the year text rather
                ' than by a year column.
                Dim sql1 As String = "DELETE FROM T_貸借対照表 WHERE DNo LIKE @year1"

                Using cmd1 As New OleDbCommand(sql1, cn)
                    cmd1.Parameters.AddWithValue("@year1", _year & "%")

                    cmd1.Transaction = trn   'トランザクション
                    cmd1.ExecuteNonQuery()
                End Using

                Dim sql2 As String = "DELETE FROM T_損益計算書 WHERE DNo LIKE @year2"

                Using cmd2 As New OleDbCommand(sql2, cn)
                    cmd2.Parameters.AddWithValue("@year2", _year & "%")

                    cmd2.Transaction = trn   'トランザクション
                    cmd2.ExecuteNonQuery()
                End Using

                Dim sql3 As String = "DELETE FROM T_月別売上 WHERE DNo LIKE @year3"

                Using cmd3 As New OleDbCommand(sql3, cn)
                    cmd3.Parameters.AddWithValue("@year3", _year & "%")

                    cmd3.Transaction = trn   'トランザクション
                    cmd3.ExecuteNonQuery()
                End Using

                ' Commit only after every delete ran; any exception skips to the rollback.
                trn.Commit()
                cn.Close()

                CC.FormEnabled(Me)    'フォーム有効
                Return True

            Catch ex As Exception
                trn.Rollback()  'ロールバック
                cn.Close()

                ' The form is re-enabled on both paths, before the error message is shown.
                CC.FormEnabled(Me)    'フォーム有効
                CC.ShowCatchMsg(F_NAME, myName, ex)
                Return False
            End Try
        End Using
    End Function

    '**************************************************************************************
    ' 機能　　　　：精算表データ作成処理
    '
    ' 戻り値　　　：True  - 成功
    '　　　　　　　False - 失敗
    '
    ' 備考　　　　：
    '
    ' 作成　　　　：2013/02/01
    ' 変更　　　　：
    '**************************************************************************************
    Private Function CreateTB() As Boolean
        ' ord indexes both the copy loop and the per-account loop below.
        Dim ord As Integer                      '科目の並び順
        Dim myName As String = New System.Diagnostics.StackFrame(0).GetMethod().Name
        Dim dDate As String = _year & "1231"     '対象データ取得日（年度末日）

        Using cn As New OleDbConnection(CC.CnSt)
            cn.Open()

            '科目データ（コード、金額種別）の取得
            Dim code(), [type]() As String        '科目コード、金額種別（借／貸）
            Dim cnt As Integer                    '科目数

            ' Every account in the master is processed, in the order the table returns them.
            Dim sql As String = "SELECT 科目C, 借貸 FROM T_科目マスタ"

            Dim daCode As New OleDbDataAdapter(sql, cn)
            Dim dtCode As New DataTable
            daCode.Fill(dtCode)

            ' With no accounts it returns False with no message, so btnCreate_Click shows nothing
            ' and Create stays enabled.
            If dtCode.Rows.Count = 0 Then
                cn.Close()
                Return False
            End If

            cnt = dtCode.Rows.Count
            ' ReDim takes the upper bound, so cnt - 1 yields cnt elements, one per account.
            ReDim code(cnt - 1)
            ReDim [type](cnt - 1)

            ' Codes and debit/credit kinds are copied out so the table is not read again inside
            ' the transaction.
            For ord = 0 To cnt - 1
                code(ord) = dtCode.Rows(ord).Item("科目C").ToString
                [type](ord) = dtCode.Rows(ord).Item("借貸").ToString
            Next

            ' One transaction for the whole worksheet, so a failure leaves no accounts of the year
            ' behind and Create can be tried again.
            Dim trn As OleDbTransaction = cn.BeginTransaction

            Try
                ' Each pass rebuilds one account in T_総勘定元帳 and writes one T_精算表 row for it.
                For ord = 0 To cnt - 1
                    '期初設定から期首残高を取得
                    '////// 補助科目は総額を対象とする
                    Dim dini As Decimal = 0     '期首残高

                    ' Several rows per account and year are summed into one opening balance.
                    Dim sql2 As String = "SELECT 金額 FROM T_期初設定 WHERE 科目C = @code2 AND 年度 = @year2"

                    Using da As New OleDbDataAdapter(sql2, cn)
                        ' OleDb binds parameters by position, not by name, so they must be added
                        ' in the order their placeholders appear in the SQL.
                        da.SelectCommand.Parameters.AddWithValue("@code2", code(ord))
                        da.SelectCommand.Parameters.AddWithValue("@year2", _year)
                        da.SelectCommand.Transaction = trn   'トランザクション

                        Dim dt As New DataTable
                        da.Fill(dt)

                        '期初設定がある場合
                        If dt.Rows.Count > 0 Then
                            For d = 0 To dt.Rows.Count - 1
                                dini += Convert.ToDecimal(dt.Rows(d).Item("金額"))
                            Next
                        End If
                    End Using

                    '総勘定元帳の科目データを削除
                    Dim sql3 As String = "DELETE FROM T_総勘定元帳"

                    ' T_総勘定元帳 is emptied on each pass, so it holds only the current account's rows
                    ' while its balance is computed.
                    Using cmd As New OleDbCommand(sql3, cn)
                        cmd.Transaction = trn   'トランザクション
                        cmd.ExecuteNonQuery()
                    End Using

                    '期初残高を格納
                    Dim ddate1 As String = _year & "0101"    '年度始日
                    ' The opening row is dated the first day of the year and carries the opening
                    ' balance in 残高, so the read below takes it as row 0.
                    Dim sql4 As String = "INSERT INTO T_総勘定元帳 (通番, 年月日, 残高) VALUES ('', @day14, @dini4)"

                    Using cmd As New OleDbCommand(sql4, cn)
                        cmd.Parameters.AddWithValue("@day14", ddate1)
                        cmd.Parameters.AddWithValue("@dini4", dini)
                        cmd.Transaction = trn   'トランザクション

                        cmd.ExecuteNonQuery()
                    End Using

                    '該当仕訳データ（借方）を総勘定元帳に登録
                    Dim sql5 As String = "INSERT INTO T_総勘定元帳 (通番, 年月日, 借方, 相手科目C, 摘要) " & _
                                         "SELECT 通番, 年月日, 金額, 貸方C, 摘要 FROM T_仕訳帳 " & _
                                         "WHERE 借方C = @code5 AND 年月日 LIKE @year5"

                    ' Journal lines where this account is debited are copied as 借方 amounts, with
                    ' the credited account recorded as the counter account.
                    Using cmd As New OleDbCommand(sql5, cn)
                        cmd.Parameters.AddWithValue("@code5", code(ord))
                        cmd.Parameters.AddWithValue("@year5", _year & "%")
                        cmd.Transaction = trn   'トランザクション

                        cmd.ExecuteNonQuery()
                    End Using

                    '該当仕訳データ（貸方）を総勘定元帳に登録
                    Dim sql6 As String = "INSERT INTO T_総勘定元帳 (通番, 年月日, 貸方, 相手科目C, 摘要) " & _
                                         "SELECT 通番, 年月日, 金額, 借方C, 摘要 FROM T_仕訳帳 " & _
                                         "WHERE 貸方C = @code6 AND 年月日 LIKE @year6"

                    ' The same copy for lines where this account is credited, with the debited
                    ' account as the counter account.
                    Using cmd As New OleDbCommand(sql6, cn)
                        cmd.Parameters.AddWithValue("@code6", code(ord))
                        cmd.Parameters.AddWithValue("@year6", _year & "%")
                        cmd.Transaction = trn   'トランザクション

                        cmd.ExecuteNonQuery()
                    End Using

                    'データを取得し残高を計算
                    Dim sql7 As String = "SELECT 借方, 貸方, 残高 FROM T_総勘定元帳 ORDER BY 年月日, 通番"
                    Dim dZan As Decimal     '残高

                    Using da6 As New OleDbDataAdapter(sql7, cn)
                        da6.SelectCommand.Transaction = trn   'トランザクション
                        Dim dt As New DataTable
                        da6.Fill(dt)

                        ' Row 0 is the opening row inserted above, so it always exists and its 残高
                        ' is the starting balance; later rows are added from index 1.
                        dZan = Convert.ToDecimal(dt.Rows(0).Item("残高"))

                        'データを２行目から順に計算
                        For d = 1 To dt.Rows.Count - 1
                            Dim dKari, dKashi As Decimal    '借方、貸方

                            dKari = 0
                            ' A copied journal row fills only one of 借方 or 貸方; the other is DBNull
                            ' and counts as zero.
                            If DBNull.Value.Equals(dt.Rows(d).Item("借方")) = False Then
                                dKari = Convert.ToDecimal(dt.Rows(d).Item("借方"))
                            End If

                            dKashi = 0
                            If DBNull.Value.Equals(dt.Rows(d).Item("貸方")) = False Then
                                dKashi = Convert.ToDecimal(dt.Rows(d).Item("貸方"))
                            End If

                            '残高計算
                            If [type](ord) = "借" Then
                                dZan += dKari - dKashi
                            Else
                                dZan += dKashi - dKari
                            End If
                        Next
                    End Using

                    ' Stores the account's year-end balance; this insert runs once for every
                    ' account in the master, even one with no opening amount and no journal lines.
                    Dim sql8 As String = "INSERT INTO T_精算表 (年度, 科目C, 金額) VALUES (@year8, @code8, @dzan8)"

                    Using cmd As New OleDbCommand(sql8, cn)
                        cmd.Parameters.AddWithValue("@year8", _year)
                        cmd.Parameters.AddWithValue("@code8", code(ord))
                        cmd.Parameters.AddWithValue("@dzan8", dZan)
                        cmd.Transaction = trn   'トランザクション

                        cmd.ExecuteNonQuery()
                    End Using
                Next

                ' Committed only after every account is written, so a failure leaves no worksheet
                ' rows for the year and Create can be retried.
                trn.Commit()
                Return True

            Catch ex As Exception
                ' Rollback also undoes the T_総勘定元帳 changes made within this transaction.
                trn.Rollback()  'ロールバック
                CC.ShowCatchMsg(F_NAME, myName, ex)
                Return False
            End Try
        End Using
    End Function

    '**************************************************************************************
    ' 機能　　　　：年コンボボックスの設定処理
    '
    ' 備考　　　　：
    '
    ' 作成　　　　：2013/02/01
    ' 変更　　　　：
    '**************************************************************************************
    Private Sub FillCbxYear()
        ' Both bounds are inclusive; each year is added as text so that cbxYear.Text matches it.
        For tmpYear = CC.MinYear To CC.MaxYear
            Me.cbxYear.Items.Add(tmpYear.ToString)
        Next
    End Sub

    '**************************************************************************************
    ' 機能　　　　：精算表データ取得／データグリッドビューへの表示処理
    '
    ' 備考　　　　：
    '
    ' 作成　　　　：2013/02/01
    ' 変更　　　　：2013/08/01 精算表データをV_精算表から取得するよう変更
    '　　　　　　　2013/09/01 作成時の科目名を削除
    '**************************************************************************************
    Private Sub ShowTB()
        ' Reads through the view V_精算表, which supplies the account name 科目 for each stored row.
        Using cn As New OleDbConnection(CC.CnSt)
            Dim sql As String = "SELECT 科目, 金額 FROM V_精算表 " & _
                                "WHERE 年度 = @year ORDER BY 科目C"

            Using da As New OleDbDataAdapter(sql, cn)
                da.SelectCommand.Parameters.AddWithValue("@year", _year)

                ' A new table is made on each call; callers release the previous one before
                ' changing year or deleting.
                _dt = New DataTable
                da.Fill(_dt)

                ' With no rows the grid stays hidden and Delete is left as the caller set it.
                If _dt.Rows.Count = 0 Then
                    Me.grdView.Visible = False
                Else
                    Me.lblMsg.Visible = False

                    With Me.grdView
                        .DataSource = _dt

                        .Visible = True

                        '金額列の書式
                        .Columns("金額").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        ' Amounts show with thousands separators and no decimals, for example
                        ' 1234567 as "1,234,567".
                        .Columns("金額").DefaultCellStyle.Format = "#,##0"

                        'プロパティ設定
                        CC.SetGridProperty(Me.grdView)

                        '列幅：フィットする
                        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

                        '列幅：表示域に合わせる
                        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None

                        '列幅
                        .Columns("金額").Width = 110
                    End With

                    ' Delete is enabled only when worksheet rows are actually displayed.
                    Me.btnDelete.Enabled = True
                End If
            End Using
        End Using
    End Sub

End Class
