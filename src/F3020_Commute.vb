' Lets the user browse one year of transport-expense records, edit the breakdown text of a single
' record, and print that year's list through an Excel template. Choosing a year calls ShowGrid,
' which loads the matching rows from the V_交通費1 view into _dt and binds them to the grid. Clicking
' a row copies its fields into the labels and the detail box, and the loaded record number enables
' the update button. btnUpdate_Click writes the breakdown to T_交通費1 and reloads the grid while
' keeping its scroll position and selection. PrintTable fills a copy of the template from _dt, and
' closing the form shows the journal form or the menu form depending on _toJournal.
Option Strict Off
Option Explicit On
Imports System.Data
Imports System.Data.OleDb

Public Class F3020_Commute
    Inherits System.Windows.Forms.Form

    Private Const TABLE_NAME As String = "F3020_DT"
    Private Const F_NAME As String = "Commute"

    ''' <summary>
    ''' Holds the rows bound to grdView. ShowGrid replaces it on every reload, PrintTable reads it,
    ''' and Form_Closing releases it.
    ''' </summary>
    Private _dt As DataTable
    ''' <summary>
    ''' Scroll position that ShowGrid applies to the grid. It is reset to 0 on a year change and
    ''' saved before the reload that follows an update.
    ''' </summary>
    Private _grid1stIndex As Integer
    ''' <summary>
    ''' Chooses which form Form_Closing shows next. Only btnToJournal_Click sets it to True, so any
    ''' other way of closing the form returns to the menu.
    ''' </summary>
    Private _toJournal As Boolean = False

    '+------------+
    '|  EventArgs |
    '+------------+

    '***************************************************************************
    '*  機能：フォームロード処理
    '*  引数：（なし）
    '*  戻値：（なし）
    '***************************************************************************
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call CC.SetForm(Me)
        Call Me.InitializeForm()
    End Sub

    '***************************************************************************
    '*  機能：フォームクロジングイベント処理
    '*  引数：e.CloseReason（なし）
    '*  戻値：（なし）
    '***************************************************************************
    Private Sub Form_Closing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Unbinds the grid before clearing the table, so the grid is not left bound to rows that
        ' are being removed.
        If Not _dt Is Nothing Then
            grdView.DataSource = Nothing
            _dt.Clear()
            _dt = Nothing
        End If

        ' Runs on every close path, including the window's close box, so exactly one of the two
        ' forms is shown after this one closes.
        If _toJournal Then
            F3010_Journal.Show()
        Else
            F1000_Menu.Show()
        End If
    End Sub

    '+------------+
    '|  "戻 る"   |
    '+------------+

    '***************************************************************************
    '*  機能：戻るボタン押下処理
    '*  引数：（なし）
    '*  戻値：（なし）
    '***************************************************************************
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        _toJournal = False
        Me.Close()
    End Sub

    '+------------+
    '|  "クリア"  |
    '+------------+

    '****************************************************************************
    '*  機能 : クリアボタンクリック処理
    '*  引数 : なし
    '*  戻値 : なし
    '***************************************************************************
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        grdView.ClearSelection()
        Call Me.ClearData()
    End Sub

    '+------------+
    '|  "印 刷"   |
    '+------------+

    '***************************************************************************
    '*  機能：印刷ボタン押下処理
    '*  引数：（なし）
    '*  戻値：（なし）
    '***************************************************************************
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' The period printed on the sheet covers the whole calendar year chosen in cbxYear. It is
        ' built from the combo's text, not from the loaded rows.
        Dim strYear As String = cbxYear.Text
        Dim strTerm As String = strYear & "年1月1日～" & strYear & "年12月31日"

        ' PrintTable catches its own exceptions and returns early when the template is missing or
        ' locked, so CC.FormEnabled is still reached in those cases.
        Call CC.FormDisabled(Me)
        Call Me.PrintTable(_dt, strTerm)
        Call CC.FormEnabled(Me)
    End Sub

    '+------------+
    '|  "仕訳画面"|
    '+------------+

    '***************************************************************************
    '*  機能：仕訳画面ボタン押下処理
    '*  引数：（なし）
    '*  戻値：（なし）
    '***************************************************************************
    Private Sub btnToJournal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnToJournal.Click
        _toJournal = True
        Me.Close()
    End Sub

    '+------------+
    '|  "修 正"   |
    '+------------+

    '*********************************************************************************
    '*  機能：修正ボタンクリック処理
    '*  引数：（なし）
    '*  戻値：（なし）
    '*********************************************************************************
    Private Sub btnUpdate_Click(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles btnUpdate.Click
        Dim strComplement As String
        Dim intDgIndex As Integer
        Dim strItemNo As String

        ' Takes the current method's name so that the error message can say where the failure
        ' happened.
        Dim strErrFunc As String = New StackFrame(0).GetMethod().Name

        '**** 変数に格納
        strItemNo = Me.lblItemNo.Text               ' 通番
        strComplement = Me.txtDetail.Text.Trim

        If CC.NGetByteCount(strComplement) > 40 Then     '内訳は40byteなので、はみ出した分はカット
            strComplement = CC.NLeftB(strComplement, 40, False)
        End If
        ' The selected row's position is captured before ShowGrid rebuilds the grid, so the same
        ' position can be selected again afterwards.
        intDgIndex = Me.grdView.SelectedRows(0).Index

        '**** DBの更新
        Using cn As New OleDbConnection(CC.CnSt)
            cn.Open()
            Try
                ' Only the 内訳 column is written. The date, amount, account and description shown
                ' in the labels are read-only on this form.
                Dim sql As String = "UPDATE T_交通費1 " & _
                                    "SET 内訳 = @complement " & _
                                    "WHERE 通番 = @itemnum"
                Using cm As New OleDbCommand(sql, cn)
                    cm.Parameters.AddWithValue("@complement", strComplement)
                    cm.Parameters.AddWithValue("@itemnum", strItemNo)
                    cm.ExecuteNonQuery()
                End Using
                cn.Close()
                Call CC.ShowMsg("修正終了。", CC.MSG_INF)
                ' CC.UpdateDB is set only after ExecuteNonQuery returned without an exception.
                CC.UpdateDB = True

                ' The scroll position must be read before ShowGrid, because ShowGrid unbinds and
                ' rebinds the grid. ShowGrid also clears the selection, which is why the row is
                ' selected again after the call.
                _grid1stIndex = Me.grdView.FirstDisplayedScrollingRowIndex
                Call Me.ShowGrid()
                Me.grdView.FirstDisplayedScrollingRowIndex = _grid1stIndex
                Me.grdView.Rows(intDgIndex).Selected = True

            Catch ex As Exception
                Call CC.ShowCatchMsg(F_NAME, strErrFunc, ex)
                cn.Close()
            End Try
        End Using

    End Sub

    '+-------------------+
    '|  "cbxYear"        |
    '+-------------------+

    '****************************************************************************
    '*  機能 : cbxYear_SIChanged（コントロール：cbx）
    '*  引数 : ByVal sender As System.Object     イベント発生オブジェクト
    '*       : ByVal e As System.EventArgs        イベント引数
    '*  戻値 : なし
    '****************************************************************************
    Private Sub cbxYear_SIChanged(ByVal sender As System.Object, _
                                          ByVal e As System.EventArgs) Handles cbxYear.SelectedIndexChanged
        ' The inputs are cleared first, so a year change never leaves the previous year's record
        ' loaded. Because lblItemNo becomes empty, this also disables btnUpdate.
        Call Me.ClearData()
        '**** 選択されていないとき ********************
        If Me.cbxYear.SelectedIndex < 0 Then
            Exit Sub
        End If

        ' A newly chosen year always starts scrolled to the top.
        _grid1stIndex = 0
        Call Me.ShowGrid()

    End Sub

    '+-------------------+
    '|  "txtDetail"  |
    '+-------------------+

    '***************************************************************************
    '*  機能 : コントロールキーダウン処理
    '*  引数 : ByVal sender As System.Object  イベント発生オブジェクト
    '*       : ByVal e As KeyEventArgs        イベント引数
    '*  戻値 : なし
    '***************************************************************************
    Private Sub Ctrls_KeyDown(ByVal sender As System.Object, _
                              ByVal e As System.Windows.Forms.KeyEventArgs) _
                              Handles txtDetail.KeyDown
        Call CC.CtrlKeyDown(Me, e)
    End Sub

    Private Sub txtDetail_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDetail.Enter
        ' Selecting all the text on entry lets typing replace the whole breakdown at once.
        Me.txtDetail.SelectAll()
    End Sub

    Private Sub txtDetail_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDetail.Validating
        Call CC.RemoveNewLine(Me.txtDetail)
    End Sub

    '+--------------+
    '|  "grdView"   |
    '+--------------+

    '***************************************************************************
    '*  機能：クリックイベント処理
    '*  引数：（なし）
    '*  戻値：（なし）
    '***************************************************************************
    Private Sub grdView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdView.Click
        Dim selectedIndex As Integer
        Dim YMD As String

        With Me.grdView
            ' When no row is selected, the labels keep their current values, but focus still moves
            ' to txtDetail.
            If .SelectedRows.Count <= 0 Then
            Else
                ' The field values are read through CurrentRow's index. Because 通番 is a hidden
                ' grid column, it can still be read here by name.
                selectedIndex = .CurrentRow.Index
                YMD = .Rows(selectedIndex).Cells("年月日").Value.ToString()     '８桁　yyyymmdd
                ' 年月日 is split by position: characters 0–3 give the year, 4–5 the month and 6–7
                ' the day, and each part is followed by its Japanese unit.
                Me.lblYMD.Text = YMD.Substring(0, 4) & "年" & YMD.Substring(4, 2) & "月" & YMD.Substring(6, 2) & "日"
                Me.lblItemNo.Text = .Rows(selectedIndex).Cells("通番").Value.ToString       ' 通番
                Me.lblAccount.Text = .Rows(selectedIndex).Cells("相手科目").Value.ToString
                ' The amount is converted to an integer and grouped by thousands, so 12345 is
                ' shown as 12,345.
                Me.lblYen.Text = Convert.ToInt32(.Rows(selectedIndex).Cells("金額").Value).ToString("#,##0")
                Me.lblComplement.Text = .Rows(selectedIndex).Cells("摘要").Value.ToString
                Me.txtDetail.Text = .Rows(selectedIndex).Cells("内訳").Value.ToString
            End If
        End With
        Me.txtDetail.Focus()

    End Sub

    '***************************************************************************
    '*  機能 : lblitemnoテキストチェンジイベント処理
    '*  引数 : sender As System.Object     イベント発生オブジェクト
    '*       : e As System.EventArgs        イベント引数
    '*  戻値 : なし
    '***************************************************************************
    Private Sub lblItemNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblItemNo.TextChanged
        ' Ties btnUpdate to whether a record is loaded. ClearData empties the label and so
        ' disables the button, and grdView_Click fills the label and so enables it.
        If Me.lblItemNo.Text.Length = 0 Then
            Me.btnUpdate.Enabled = False

        Else
            Me.btnUpdate.Enabled = True
        End If
    End Sub

    '+------------+
    '|  ClearData |  "クリア", cbxYearの選択変更イベントで使用
    '+------------+

    '***************************************************************************
    '*  機能：データクリアー
    '*  引数：（なし）
    '*  戻値：（なし）
    '***************************************************************************
    Private Sub ClearData()
        ' Resets the inputs only. The grid contents and _dt are left unchanged.
        lblYMD.Text = String.Empty
        lblItemNo.Text = String.Empty
        lblAccount.Text = String.Empty
        lblYen.Text = String.Empty
        lblComplement.Text = String.Empty
        txtDetail.Text = String.Empty
    End Sub

    '***************************************************************************
    '*  機能：初期表示
    '*  引数：（なし）
    '*  戻値：（なし）
    '***************************************************************************
    Private Sub InitializeForm()
        ' The year list must be filled before any year can be chosen, and choosing a year is what
        ' triggers the first ShowGrid.
        Call Me.FillCbxYear()
        Call CC.SetGridProperty(Me.grdView)
    End Sub

    '+------------+
    '|  FillCbxYear|  InitializeFormで使用
    '+------------+

    '***************************************************************************
    '*  機能：年度コンボボックスに項目を設定
    '*  引数：（なし）
    '*  戻値：（なし）
    '***************************************************************************
    Private Sub FillCbxYear()
        Dim i As Integer
        Dim minYear As Integer = CC.MinYear
        Dim maxYear As Integer = CC.MaxYear

        ' Both bounds are inclusive, so one item is added for each year from CC.MinYear to
        ' CC.MaxYear. If MinYear is greater than MaxYear, nothing is added.
        For i = minYear To maxYear
            cbxYear.Items.Add(i.ToString)
        Next i
        ' Shows the current calendar year in the combo box as its initial text.
        cbxYear.Text = Date.Now.Year.ToString       ' 今年度を表示
    End Sub

    '****************************************************************************
    '*  機能 : 印刷メイン処理
    '*  引数 : vdt      （I:) 印刷するデータが入ったDataTable
    '*       : vterm    （I:) 対象期間
    '****************************************************************************
    Private Sub PrintTable(ByVal vdt As DataTable, _
                           ByVal vterm As String)

        Dim strErrFunc As String = New StackFrame(0).GetMethod().Name
        ' READ_FLNAME is the template that is opened, and WRITE_FLNAME is the copy that is filled
        ' and printed. The template itself is never saved over.
        Dim WRITE_FLNAME As String = CC.FILE_FOLDER & "交通費.xls"         ' 書込先フルパスのファイル名
        Dim READ_FLNAME As String = CC.FILE_FOLDER & "交通費原紙.xls"      ' 読込元フルパスのファイル名
        ' Row 3, column A receives the period text. Detail rows start at row 5 and fill columns A
        ' to D.
        Const R_START_LINE As Integer = 3                           ' 印刷の対象期間開始行
        Const D_START_LINE As Integer = 5                           ' 明細開始行

        Dim i As Integer
        Dim xlApp As Excel.Application
        Dim xlBook As Excel.Workbook
        Dim xlSheet As Excel.Worksheet
        Dim lngEndLine As Integer

        ' Stops before starting Excel when the template file does not exist.
        If System.IO.File.Exists(READ_FLNAME) = False Then
            Call CC.ShowMsg("[" & READ_FLNAME & "]が見つかりません。", CC.MSG_EXC)
            Exit Sub
        End If

        '**** EXCEL初期設定
        xlApp = New Excel.ApplicationClass
        Try
            xlApp.Visible = False              ' EXCELを表示しない

            '**** "原紙"ファイルを開く
            Try
                ' A failure to open the template is reported as the template being open elsewhere.
                ' Excel is shut down before returning.
                xlApp.Workbooks.Open(READ_FLNAME)
            Catch ex As Exception
                xlApp.Quit()
                xlApp = Nothing
                Call CC.ShowMsg("[交通費原紙.xls]を閉じてください。", CC.MSG_EXC)
                Exit Sub
            End Try
            ' Alerts are turned off so that SaveAs can overwrite an existing output file without
            ' Excel asking for confirmation.
            xlApp.DisplayAlerts = False        '「上書きしますか？」メッセージ非表示

            '**** "原紙"を"交通費"ファイルに保存
            xlBook = xlApp.ActiveWorkbook
            Try
                xlBook.SaveAs(WRITE_FLNAME)
            Catch ex As Exception
                xlBook.Close()
                xlBook = Nothing
                xlApp.Quit()
                xlApp = Nothing
                Call CC.ShowMsg("[交通費.xls]を閉じてください。", CC.MSG_EXC)
                Exit Sub
            End Try
            xlApp.DisplayAlerts = True         '「上書きしますか？」メッセージ表示

            ' Only the first worksheet of the template is filled.
            xlSheet = xlBook.Worksheets(1)
            With xlSheet
                '**** 対象期間
                .Cells(R_START_LINE, "A") = vterm

                '**** 交通費（明細）
                lngEndLine = D_START_LINE
                ' Each DataTable row i goes to sheet row 5 + i. With three rows, rows 5–7 are
                ' written and lngEndLine ends at 7.
                If vdt.Rows.Count > 0 Then
                    For i = 0 To vdt.Rows.Count - 1
                        .Cells(D_START_LINE + i, "A") = vdt.Rows(i)("年月日")
                        .Cells(D_START_LINE + i, "B") = vdt.Rows(i)("金額")
                        .Cells(D_START_LINE + i, "C") = vdt.Rows(i)("摘要")
                        .Cells(D_START_LINE + i, "D") = vdt.Rows(i)("内訳")
                        lngEndLine = D_START_LINE + i
                    Next i
                End If
                ' The borders cover A5 down to the last written row. With no rows, lngEndLine
                ' stays at 5, so only A5:D5 gets borders.
                .Range("A5", .Cells(lngEndLine, "D")).Borders.LineStyle = Excel.XlLineStyle.xlContinuous

                .PrintOut()
            End With
            ' The copy is saved again after printing so that the filled data is kept in the output
            ' file. Alerts are off for that save and turned back on afterwards.
            xlApp.DisplayAlerts = False         '「上書きしますか？」メッセージ非表示
            Call xlBook.Save()
            xlBook.Close()
            xlBook = Nothing
            xlApp.DisplayAlerts = True          '「上書きしますか？」メッセージ表示

            xlApp.Quit()
            xlApp = Nothing

            Call CC.ShowMsg("印刷を終了しました。", CC.MSG_INF)

        Catch ex As Exception

            ' エラーの場合，開いているファイルを閉じる
            xlApp.DisplayAlerts = False         '「上書きしますか？」メッセージ非表示
            ' On error, every workbook Excel has open is closed without prompting before Excel
            ' quits. This covers a failure that happens at either the template stage or the copy
            ' stage.
            For Each xlBook In xlApp.Workbooks
                xlBook.Close()
            Next
            xlApp.DisplayAlerts = True          '「上書きしますか？」メッセージ表示

            xlApp.Quit()
            xlApp = Nothing

            Call CC.ShowCatchMsg(F_NAME, strErrFunc, ex)
        End Try

    End Sub

    '+------------+
    '|  ShowGrid  |  cbxYear, "修 正"で使用
    '+------------+

    '****************************************************************************
    '*  機能 : 表示メイン処理
    '*  引数 :  なし
    '*  戻値 : なし
    '****************************************************************************
    Private Sub ShowGrid()
        ' This local constant shadows the class-level TABLE_NAME, so the query reads from the view
        ' V_交通費1.
        Const TABLE_NAME As String = "V_交通費1"            'ビュー版
        Dim strErrFunc As String = New StackFrame(0).GetMethod().Name
        Dim strSql As String                                        ' SQL文
        Dim strYear As String                                       ' 年度

        ' The old table is emptied and the grid unbound before refilling, so stale rows are never
        ' shown alongside new ones.
        If Not _dt Is Nothing Then
            _dt.Clear()
            grdView.DataSource = Nothing
        End If

        strYear = Me.cbxYear.Text
        ' LIKE with the year followed by % selects every 年月日 that starts with the chosen year.
        ' Ordering by 年月日 and then 通番 keeps records on the same date in a stable order.
        strSql = "SELECT 通番, 年月日, 金額, 相手科目, 摘要, 内訳 " & _
                "FROM " & TABLE_NAME & " " & _
                "WHERE 年月日 LIKE @year " & _
                "ORDER BY 年月日, 通番"

        Try
            Using cn As New OleDbConnection(CC.CnSt)
                Dim da As New OleDbDataAdapter(strSql, cn)
                da.SelectCommand.Parameters.AddWithValue("@year", strYear & "%")
                _dt = New DataTable
                da.Fill(_dt)

                ' gridに表示
                If _dt.Rows.Count = 0 Then
                    lblMsg.Visible = True
                    grdView.Visible = False
                    btnPrint.Enabled = False
                    Me.ClearData()
                Else
                    lblMsg.Visible = False

                    With grdView
                        .Visible = True
                        .DataSource = _dt                                          ' データソースに接続
                        ' 通番 is hidden from view but stays in the bound table, because
                        ' grdView_Click reads it into lblItemNo to identify the record to update.
                        .Columns("通番").Visible = False                                   ' 通番 非表示
                        .Columns("金額").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .Columns("金額").DefaultCellStyle.Format = "#,##0"         ' 金額
                        .AutoResizeColumns()
                        ' The saved scroll position is applied first. The selection is then
                        ' cleared so that no row looks chosen until the user clicks one.
                        .FirstDisplayedScrollingRowIndex = _grid1stIndex
                        .ClearSelection()
                    End With
                    btnPrint.Enabled = True
                End If
            End Using
        Catch ex As Exception
            Call CC.ShowCatchMsg(F_NAME, strErrFunc, ex)
        End Try
    End Sub
End Class
