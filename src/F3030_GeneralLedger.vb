' Shows and prints a general ledger for one account and one year. Choosing a year checks that the
' journal has entries in it, and choosing an account looks up which side its balance sits on. Once
' both are set, ShowGrid rebuilds the T_総勘定元帳 work table from the opening amount and the journal,
' computes a running balance in the in-memory table _dt and binds that table to the grid. The
' print button passes _dt and a heading to PrintTable, which copies an Excel template, fills the
' copy and prints it. lblMsg and lblDeCr carry state between the two selection handlers and
' ShowGrid.
Imports System.Data.OleDb
Public Class F3030_GeneralLedger
    ' ========================================================================================
    '   Title  : 総勘定元帳
    '   Prg ID : F3030
    '
    '   Date   : 2008/02/23　@原紙印刷追加
    '
    '   Comment: なし
    ' ========================================================================================
#Region " フォーム定数 "
    Private Const TABLE_NAME As String = "F3030_DT"     'データソース テーブル名
    ''' <summary>
    ''' Passed to CC.ShowCatchMsg by each Catch block in this form, together with the name of the
    ''' failing method.
    ''' </summary>
    Private Const F_NAME As String = "GeneralLedger"    '当フォームのファイル名
#End Region

#Region " フォーム変数 "
    ''' <summary>
    ''' Ledger rows built by ShowGrid, with running balances computed in memory. A new table
    ''' replaces it on each ShowGrid query. It is bound to grdView, read by btnPrint_Click for
    ''' printing and cleared in Form_Closing.
    ''' </summary>
    Private _dt As DataTable
#End Region ' フォーム変数

#Region " ボタン "
    ' --------------------------------------------------------------------------------
    ' 機能 : 戻る
    ' 引数 : sender Object : 呼び出し元コントロール
    '        e      EventArgs : イベントデータ
    ' 備考 : なし
    ' --------------------------------------------------------------------------------
    Private Sub btnBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBack.Click
        ' Closing raises Form_Closing, which releases the table and shows the menu form again.
        Me.Close()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim account, code As String
        Dim funcName As String = New StackFrame(0).GetMethod.Name

        '科目コードを取り出す
        code = Me.cbxAccount.Text.Substring(0, CC.CodeLenAccount)
        ' Skips the code and the ") " that FillCbxAccount puts after it.
        account = Me.cbxAccount.Text.Substring(CC.CodeLenAccount + 2)
        ' For example, with combo text "101) Cash" and a code length of 3, code is "101" and
        ' account becomes "Cash(101)". This heading is written to cell B2 of the printout.
        account = account & "(" & code & ")"
        '年度（見出し用）を取り出す
        Dim year As String = Me.cbxYear.Text
        ' The heading covers the whole calendar year, matching the year-prefix filter that
        ' ShowGrid applies to 年月日.
        Dim term As String = year & "年1月1日～" & year & "年12月31日"
        ' PrintTable reports a missing template or a locked template or output file itself and
        ' then returns, so CC.FormEnabled is still reached in those cases.
        CC.FormDisabled(Me)
        PrintTable(_dt, account, term)
        CC.FormEnabled(Me)
    End Sub
#End Region ' ボタン

#Region " KeyDownイベント "
    Private Sub Cbx_KeyDown(ByVal sender As Object, _
                            ByVal e As System.Windows.Forms.KeyEventArgs) _
                        Handles cbxYear.KeyDown, _
                                cbxAccount.KeyDown
        ' Both combo boxes share this handler, which passes the form and the key event to
        ' CC.CtrlKeyDown.
        CC.CtrlKeyDown(Me, e)
    End Sub
#End Region ' KeyDownイベント

#Region " SelectedIndexChanged イベント "
    Private Sub cbxAccount_SIChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles cbxAccount.SelectedIndexChanged

        Dim funcName As String = New StackFrame(0).GetMethod.Name

        ' A new account first hides the previous ledger and disables printing, so the old
        ' account's rows are not left available to print.
        grdView.DataSource = Nothing
        grdView.Visible = False
        btnPrint.Enabled = False
        lblDeCr.Text = String.Empty

        ' SelectedIndex is -1 when nothing is selected, and the grid then stays hidden.
        If cbxAccount.SelectedIndex < 0 Then Exit Sub

        Try
            Using cn As New OleDbConnection(CC.CnSt)
                Dim code As String
                Dim stSql As String
                Dim dt As DataTable
                code = cbxAccount.Text.Substring(0, CC.CodeLenAccount)

                ' ShowGrid compares 借貸 with "借" to choose the sign of the running balance. An
                ' unknown code leaves lblDeCr empty, which ShowGrid treats like any side other
                ' than "借".
                stSql = "SELECT 借貸 FROM T_科目マスタ WHERE 科目C = @code"
                Using adp As New OleDbDataAdapter(stSql, cn)
                    adp.SelectCommand.Parameters.AddWithValue("@code", code)
                    dt = New DataTable
                    adp.Fill(dt)
                    If dt.Rows.Count > 0 Then
                        lblDeCr.Text = dt.Rows(0).Item(0).ToString
                    End If
                End Using
            End Using

            ' cbxYear_SIChanged shows lblMsg when the chosen year has no journal entries, so no
            ' ledger is built in that case.
            If lblMsg.Visible = True Then Exit Sub

            'データグリッド作成
            ShowGrid()

        Catch ex As Exception
            ' ShowGrid has no handler of its own, so its database errors are also reported here.
            CC.ShowCatchMsg(F_NAME, funcName, ex)
        End Try
    End Sub

    Private Sub cbxYear_SIChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles cbxYear.SelectedIndexChanged
        Dim funcName As String = New StackFrame(0).GetMethod.Name

        ' A year change resets the grid and print button in the same way as an account change.
        grdView.DataSource = Nothing
        grdView.Visible = False
        btnPrint.Enabled = False

        ' The message is hidden before counting, so a year that has entries removes the message
        ' left by an earlier empty year.
        lblMsg.Visible = False

        If cbxYear.SelectedIndex < 0 Then Exit Sub

        Try
            Dim cnt As Integer
            Using cn As New OleDbConnection(CC.CnSt)
                Dim year As String
                Dim stSql As String
                Dim dt As DataTable

                year = cbxYear.Text
                ' 年月日 is matched by prefix: for year Y the pattern is "Y%", so every journal date
                ' text that starts with Y is counted. COUNT returns a single row, so Rows(0)
                ' exists.
                stSql = "SELECT COUNT(通番) AS DataCount FROM T_仕訳帳 WHERE 年月日 LIKE @year"
                Using adp As New OleDbDataAdapter(stSql, cn)
                    adp.SelectCommand.Parameters.AddWithValue("@year", year & "%")
                    dt = New DataTable
                    adp.Fill(dt)
                    cnt = Convert.ToInt32(dt.Rows(0).Item("DataCount"))
                End Using

            End Using

            ' When the year has no entries, the message stays visible and no grid is built.
            If cnt = 0 Then
                Me.lblMsg.Visible = True
                Exit Sub
            End If

            'データグリッド作成
            If cbxAccount.SelectedIndex > -1 Then
                ' The ledger needs both selections. If no account is chosen yet,
                ' cbxAccount_SIChanged builds the grid later.
                ShowGrid()
            End If

        Catch ex As Exception
            CC.ShowCatchMsg(F_NAME, funcName, ex)
        End Try
    End Sub
#End Region ' SelectedIndexChanged イベント

#Region " 帳票印刷 "
    ''' <summary>
    ''' Opens the template, saves it under the output name, fills and prints the first sheet, saves
    ''' again and closes. Inside the Try, each exit path quits Excel before returning.
    ''' </summary>
    Private Sub PrintTable(ByVal vdt As DataTable, ByVal vaccount As String, ByVal vterm As String)
        Dim funcName As String = New StackFrame(0).GetMethod.Name

        Dim outFile As String = CC.FILE_FOLDER & "総勘定元帳.xls"
        Dim inFile As String = CC.FILE_FOLDER & "総勘定元帳原紙.xls"

        ' Nothing is started when the template file is absent.
        If Not System.IO.File.Exists(inFile) Then
            CC.ShowMsg("[" & inFile & "]が見つかりません。", CC.MSG_EXC)
            Exit Sub
        End If

        Dim xlApl As New Excel.Application
        Dim xlBook As Excel.Workbook
        Dim xlSheet As Excel.Worksheet

        Try
            xlApl.Visible = False

            Try
                ' A failed Open is reported as the template being open elsewhere, and Excel is
                ' quit before returning.
                xlApl.Workbooks.Open(inFile)
            Catch ex As Exception
                xlApl.Quit()
                xlApl = Nothing
                CC.ShowMsg("[総勘定元帳原紙.xls]を閉じてください。", CC.MSG_EXC)
                Exit Sub
            End Try
            ' Alerts are off during SaveAs, so an existing output file is replaced without a
            ' prompt. A failure here is reported as the output file being open.
            xlApl.DisplayAlerts = False

            xlBook = xlApl.ActiveWorkbook
            Try
                ' After SaveAs the open workbook is the output file, so the later Save writes to
                ' it and not to the template.
                xlBook.SaveAs(outFile)
            Catch ex As Exception
                xlBook.Close()
                xlBook = Nothing

                xlApl.Quit()
                xlApl = Nothing
                CC.ShowMsg("[総勘定元帳.xls]を閉じてください。", CC.MSG_EXC)
                Exit Sub
            End Try
            xlApl.DisplayAlerts = True

            ' The first worksheet holds the layout: account in B2, period in A3 and detail rows
            ' from row 5.
            xlSheet = xlBook.Worksheets(1)
            With xlSheet
                ' ヘッダー（セル）
                .Cells(2, "B") = vaccount
                .Cells(3, "A") = vterm

                ' 明細（セル）
                Dim row As Integer = 5
                ' Table row i goes to sheet row i + 5. For example, 12 rows fill sheet rows 5 to
                ' 16, and row ends at 16.
                If vdt.Rows.Count > 0 Then
                    For i As Integer = 0 To vdt.Rows.Count - 1
                        .Cells(i + 5, "A") = vdt.Rows(i).Item("年月日")
                        .Cells(i + 5, "B") = vdt.Rows(i).Item("借方")
                        .Cells(i + 5, "C") = vdt.Rows(i).Item("貸方")
                        .Cells(i + 5, "D") = vdt.Rows(i).Item("残高")
                        .Cells(i + 5, "E") = vdt.Rows(i).Item("相手科目")
                        .Cells(i + 5, "F") = vdt.Rows(i).Item("摘要")
                        row = i + 5
                    Next i
                End If
                ' Borders run from A5 to column F of the last filled row. With no rows, row stays
                ' 5 and only that row gets borders.
                .Range("A5", .Cells(row, "F")).Borders.LineStyle = Excel.XlLineStyle.xlContinuous

                .PrintOut()
            End With

            ' The filled sheet is saved into the output file with alerts off, so closing raises no
            ' prompt.
            xlApl.DisplayAlerts = False
            xlBook.Save()
            xlBook.Close()
            xlBook = Nothing

            xlApl.DisplayAlerts = True
            xlApl.Quit()
            xlApl = Nothing

            CC.ShowMsg("印刷を終了しました。", CC.MSG_INF)

        Catch ex As Exception
            ' On a later failure, every open workbook is closed without prompts and Excel is quit
            ' before the error is shown.
            xlApl.DisplayAlerts = False
            For Each book As Excel.Workbook In xlApl.Workbooks
                book.Close()
            Next
            xlApl.DisplayAlerts = True

            xlApl.Quit()
            xlApl = Nothing
            CC.ShowCatchMsg(F_NAME, funcName, ex)
        End Try
    End Sub
#End Region

#Region " データグリッドサブルーチン "
    ''' <summary>
    ''' データグリッド作成
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ShowGrid()
        ' Any previous table is emptied and detached before the rebuild.
        If Not _dt Is Nothing Then
            _dt.Clear()
            grdView.DataSource = Nothing
        End If

        Dim code, day1, fTotal, year, deCr As String
        Dim initial As Decimal

        'コード
        code = cbxAccount.Text
        ' Guards against combo text shorter than a full code, which Substring would reject.
        If code.Length < CC.CodeLenAccount Then Exit Sub
        code = code.Substring(0, CC.CodeLenAccount)
        '対象年月日
        year = cbxYear.Text
        ' The opening row's date is the year followed by 0101, in the same text form that the
        ' year-prefix pattern matches.
        day1 = year & "0101"                    '開始日
        '借貸
        deCr = lblDeCr.Text
        '希望科目
        fTotal = String.Empty

        Using cn As New OleDbConnection(CC.CnSt)
            cn.Open()

            '総勘定元帳の残高を初期化

            Dim stSql As String = "DELETE FROM T_総勘定元帳"
            ' The work table is emptied on every build, so it holds only the account and year
            ' being shown.
            Using cmd As New OleDbCommand(stSql, cn)
                cmd.ExecuteNonQuery()
            End Using
            '期初設定の金額を取得
            stSql = "SELECT 金額 FROM T_期初設定 WHERE 科目C = @code2 AND 年度 = @year2"
            Dim dt As DataTable
            Using adp As New OleDbDataAdapter(stSql, cn)
                adp.SelectCommand.Parameters.AddWithValue("@code2", code)
                adp.SelectCommand.Parameters.AddWithValue("@year2", year)
                dt = New DataTable
                adp.Fill(dt)
                ' An account with no opening amount for the year starts from zero.
                If dt.Rows.Count = 0 Then
                    initial = 0
                Else
                    initial = Convert.ToDecimal(dt.Rows(0).Item(0))
                End If
            End Using

            '総勘定元帳に期初設定の金額をセット

            stSql = "INSERT INTO T_総勘定元帳 (通番,年月日,残高) " & _
                        "VALUES ('', @day13, @dini3)"
            ' The opening row carries only 残高, and its 借方 and 貸方 stay empty. The balance loop
            ' below takes row 0 as its starting balance.
            Using cmd As New OleDbCommand(stSql, cn)
                cmd.Parameters.AddWithValue("@day13", day1)
                cmd.Parameters.AddWithValue("@dini3", initial)
                cmd.ExecuteNonQuery()
            End Using

            '仕訳帳から借方の該当するレコードを取得し、科目マスタから相手科目を取得

            stSql = "INSERT INTO T_総勘定元帳 (通番, 年月日, 借方, 相手科目, 摘要) " & _
                        "SELECT A.通番, A.年月日, A.金額, B.科目, A.摘要 " & _
                        "FROM T_仕訳帳 A " & _
                        "LEFT OUTER JOIN T_科目マスタ B ON A.貸方C = B.科目C " & _
                        "WHERE A.借方C = @code4 AND A.年月日 LIKE @year4"
            ' Entries with this account on the debit side fill 借方. The credit account of the same
            ' entry becomes 相手科目, and the LEFT JOIN keeps entries whose counterpart code is
            ' missing from the master.
            Using cmd As New OleDbCommand(stSql, cn)
                cmd.Parameters.AddWithValue("@code4", code)
                cmd.Parameters.AddWithValue("@year4", year & "%")
                cmd.ExecuteNonQuery()
            End Using

            '仕訳帳から貸方の該当するレコードを取得し、科目マスタから相手科目を取得

            stSql = "INSERT INTO T_総勘定元帳 (通番, 年月日, 貸方, 相手科目, 摘要) " & _
                        "SELECT A.通番, A.年月日, A.金額, B.科目, A.摘要 " & _
                        "FROM T_仕訳帳 A " & _
                        "LEFT OUTER JOIN T_科目マスタ B ON A.借方C = B.科目C " & _
                        "WHERE A.貸方C = @code5 AND A.年月日 LIKE @year5"
            ' This mirrors the debit insert: credit-side entries fill 貸方, and the debit account
            ' becomes 相手科目.
            Using cmd As New OleDbCommand(stSql, cn)
                cmd.Parameters.AddWithValue("@code5", code)
                cmd.Parameters.AddWithValue("@year5", year & "%")
                cmd.ExecuteNonQuery()
            End Using

            '総勘定元帳からデータを取得

            stSql = "SELECT 年月日, 借方, 貸方, 残高, 相手科目, 摘要 " & _
                        "FROM T_総勘定元帳 " & _
                        "ORDER BY 年月日, 通番"
            ' Sorting by date and then serial number sets the order in which the running balance
            ' accumulates.
            Using adp6 As New OleDbDataAdapter(stSql, cn)
                _dt = New DataTable
                adp6.Fill(_dt)
                If _dt.Rows.Count > 0 Then
                    '残高計算
                    Dim buf As Decimal
                    Dim kari, kashi As Decimal
                    ' Row 0 seeds the balance, and each later row adds its movement. For a 借
                    ' account opening at 1000, a debit of 300 gives 1300 and a following credit of
                    ' 100 gives 1200. For any other side the signs are reversed.
                    buf = Convert.ToDecimal(_dt.Rows(0).Item("残高"))
                    For i As Integer = 1 To _dt.Rows.Count - 1
                        kari = 0
                        ' Each journal row fills only one of the two amount columns, so the empty
                        ' one counts as zero.
                        If Not DBNull.Value.Equals(_dt.Rows(i).Item("借方")) Then kari = Convert.ToDecimal(_dt.Rows(i).Item("借方"))
                        kashi = 0
                        If Not DBNull.Value.Equals(_dt.Rows(i).Item("貸方")) Then kashi = Convert.ToDecimal(_dt.Rows(i).Item("貸方"))
                        If deCr = "借" Then
                            buf = buf + (kari - kashi)
                        Else
                            buf = buf + (kashi - kari)
                        End If
                        With _dt.Rows(i)
                            .BeginEdit()
                            ' The balance is changed only in _dt; the stored 残高 values in T_総勘定元帳
                            ' stay as inserted.
                            .Item("残高") = buf
                            .EndEdit()
                        End With
                    Next i

                    With grdView
                        .Visible = True
                        .DataSource = _dt
                        .Columns("年月日").Width = 90
                        .Columns("借方").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .Columns("借方").DefaultCellStyle.Format = "#,##0"
                        .Columns("借方").Width = 100
                        .Columns("貸方").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .Columns("貸方").DefaultCellStyle.Format = "#,##0"
                        .Columns("貸方").Width = 100
                        .Columns("残高").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .Columns("残高").DefaultCellStyle.Format = "#,##0"
                        .Columns("残高").Width = 100
                        .Columns("相手科目").Width = 150
                        .Columns("摘要").Width = 200
                        CC.SetGridProperty(grdView) '列幅変更不許、行幅変更不許、行追加禁止、行削除禁止、セル選択を禁止
                        ' The grid scrolls so that the last rows are shown.
                        .FirstDisplayedScrollingRowIndex = grdView.Rows.Count - 1
                        .ClearSelection()       '行選択がなされた状態を解除
                    End With
                    ' Printing is enabled only after a non-empty ledger has been bound.
                    btnPrint.Enabled = True
                End If
            End Using
            cn.Close()
        End Using

    End Sub

#End Region ' データグリッドサブルーチン

#Region " Form_Closing イベント "
    Private Sub Form_Closing(ByVal sender As Object, _
                             ByVal e As System.Windows.Forms.FormClosingEventArgs) _
            Handles Me.FormClosing
        ' The grid binding is released before the table is cleared and dropped.
        If Not _dt Is Nothing Then
            grdView.DataSource = Nothing
            _dt.Clear()
            _dt = Nothing
        End If
        'メニューフォームに制御を戻す。
        F1000_Menu.Show()
    End Sub
#End Region 'Form_Closing イベント

#Region " フォームロード "
    ' --------------------------------------------------------------------------------
    ' 機能 : フォームロード
    ' 引数 : sender Object : 呼び出し元コントロール
    '        e      EventArgs : イベントデータ
    ' 備考 : なし
    ' --------------------------------------------------------------------------------
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles MyBase.Load
        ' フォームの初期設定を行う。
        CC.SetForm(Me)
        ' Both lists are filled before the year is set, so the year set below can match an item.
        ' lblDeCr stays empty until an account is chosen.
        FillCbxAccount()
        FillCbxYear()
        lblDeCr.Text = String.Empty
        ' When the current year is one of the listed items, setting Text selects it and runs
        ' cbxYear_SIChanged, which checks that year for entries.
        cbxYear.Text = Year(Now).ToString
    End Sub
#End Region ' フォームロード

#Region " プライベートメソッド "
    ''' <summary>
    ''' 科目コンボボックスの入力
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FillCbxAccount()
        Dim funcName As String = New StackFrame(0).GetMethod.Name

        Try
            Using cn As New OleDbConnection(CC.CnSt)
                ' Accounts are listed in code order.
                Dim stSql As String = "SELECT 科目C, 科目 FROM T_科目マスタ ORDER BY 科目C"
                Using adp As New OleDbDataAdapter(stSql, cn)
                    Dim dtw As New DataTable
                    adp.Fill(dtw)
                    With dtw
                        If .Rows.Count > 0 Then
                            For i As Integer = 0 To .Rows.Count - 1
                                ' Each item is the code, then ") ", then the name. The handlers
                                ' take the first CC.CodeLenAccount characters as the code, so this
                                ' prefix must stay first.
                                Me.cbxAccount.Items.Add(.Rows(i).Item("科目C").ToString & ") " & .Rows(i).Item("科目").ToString)
                            Next i
                        End If
                    End With
                End Using
            End Using

        Catch ex As Exception
            CC.ShowCatchMsg(F_NAME, funcName, ex)
        End Try
    End Sub
    ''' <summary>
    ''' 年度コンボボックスの入力
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FillCbxYear()
        ' Both ends of the year range are included.
        For i As Integer = CC.MinYear To CC.MaxYear
            Me.cbxYear.Items.Add(i.ToString)
        Next i
    End Sub
#End Region ' プライベートメソッド

End Class
