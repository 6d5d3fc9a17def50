' Builds and shows a yearly cash ledger, and can print it through an Excel template. Choosing a
' year first checks the journal for any entry with the cash account on either side. If one exists,
' ShowGrid rebuilds the T_現金出納帳 work table: an opening-balance row, then deposit rows and
' withdrawal rows. It reads the work table back joined to account names, computes a running
' balance, keeps the result in _dt and binds it to the grid. Printing writes that same _dt into a
' copy of the template, so it only works after a year has been loaded.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.Data.OleDb
Imports Microsoft.VisualBasic.DateAndTime

Public Class F3040_CashIO
    Private Const TABLE_NAME As String = "F3040_DT"
    ''' <summary>
    ''' Passed to ShowCatchMsg as the form label when an exception is reported.
    ''' </summary>
    Private Const F_NAME As String = "CashIO"

    ''' <summary>
    ''' Holds the ledger rows that ShowGrid last built and that the grid is bound to. PrintTable
    ''' reads it, and Form_Closing clears it; it stays Nothing until a year with data is shown.
    ''' </summary>
    Private _dt As DataTable

    ' ボタンクリック イベント (btnBack)
    Private Sub btnBack_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) _
                              Handles btnBack.Click

        Me.Close()
    End Sub

    ' ボタンクリック イベント (btnPrint)
    Private Sub btnPrint_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) _
                               Handles btnPrint.Click

        Dim mStrProc As String = New System.Diagnostics.StackFrame(0).GetMethod().Name

        Dim mStrYear As String = Me.cbxYear.Text
        ' The period text placed in cell A3 of the printout is the full calendar year, built from
        ' the combo text; for 2023 it reads 2023年1月1日～2023年12月31日.
        Dim mStrTerm As String = mStrYear & "年1月1日～" & mStrYear & "年12月31日"

        FormDisabled(Me)
        ' PrintTable handles its own errors and reports them itself, so the form is re-enabled on
        ' the next line in both the success and failure cases.
        PrintTable(Me._dt, mStrTerm)
        FormEnabled(Me)
    End Sub

    ' キーダウン イベント (cbxYear)
    Private Sub CbxYear_KeyDown(ByVal sender As Object, _
                                ByVal e As System.Windows.Forms.KeyEventArgs) _
                                Handles cbxYear.KeyDown

        CtrlKeyDown(Me, e)
    End Sub

    ' SelectedIndexChanged イベント (cbxYear)
    Private Sub CbxYear_SIChanged(sender As System.Object, _
                                  e As System.EventArgs) _
                                  Handles cbxYear.SelectedIndexChanged

        Dim mStrPrc As String = New System.Diagnostics.StackFrame(0).GetMethod().Name
        ' The old grid, the print button and the no-data message are reset before anything else,
        ' so a failed or empty lookup never leaves the previous year's ledger printable.
        Me.grdView.DataSource = Nothing
        Me.grdView.Visible = False
        Me.btnPrint.Enabled = False
        Me.lblMsg.Visible = False

        ' SelectedIndex is -1 when the combo text matches no item, and nothing is loaded in that
        ' case.
        If Me.cbxYear.SelectedIndex < 0 Then
            Exit Sub
        End If

        Dim mStrYear As String = Me.cbxYear.Text

        Try
            Dim mBlnExists As Boolean = True
            Using mCn As New OleDbConnection(CnSt)
                ' This is an existence check only. Dates are matched by a prefix LIKE on the year
                ' string, so 2023% matches every 年月日 value that begins with 2023.
                Dim mStrCmd As String = "SELECT 通番 " & _
                                          "FROM T_仕訳帳 " & _
                                         "WHERE (借方C = @debtor OR 貸方C = @creditor) AND 年月日 LIKE @year"
                Using mAdp As New OleDbDataAdapter(mStrCmd, mCn)
                    mAdp.SelectCommand.Parameters.AddWithValue("@debtor", AcCodeCash)
                    mAdp.SelectCommand.Parameters.AddWithValue("@creditor", AcCodeCash)
                    mAdp.SelectCommand.Parameters.AddWithValue("@year", mStrYear & "%")
                    Dim mDT As New DataTable
                    mAdp.Fill(mDT)
                    If mDT.Rows.Count = 0 Then
                        mBlnExists = False
                    End If
                End Using
            End Using

            ' With no cash entries for the year, only lblMsg is shown; the grid stays hidden and
            ' printing stays disabled.
            If mBlnExists = False Then
                Me.lblMsg.Visible = True
                Exit Sub
            End If

            ShowGrid()

        Catch ex As Exception
            ShowCatchMsg(F_NAME, mStrPrc, ex)
        End Try
    End Sub

    ' フォーム閉じる イベント (F3040)
    Private Sub Form_Closing(ByVal sender As System.Object, _
                             ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                             Handles MyBase.FormClosing

        If Me._dt IsNot Nothing Then
            ' The grid is detached before the table is cleared so the grid does not react to the
            ' rows being removed.
            Me.grdView.DataSource = Nothing
            Me._dt.Clear()
            Me._dt = Nothing
        End If

        ' The menu form is shown again whenever this form closes, whichever way it is closed.
        F1000_Menu.Show()
    End Sub

    ' フォームロード イベント (F3040)
    Private Sub Form_Load(ByVal sender As System.Object, _
                          ByVal e As System.EventArgs) _
                           Handles Me.Load

        SetForm(Me)

        FillCbxYear()
        ' Setting Text to a value that is among the items selects that item, which raises
        ' SelectedIndexChanged and loads the current year's ledger at start-up.
        Me.cbxYear.Text = Year(Now).ToString
    End Sub

    ' ========== ファンクション ==========
    Private Sub FillCbxYear()
        For mIntYear As Integer = MinYear To MaxYear
            Me.cbxYear.Items.Add(mIntYear.ToString)
        Next
    End Sub

    Private Sub PrintTable(ByVal vdt As DataTable, ByVal vterm As String)

        Dim mStrProc As String = New System.Diagnostics.StackFrame(0).GetMethod().Name

        ' The template file is never written to. It is opened and then saved under the output
        ' name, so every print overwrites 現金出納帳.xls with fresh data.
        Dim mstrFile As String = FILE_FOLDER & "現金出納帳.xls"
        Dim mstrFileG As String = FILE_FOLDER & "現金出納帳原紙.xls"

        If Not System.IO.File.Exists(mstrFileG) Then
            ShowMsg("[" & mstrFileG & "]が見つかりません。", MSG_EXC)
            Exit Sub
        End If

        Dim mxlApp As New Excel.Application
        Try
            mxlApp.Visible = False

            '雛形をロードする
            Try
                ' A failure to open is reported as the template being open elsewhere, and Excel is
                ' shut down before leaving.
                mxlApp.Workbooks.Open(mstrFileG)
            Catch ex As Exception
                mxlApp.Quit()
                mxlApp = Nothing
                ShowMsg("[現金出納帳原紙.xls]を閉じてください。", MSG_EXC)
                Exit Sub
            End Try

            ' Alerts are suppressed so that SaveAs can overwrite an existing output file without a
            ' prompt. A failure here is reported as the output file being open.
            mxlApp.DisplayAlerts = False
            Dim mxlBook As Excel.Workbook = mxlApp.ActiveWorkbook

            '新しいファイル名で保存
            Try
                mxlBook.SaveAs(mstrFile)
            Catch ex As Exception
                mxlBook.Close()
                mxlBook = Nothing
                mxlApp.Quit()
                mxlApp = Nothing
                ShowMsg("[現金出納帳.xls]を閉じてください。", MSG_EXC)
                Exit Sub
            End Try
            mxlApp.DisplayAlerts = True

            Dim mxlSheet As Excel.Worksheet = CType(mxlBook.Worksheets(1), Excel.Worksheet)

            With mxlSheet

                .Cells(3, "A") = vterm

                ' Data starts at sheet row 5, and mIntRow ends on the last written row. With 3
                ' rows, rows 5 to 7 are filled and borders cover A5:F7. With no rows it stays 5,
                ' so only A5:F5 gets borders.
                Dim mIntRow As Integer = 5
                If vdt.Rows.Count > 0 Then
                    For mIndex As Integer = 0 To vdt.Rows.Count - 1
                        .Cells(mIndex + 5, "A") = vdt.Rows(mIndex)("年月日")
                        .Cells(mIndex + 5, "B") = vdt.Rows(mIndex)("預入")
                        .Cells(mIndex + 5, "C") = vdt.Rows(mIndex)("引出")
                        .Cells(mIndex + 5, "D") = vdt.Rows(mIndex)("残高")
                        .Cells(mIndex + 5, "E") = vdt.Rows(mIndex)("相手科目")
                        .Cells(mIndex + 5, "F") = vdt.Rows(mIndex)("摘要")
                        mIntRow = mIndex + 5
                    Next
                End If

                .Range("A5", .Cells(mIntRow, "F")).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
                .PrintOut()
            End With

            ' The filled sheet is saved silently to the output file before Excel quits, so the
            ' printed data is also kept on disk.
            mxlApp.DisplayAlerts = False
            mxlBook.Save()
            mxlBook.Close()
            mxlBook = Nothing
            mxlApp.DisplayAlerts = True
            mxlApp.Quit()
            mxlApp = Nothing
            ShowMsg("印刷を終了しました。", MSG_INF)

        Catch ex As Exception
            mxlApp.DisplayAlerts = False
            ' On any error after Excel has started, every open workbook is closed without prompts
            ' and Excel quits, so no hidden Excel process is left running.
            For Each b As Excel.Workbook In mxlApp.Workbooks
                b.Close()
            Next
            mxlApp.DisplayAlerts = True
            mxlApp.Quit()
            mxlApp = Nothing
            ShowCatchMsg(F_NAME, mStrProc, ex)
        End Try
    End Sub

    Private Sub ShowGrid()

        Dim mStrProc As String = New System.Diagnostics.StackFrame(0).GetMethod().Name
        ' Any previous ledger is cleared and unbound before T_現金出納帳 is rebuilt.
        If Me._dt IsNot Nothing Then
            Me._dt.Clear()
            Me.grdView.DataSource = Nothing
        End If

        Dim mStrYear As String = Me.cbxYear.Text
        ' The opening row's date is the year followed by 0101, which is the same string form that
        ' the LIKE year% filters match.
        Dim mStrDay As String = mStrYear & "0101"
        Dim mStrMsg As String = String.Empty

        Using mCn As New OleDbConnection(CnSt)
            mCn.Open()

            'DELETE
            Dim mStrCmd As String = "DELETE " & _
                                      "FROM T_現金出納帳"
            ' T_現金出納帳 is a work table that is emptied and fully rebuilt on every call, so it only
            ' ever holds the year being viewed.
            Using mCmd As New OleDbCommand(mStrCmd, mCn)
                mCmd.ExecuteNonQuery()
            End Using

            '期初金額の取得
            mStrCmd = "SELECT 金額 " & _
                      "FROM T_期初設定 " & _
                      "WHERE 科目C = @code2 AND 年度 = @year2"
            Dim mDT As DataTable
            Dim n As Decimal
            Using mAdp As New OleDbDataAdapter(mStrCmd, mCn)
                mAdp.SelectCommand.Parameters.AddWithValue("@code2", AcCodeCash)
                mAdp.SelectCommand.Parameters.AddWithValue("@year2", mStrYear)
                mDT = New DataTable
                mAdp.Fill(mDT)
                ' Without an opening amount in T_期初設定 for the year, the method stops after the
                ' work table has been emptied. The grid then stays hidden and printing stays
                ' disabled.
                If mDT.Rows.Count = 0 Then
                    mStrMsg = mStrYear & "年度は期初設定がされていません。"
                    ShowMsg(mStrMsg, MSG_EXC)
                    Exit Sub
                End If
                n = Convert.ToDecimal(mDT.Rows(0)(0))
            End Using

            '期初行の作成
            mStrCmd = "INSERT INTO T_現金出納帳 (通番,年月日,残高) " & _
                                        "VALUES ('', @day13, @dini3)"
            ' The opening row carries only a date and a balance. The loop below reads row 0's 残高
            ' as the starting balance.
            Using mCmd As New OleDbCommand(mStrCmd, mCn)
                mCmd.Parameters.AddWithValue("@day13", mStrDay)
                mCmd.Parameters.AddWithValue("@dini3", n)
                mCmd.ExecuteNonQuery()
            End Using

            '入金行の作成
            mStrCmd = "INSERT INTO T_現金出納帳 (通番, 年月日, 預入, 相手科目C, 摘要) " & _
                                              "SELECT 通番, 年月日, 金額, 貸方C, 摘要 " & _
                                              "FROM T_仕訳帳 " & _
                                              "WHERE 借方C = @code4 AND 年月日 LIKE @year4"
            ' Entries with cash on the debit side become deposits, and the credit-side account is
            ' used as the counter account.
            Using mCmd As New OleDbCommand(mStrCmd, mCn)
                mCmd.Parameters.AddWithValue("@code4", AcCodeCash)
                mCmd.Parameters.AddWithValue("@year4", mStrYear & "%")
                mCmd.ExecuteNonQuery()
            End Using

            '出金行の作成
            mStrCmd = "INSERT INTO T_現金出納帳 (通番, 年月日, 引出, 相手科目C, 摘要) " & _
                                              "SELECT 通番, 年月日, 金額, 借方C, 摘要 " & _
                                              "FROM T_仕訳帳 " & _
                                              "WHERE 貸方C = @code5 AND 年月日 LIKE @year5"
            ' Entries with cash on the credit side become withdrawals, and the debit-side account
            ' is used as the counter account.
            Using mCmd As New OleDbCommand(mStrCmd, mCn)
                mCmd.Parameters.AddWithValue("@code5", AcCodeCash)
                mCmd.Parameters.AddWithValue("@year5", mStrYear & "%")
                mCmd.ExecuteNonQuery()
            End Using

            ' The LEFT JOIN keeps rows whose counter account has no master entry, such as the
            ' opening row, which gets a null 相手科目.
            mStrCmd = "SELECT A.年月日, A.預入, A.引出, A.残高, M.科目 AS 相手科目, 摘要, A.通番 " & _
                      "FROM T_現金出納帳 A LEFT OUTER JOIN T_科目マスタ M ON A.相手科目C = M.科目C " & _
                      "ORDER BY A.年月日, A.通番"

            Using mAdp As New OleDbDataAdapter(mStrCmd, mCn)
                Me._dt = New DataTable

                mAdp.Fill(Me._dt)
                If Me._dt.Rows.Count > 0 Then
                    ' The running balance starts from row 0 and is carried forward from index 1.
                    ' For example, an opening balance of 10,000 followed by a deposit of 5,000 and
                    ' a withdrawal of 3,000 gives balances of 15,000 and then 12,000.
                    Dim mDecNew As Decimal = Convert.ToDecimal(Me._dt.Rows(0)("残高"))
                    Dim mDecDbt As Decimal
                    Dim mDecCdt As Decimal
                    For mIndex As Integer = 1 To Me._dt.Rows.Count - 1

                        mDecDbt = 0
                        ' Each row fills only one of 預入 or 引出, so the null side is counted as
                        ' zero.
                        If Not DBNull.Value.Equals(Me._dt.Rows(mIndex)("預入")) Then
                            mDecDbt = Convert.ToDecimal(Me._dt.Rows(mIndex)("預入"))
                        End If

                        mDecCdt = 0
                        If Not DBNull.Value.Equals(Me._dt.Rows(mIndex)("引出")) Then
                            mDecCdt = Convert.ToDecimal(Me._dt.Rows(mIndex)("引出"))
                        End If

                        mDecNew = mDecNew + (mDecDbt - mDecCdt)

                        ' The balance is written only into the in-memory table, not back to
                        ' T_現金出納帳. The grid and the printout both read these computed values.
                        Dim mRow As DataRow = Me._dt.Rows(mIndex)
                        With mRow
                            .BeginEdit()
                            .Item("残高") = mDecNew
                            .EndEdit()
                        End With
                    Next

                    With Me.grdView
                        .Visible = True
                        .DataSource = Me._dt
                        .Columns("年月日").Width = 90
                        .Columns("預入").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .Columns("預入").DefaultCellStyle.Format = "#,##0"
                        .Columns("預入").Width = 100
                        .Columns("引出").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .Columns("引出").DefaultCellStyle.Format = "#,##0"
                        .Columns("引出").Width = 100
                        .Columns("残高").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .Columns("残高").DefaultCellStyle.Format = "#,##0"
                        .Columns("残高").Width = 100
                        .Columns("相手科目").Width = 150
                        .Columns("摘要").Width = 200

                        ' 通番 is fetched only as a sort key and is hidden from view.
                        .Columns("通番").Visible = False

                        SetGridProperty(Me.grdView)

                        ' The grid scrolls to the last row so the latest entries and the closing
                        ' balance are visible first.
                        .FirstDisplayedScrollingRowIndex = Me.grdView.Rows.Count - 1
                        .ClearSelection()
                    End With
                    ' Printing is enabled only after a successful load, which guarantees that _dt
                    ' holds the rows PrintTable expects.
                    Me.btnPrint.Enabled = True
                End If
            End Using

            mCn.Close()
        End Using
    End Sub

End Class
