' Implements a journal entry form: the user picks a date, a debit and a credit account, an amount
' and a memo, then adds, updates or deletes rows of T_仕訳帳 through OleDb. The grid shows one year
' at a time, read from V_仕訳帳 by matching the start of 年月日 against the year in lblYear. The radio
' buttons decide which of the add, update and delete buttons is enabled, and lblItemNo holds the
' entry number of the row picked in the grid. Adding or updating goes through CheckInput and then
' InsertData, which writes inside a transaction and also fills T_交通費1 when the commute account is
' used. Printing copies an Excel template, fills it from the grid's DataTable and prints the first
' sheet.
Option Explicit On

Imports System.IO
Imports System.Reflection
Imports System.Data.OleDb
Imports System.Windows.Forms

''' <summary>
''' Fields keep state across events: the combo indexes restored on focus, the grid's DataTable, a
''' flag that skips the first year change, the target form on close, and the date text that gets
''' stored.
''' </summary>
Public Class F3010_Journal
    ' 仕訳入力
    Private Const TABLE_NAME As String = "F3010_DT"
    ''' <summary>
    ''' Form name passed to ShowCatchMsg, together with the method name, when an exception is
    ''' reported.
    ''' </summary>
    Private Const F_NAME As String = "Journal"
    ''' <summary>
    ''' Debit combo index remembered after an add or a grid click, so that cbxDebtor_Enter can
    ''' reselect it when the box gets focus again.
    ''' </summary>
    Private _cbxdeidx As Integer = 0
    ''' <summary>
    ''' Credit combo index, kept the same way as _cbxdeidx and restored by cbxCreditor_Enter.
    ''' </summary>
    Private _cbxcridx As Integer = 0
    ''' <summary>
    ''' Table shown in the grid, replaced on every ShowGrid call; PrintTable reads it and
    ''' Form_Closing releases it.
    ''' </summary>
    Private _dt As DataTable
    ''' <summary>
    ''' Stays False until the first lblYear text change, which lblYear_TextChanged only uses to set
    ''' this flag.
    ''' </summary>
    Private _lYearWork As Boolean = False
    ''' <summary>
    ''' Set just before Me.Close so that Form_Closing knows whether to open the commute form or the
    ''' menu.
    ''' </summary>
    Private _toCommute As Boolean = False
    ''' <summary>
    ''' Date of the entry as text from Date2Ymd; InsertData stores it and uses its first four
    ''' characters as the year.
    ''' </summary>
    Private _ymd As String
    '--- F3010_Journal.IF （イベントの受け取り）

    Private Sub btnAdd_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles btnAdd.Click
        ' 追加(ボタンイベント)
        Dim fn As String = New StackFrame(0).GetMethod.Name
        ' CheckInput has already made sure both combo boxes have a selection and the amount is an
        ' integer, so the Substring and ToDecimal calls below do not run on empty input.
        If Not CheckInput() Then Exit Sub
        ' Items have the form code + ") " + name, so the first CodeLenAccount characters give the
        ' account code.
        Dim vdebtor As String = cbxDebtor.Text.Substring(0, CodeLenAccount)
        Dim vcreditor As String = cbxCreditor.Text.Substring(0, CodeLenAccount)
        ' Commas are removed before conversion; CheckInput allows one leading minus, so "-1,200"
        ' becomes -1200.
        Dim vyen As Decimal = Convert.ToDecimal(txtYen.Text.Replace(",", "").Trim)
        Dim vcomplement As String = txtComplement.Text.Trim
        ' The memo is cut to 30 bytes as counted by NGetByteCount, not to 30 characters.
        If NGetByteCount(vcomplement) > 30 Then vcomplement = NLeftB(vcomplement, 30, False)
        ' An empty result means GetMaxNum has already shown an error, either a failed query or a
        ' number that is too long, so nothing is inserted.
        Dim vitemnum As String = GetMaxNum()
        If vitemnum.Length = 0 Then Exit Sub
        If Not InsertData(False, vitemnum, vdebtor, vcreditor, vyen, vcomplement) Then Exit Sub
        ShowMsg("追加終了。", MSG_INF)
        UpdateDB = True
        ' The indexes are saved before the combo boxes are reset to -1 below, so the next Enter on
        ' each box brings back the accounts just used.
        _cbxdeidx = cbxDebtor.SelectedIndex
        _cbxcridx = cbxCreditor.SelectedIndex
        ShowGrid()
        cbxDebtor.SelectedIndex = -1
        cbxCreditor.SelectedIndex = -1
        txtYen.Text = String.Empty
        txtComplement.Text = String.Empty
        ' ShowGrid orders rows by date and then by number, so the last row is scrolled into view;
        ' the insert just made means the grid has at least one row.
        grdView.FirstDisplayedScrollingRowIndex = grdView.RowCount - 1
        dtpJournal.Focus()
    End Sub

    Private Sub btnBack_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles btnBack.Click
        ' 終了
        _toCommute = False
        ' _toCommute is reset first, so Form_Closing returns to the menu.
        Me.Close()
    End Sub

    Private Sub btnClear_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles btnClear.Click
        ' クリア(ボタンイベント)
        ClearData()
    End Sub

    Private Sub btnDelete_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles btnDelete.Click
        ' 削除
        Dim fn As String = New StackFrame(0).GetMethod.Name
        Dim sql As String = String.Empty
        ' If the user cancels, nothing is deleted and focus goes back to the debit box.
        If MsgCanceled("表示されている仕訳を削除します。") Then
            cbxDebtor.Focus()
            Exit Sub
        End If
        ' The form is disabled while the command runs and enabled again on both the success path
        ' and the error path.
        FormDisabled(Me)
        ' lblItemNo holds the number of the row last clicked in the grid; in delete mode it is
        ' never empty, because clearing it disables rdoDelete.
        Dim itemnum As String = lblItemNo.Text
        Try
            Using cn As New OleDbConnection(CnSt)
                cn.Open()
                sql = _
                    "DELETE FROM T_仕訳帳" + _
                    " WHERE 通番 = @itemnum"
                Using cm As New _
                    OleDbCommand(sql, cn)
                    cm.Parameters.AddWithValue("@itemnum", itemnum)
                    cm.ExecuteNonQuery()
                End Using
                FormEnabled(Me)
                ShowMsg("削除を終了しました。", MSG_INF)
                UpdateDB = True
                ' The grid is reloaded before ClearData, so ClearData scrolls the new row list to
                ' its end and switches back to add mode.
                ShowGrid()
                ClearData()
            End Using
        Catch ex As Exception
            FormEnabled(Me)
            ShowCatchMsg(F_NAME, fn, ex)
        End Try
    End Sub

    Private Sub btnPrint_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles btnPrint.Click
        ' 印刷
        Dim yr As String = lblYear.Text
        ' Builds the printed period as January 1 to December 31 of the year shown in lblYear, in
        ' Japanese date text.
        Dim yterm As String = yr + "年1月1日～" + yr + "年12月31日"
        FormDisabled(Me)
        ' Prints the rows currently bound to the grid, so the output always matches the displayed
        ' year.
        PrintTable(_dt, yterm)
        FormEnabled(Me)
    End Sub

    Private Sub btnToCommute_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles btnToCommute.Click
        ' 交通費入力へ
        _toCommute = True
        ' Form_Closing sees the flag and shows F3020_Commute instead of the menu.
        Me.Close()
    End Sub

    Private Sub btnUpdate_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles btnUpdate.Click
        ' 修正
        If Not CheckInput() Then Exit Sub
        If MsgCanceled("仕訳を修正登録します。") Then
            cbxDebtor.Focus()
            Exit Sub
        End If
        ' The current number is passed in; InsertData may replace it if the year of the date has
        ' changed.
        Dim vitemnum As String = lblItemNo.Text
        Dim vdebtor As String = cbxDebtor.Text.Substring(0, CodeLenAccount)
        Dim vcreditor As String = cbxCreditor.Text.Substring(0, CodeLenAccount)
        Dim vyen As Decimal = Convert.ToDecimal(txtYen.Text.Replace(",", "").Trim)
        Dim vcomplement As String = txtComplement.Text.Trim
        If NGetByteCount(vcomplement) > 30 Then vcomplement = NLeftB(vcomplement, 30, False)
        ' With vUpdate True, InsertData deletes the old row and inserts the new values in one
        ' transaction.
        If Not InsertData(True, vitemnum, vdebtor, vcreditor, vyen, vcomplement) Then Exit Sub
        ShowMsg("修正終了。", MSG_INF)
        UpdateDB = True
        ShowGrid()
        ' lblItemNo may hold a new number set by InsertData, so the scroll targets the row as it
        ' is stored now.
        SetGridScroll(lblItemNo.Text)
    End Sub

    ''' <summary>
    ''' Restores the last remembered credit account each time the box gets focus, even after it was
    ''' cleared to -1.
    ''' </summary>
    Private Sub cbxCreditor_Enter( _
        ByVal sender As Object, _
        ByVal e As EventArgs _
        ) Handles cbxCreditor.Enter
        ' コントロール選択終了
        cbxCreditor.SelectedIndex = _cbxcridx
    End Sub

    Private Sub cbxDebtor_Enter( _
        ByVal sender As Object, _
        ByVal e As EventArgs _
        ) Handles cbxDebtor.Enter
        ' コントロール選択終了
        cbxDebtor.SelectedIndex = _cbxdeidx
    End Sub

    Private Sub Ctrls_KeyDown( _
        ByVal sender As Object, _
        ByVal e As System.Windows.Forms.KeyEventArgs _
        ) Handles cbxCreditor.KeyDown, _
         cbxDebtor.KeyDown, _
        dtpJournal.KeyDown, _
         txtYen.KeyDown, _
        txtComplement.KeyDown
        ' キー押下(汎用)

        CtrlKeyDown(Me, e)
    End Sub

    ''' <summary>
    ''' lblYear only changes text when the year differs, so moving the date within the same year
    ''' does not reload the grid.
    ''' </summary>
    Private Sub dtpJournal_ValueChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles dtpJournal.ValueChanged
        Dim dt As Date = dtpJournal.Value
        _ymd = Date2Ymd(dt)
        lblYear.Text = dt.Year.ToString
    End Sub

    Private Sub Form_Closing( _
        ByVal sender As Object, _
        ByVal e As System.Windows.Forms.FormClosingEventArgs _
        ) Handles Me.FormClosing

        ' フォーム終了

        If _dt IsNot Nothing Then
            ' The grid is unbound before the table is cleared, so the grid is not left showing a
            ' table that is being emptied.
            grdView.DataSource = Nothing
            _dt.Clear()
            _dt = Nothing
        End If
        ' The form to show next depends on which button closed this one; the back button and the
        ' window close both lead to the menu.
        If _toCommute Then
            F3020_Commute.Show()
            Exit Sub
        End If
        F1000_Menu.Show()
    End Sub

    Private Sub Form_Load( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles MyBase.Load
        ' フォーム読込(デリゲート)
        SetForm(Me)
        ' SetForm runs first, then InitializeForm fills the combo boxes and sets the date, which
        ' can fire dtpJournal_ValueChanged.
        InitializeForm()
    End Sub

    Private Sub grdView_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles grdView.Click
        ' グリッド(左)クリック
        With grdView
            ' Nothing is loaded when no row is selected, but focus still moves to the debit box.
            If .SelectedRows.Count > 0 Then
                Dim idx As Integer = .CurrentRow.Index
                Dim ymd As String = .Rows(idx).Cells("年月日").Value.ToString
                Try
                    ' Assigning the date fires dtpJournal_ValueChanged, which updates _ymd and, if
                    ' the year differs, lblYear and the grid.
                    dtpJournal.Value = Ymd2Date(ymd)
                Catch ex As Exception
                    ShowMsg("年月日が不適切です。", MSG_EXC)
                    Exit Sub
                End Try
                ' Setting the number fires lblItemNo_TextChanged, which checks rdoUpdate and so
                ' puts the form into update mode.
                lblItemNo.Text = .Rows(idx).Cells("通番").Value.ToString
                Dim dec As String = .Rows(idx).Cells("借方C").Value.ToString
                Dim deb As String = .Rows(idx).Cells("借方").Value.ToString
                ' The text is built in the same "code) name" form as the list items, so the combo
                ' box can match an item and SelectedIndex is read right after.
                cbxDebtor.Text = dec + ") " + deb
                _cbxdeidx = cbxDebtor.SelectedIndex
                Dim crc As String = .Rows(idx).Cells("貸方C").Value.ToString
                Dim cre As String = .Rows(idx).Cells("貸方").Value.ToString
                cbxCreditor.Text = crc + ") " + cre
                _cbxcridx = cbxCreditor.SelectedIndex
                ' The amount is shown with thousands separators; CheckInput and the button
                ' handlers remove the commas again.
                txtYen.Text = Convert.ToInt32( _
                 .Rows(idx).Cells("金額").Value).ToString("#,##0")
                txtComplement.Text = .Rows(idx).Cells("摘要").Value.ToString
            End If
        End With
        cbxDebtor.Focus()
    End Sub

    Private Sub lblItemNo_TextChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles lblItemNo.TextChanged
        ' 内部値更新
        If lblItemNo.Text.Length = 0 Then
            rdoUpdate.Enabled = False
            rdoDelete.Enabled = False
        Else
            rdoUpdate.Enabled = True
            rdoUpdate.Checked = True
            rdoDelete.Enabled = True
        End If
    End Sub

    Private Sub lblYear_TextChanged( _
        ByVal sender As Object, _
        ByVal e As EventArgs _
        ) Handles lblYear.TextChanged

        ' 内部値更新

        If _lYearWork = False Then
            _lYearWork = True
            Exit Sub
        End If
        ShowGrid()
        If grdView.Rows.Count > 0 Then
            grdView.FirstDisplayedScrollingRowIndex = grdView.Rows.Count - 1
        End If
    End Sub

    Private Sub RdoBtn_CheckedChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles rdoAdd.CheckedChanged, _
        rdoDelete.CheckedChanged, _
        rdoUpdate.CheckedChanged
        ' ラジオボタン
        If Not DirectCast(sender, RadioButton).Checked Then Exit Sub
        ' Add mode clears the grid selection and the number; the emptied lblItemNo then disables
        ' the update and delete radio buttons through lblItemNo_TextChanged.
        If sender Is rdoAdd Then
            grdView.ClearSelection()
            btnAdd.Enabled = True
            btnUpdate.Enabled = False
            btnDelete.Enabled = False
            lblItemNo.Text = String.Empty
            btnAdd.Focus()
        Else
            If sender Is rdoUpdate Then
                btnAdd.Enabled = False
                btnUpdate.Enabled = True
                btnDelete.Enabled = False
                btnUpdate.Focus()
            Else
                btnAdd.Enabled = False
                btnUpdate.Enabled = False
                btnDelete.Enabled = True
                btnDelete.Focus()
            End If
        End If
    End Sub

    Private Sub TB_Enter( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles txtComplement.Enter, _
        txtYen.Enter
        ' テキストボックス選択時
        DirectCast(sender, TextBox).SelectAll()
    End Sub

    Private Sub txtComplement_Validating( _
        ByVal sender As Object, _
        ByVal e As System.ComponentModel.CancelEventArgs _
        ) Handles txtComplement.Validating
        ' 入力チェック
        RemoveNewLine(txtComplement)
    End Sub

    Private Sub txtYen_Validating( _
        ByVal sender As Object, _
        ByVal e As System.ComponentModel.CancelEventArgs _
        ) Handles txtYen.Validating
        ' 入力チェック
        If Me.ActiveControl Is btnBack Then Exit Sub
        ValidateTBYen(txtYen)
    End Sub

    '--- F3010_Journal.MOD （内部処理）

    Private Function CheckInput() As Boolean
        ' 入力値チェック
        Dim msg As String = String.Empty
        ' A leading minus is removed only for the digit check, so negative integers are accepted
        ' and the sign is kept in txtYen.
        Dim vyen As String = txtYen.Text.Trim
        If vyen.Length > 0 AndAlso _
         vyen.Substring(0, 1) = "-" Then vyen = vyen.Substring(1)
        vyen = vyen.Replace(",", "")
        ' Checks run in order (debit, credit, amount); the first failure shows a message, moves
        ' focus to that control and returns False.
        If cbxDebtor.SelectedIndex < 0 Then
            CC.ShowMsg("借方欄が空欄です。", CC.MSG_EXC)
            cbxDebtor.Focus()
            Return False
        End If
        If cbxCreditor.SelectedIndex < 0 Then
            CC.ShowMsg("貸方欄が空欄です。", CC.MSG_EXC)
            cbxCreditor.Focus()
            Return False
        End If
        ' After the sign and commas are removed, the text must pass IsDigit; a decimal point or
        ' any other character is rejected.
        If Not IsDigit(vyen) Then
            CC.ShowMsg("金額を整数で入力してください。", CC.MSG_EXC)
            txtYen.Focus()
            txtYen.SelectAll()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns the next entry number for the year in lblYear, or an empty string after an error
    ''' message.
    ''' </summary>
    Private Function GetMaxNum() As String
        ' 新規データに付与する通番の最大値を求める
        Dim fn As String = New StackFrame(0).GetMethod.Name
        Dim mxnum As String = String.Empty
        Try
            Using cn As New OleDbConnection(CnSt)
                Dim yr As String = lblYear.Text
                Dim sql As String = _
                    "SELECT MAX(通番) AS MaxNo" + _
                    " FROM T_仕訳帳" + _
                    " WHERE 年月日 LIKE @year"
                Using da As New _
                    OleDbDataAdapter(sql, cn)
                    da.SelectCommand.Parameters.AddWithValue( _
                     "@year", yr & "%")
                    Dim dt As New DataTable
                    da.Fill(dt)
                    If dt.Rows.Count > 0 Then
                        mxnum = dt.Rows(0)("MaxNo").ToString
                    End If
                    ' MAX over no rows gives a DBNull, whose text is empty; the first number of a
                    ' year is then the year followed by "1" left-padded with zeros to ITEMNUM_FIG
                    ' digits.
                    If mxnum.Length = 0 Then
                        mxnum = yr + PadLeft0("1", ITEMNUM_FIG)
                    Else
                        ' Otherwise the next number is the highest one plus one; a sequence part
                        ' ending in ...041 becomes ...042 under the same year prefix.
                        Dim n As Integer = Integer.Parse(mxnum) + 1
                        mxnum = n.ToString
                    End If
                End Using
            End Using
            ' A valid number is at most four year digits plus ITEMNUM_FIG; anything longer is
            ' rejected and the caller gets an empty string.
            If mxnum.Length > _
             ("2000".Length + ITEMNUM_FIG) Then
                ShowMsg("通番の桁数がオーバーフローしました。", MSG_EXC)
                mxnum = String.Empty
            End If
        Catch ex As Exception
            ShowCatchMsg(F_NAME, fn, ex)
            mxnum = String.Empty
        End Try
        Return mxnum
    End Function

    ''' <summary>
    ''' Writes one journal row and, when either side is the commute account, a matching T_交通費1 row;
    ''' with vUpdate it first deletes the row with the same number. Returns False after showing a
    ''' message.
    ''' </summary>
    Private Function InsertData( _
        ByVal vUpdate As Boolean, _
        ByVal vitemnum As String, _
        ByVal vdebtor As String, _
        ByVal vcreditor As String, _
        ByVal vyen As Decimal, _
        ByVal vcomplement As String _
        ) As Boolean
        ' データ挿入
        Dim fn As String = New StackFrame(0).GetMethod.Name
        Dim bitemnum As String = vitemnum
        FormDisabled(Me)
        Using cn As _
            New OleDbConnection(CnSt)
            ' トランザクションオブジェクト
            cn.Open()
            ' Every command below is given this transaction, so the delete and inserts are
            ' committed together at the end or rolled back in the catch.
            Dim tran As OleDbTransaction = _
             cn.BeginTransaction
            Dim sql As String
            Try
                If vUpdate Then
                    ' 修正の場合、一旦元の行を削除する
                    sql = _
                     "DELETE FROM T_仕訳帳" + _
                     " WHERE 通番 = @itemnum1"
                    Using cm As New _
                     OleDbCommand(sql, cn)
                        cm.Parameters.AddWithValue( _
                         "@itemnum1", bitemnum)
                        cm.Transaction = tran
                        cm.ExecuteNonQuery()
                    End Using
                    ' If the edited date falls in another year than the number's four-digit
                    ' prefix, a new number is taken for the year in lblYear, which
                    ' dtpJournal_ValueChanged keeps in step with _ymd.
                    Dim ym1 As String = _ymd.Substring(0, 4)
                    Dim ym2 As String = bitemnum.Substring(0, 4)
                    If ym1 <> ym2 Then
                        bitemnum = GetMaxNum()
                        ' GetMaxNum has already shown its message; the function returns before
                        ' Commit, so the delete is not committed.
                        If bitemnum.Length = 0 Then
                            FormEnabled(Me)
                            Return False
                        End If
                    End If
                    ' Shown at once so that btnUpdate_Click scrolls to the row under its new
                    ' number; the catch block puts back the old one.
                    lblItemNo.Text = bitemnum
                End If
                ' データ挿入
                sql = _
                 "INSERT INTO T_仕訳帳" + _
                 " (通番, 年月日," + _
                 " 借方C, 貸方C, 金額, 摘要)" + _
                 " VALUES" + _
                 " (@itemnum2, @ymd2," + _
                 " @debtor2, @creditor2, @yen2, @complement2)"
                Using cm As New _
                    OleDbCommand(sql, cn)
                    cm.Parameters.AddWithValue( _
                     "@itemnum2", bitemnum)
                    cm.Parameters.AddWithValue( _
                     "@ymd2", _ymd)
                    cm.Parameters.AddWithValue( _
                     "@debtor2", vdebtor)
                    cm.Parameters.AddWithValue( _
                     "@creditor2", vcreditor)
                    cm.Parameters.AddWithValue( _
                     "@yen2", vyen)
                    cm.Parameters.AddWithValue( _
                     "@complement2", vcomplement)
                    cm.Transaction = tran
                    cm.ExecuteNonQuery()
                End Using
                ' 交通費入力優先欄にもインサート
                If vdebtor = CC.AcCodeCommute Then
                    sql = _
                    "INSERT INTO T_交通費1" + _
                    " (通番, 内訳, 借貸)" + _
                    " VALUES(@itemnum3, @detail3, @decr3)"
                    Using cm2 As New _
                     OleDbCommand(sql, cn)
                        cm2.Parameters.AddWithValue( _
                         "@itemnum3", bitemnum)
                        cm2.Parameters.AddWithValue( _
                         "@detail3", String.Empty)
                        cm2.Parameters.AddWithValue( _
                         "@decr3", 1)
                        cm2.Transaction = tran
                        cm2.ExecuteNonQuery()
                    End Using
                ElseIf vcreditor = CC.AcCodeCommute Then
                    sql = _
                    "INSERT INTO T_交通費1" + _
                    " (通番, 内訳, 借貸)" + _
                    " VALUES(@itemnum4, @detail4, @decr4)"
                    Using cm2 As New _
                     OleDbCommand(sql, cn)
                        cm2.Parameters.AddWithValue( _
                         "@itemnum4", bitemnum)
                        cm2.Parameters.AddWithValue( _
                         "@detail4", String.Empty)
                        cm2.Parameters.AddWithValue( _
                         "@decr4", -1)
                        cm2.Transaction = tran
                        cm2.ExecuteNonQuery()
                    End Using
                End If
            Catch ex As Exception
                ' ロールバック
                tran.Rollback()
                cn.Close()
                ' Restores the number shown before the update, since it may already have been
                ' replaced above.
                If vUpdate Then lblItemNo.Text = vitemnum
                FormEnabled(Me)
                ShowCatchMsg(F_NAME, fn, ex)
                Return False
            End Try
            ' コミット
            tran.Commit()
            cn.Close()
        End Using
        FormEnabled(Me)
        Return True
    End Function

    Private Sub ClearData()
        grdView.ClearSelection()
        ' FirstDisplayedScrollingRowIndex needs an existing row, so scrolling is skipped when the
        ' grid is empty.
        If grdView.Rows.Count > 0 Then
            grdView.FirstDisplayedScrollingRowIndex = _
             grdView.Rows.Count - 1
        End If
        cbxDebtor.SelectedIndex = -1
        cbxCreditor.SelectedIndex = -1
        txtYen.Text = String.Empty
        txtComplement.Text = String.Empty
        ' Checking rdoAdd runs RdoBtn_CheckedChanged, which clears lblItemNo and enables only the
        ' add button; if rdoAdd was already checked, no event fires.
        rdoAdd.Checked = True
        dtpJournal.Focus()
    End Sub

    ''' <summary>
    ''' Both combo boxes get the same list from T_科目マスタ, ordered by account code, as "code) name"
    ''' text; the code prefix is later cut with CodeLenAccount.
    ''' </summary>
    Private Sub FillCbxDeCre()
        ' コンボボックス初期値セット
        Dim sql As String = _
            "SELECT 科目C, 科目" + _
            " FROM T_科目マスタ" + _
            " ORDER BY 科目C"
        Using cn As New OleDbConnection(CnSt)
            Using da As New OleDbDataAdapter(sql, cn)
                Dim dt As New DataTable
                da.Fill(dt)
                With dt
                    If .Rows.Count > 0 Then
                        Dim i As Integer
                        Dim code As String, name As String
                        For i = 0 To .Rows.Count - 1
                            code = .Rows(i)("科目C").ToString
                            name = .Rows(i)("科目").ToString
                            cbxDebtor.Items.Add( _
                             code + ") " + name)
                            cbxCreditor.Items.Add( _
                             code + ") " + name)
                        Next
                    End If
                End With
            End Using
        End Using
    End Sub

    Private Sub InitializeForm()
        ' フォーム初期化
        FillCbxDeCre()
        ' The picker is limited to the years MinYear to MaxYear, so any date chosen there keeps
        ' within that range.
        dtpJournal.MaxDate = _
         New Date(MaxYear, 12, 31)
        dtpJournal.MinDate = _
         New Date(MinYear, 1, 1)
        ' Setting today's date fires dtpJournal_ValueChanged, which fills _ymd and lblYear before
        ' any entry is saved.
        dtpJournal.Value = Date.Now
        SetGridProperty(grdView)
        ' Starts in add mode through RdoBtn_CheckedChanged.
        rdoAdd.Checked = True
    End Sub

    Private Sub PrintTable( _
        ByVal vdt As DataTable, _
        ByVal vterm As String _
        )
        ' 印刷
        Dim fn As String = New StackFrame(0).GetMethod.Name
        ' The template is opened and saved as a separate output file, so the template itself is
        ' never written to.
        Dim fopen As String = _
         FILE_FOLDER + "仕訳帳.xls"
        Dim ftemp As String = _
         FILE_FOLDER + "仕訳帳原紙.xls"
        If Not System.IO.File.Exists(ftemp) Then
            ShowMsg(String.Concat( _
             "[", ftemp, "]が見つかりません。"), MSG_EXC)
            Exit Sub
        End If
        With vdt
            Dim exApp As Excel.Application = New Excel.ApplicationClass
            Try
                exApp.Visible = False
                Try
                    ' A failed open is reported as the template being open elsewhere, and Excel is
                    ' quit before leaving.
                    exApp.Workbooks.Open(ftemp)
                Catch ex As Exception
                    exApp.Quit()
                    exApp = Nothing
                    ShowMsg("[仕訳帳原紙.xls]を閉じてください。", MSG_EXC)
                    Exit Sub
                End Try
                ' Alerts are off during SaveAs so an existing output file is overwritten without a
                ' prompt; a failure is reported as that file being open.
                exApp.DisplayAlerts = False
                Dim exBook As Excel.Workbook = exApp.ActiveWorkbook
                '新しいワークブックで保存
                Try
                    exBook.SaveAs(fopen)
                Catch ex As Exception
                    exBook.Close()
                    exBook = Nothing
                    exApp.Quit()
                    exApp = Nothing
                    ShowMsg("[仕訳帳.xls]を閉じてください。", MSG_EXC)
                    Exit Sub
                End Try
                exApp.DisplayAlerts = True
                Dim exSheet1 As Excel.Worksheet = exBook.Worksheets(1)
                ' 抬頭
                With exSheet1
                    ' The period text goes in A3 and the data rows start at row 5 in columns A to
                    ' E, one sheet row per table row.
                    .Cells(3, "A") = vterm
                    Dim li As Integer = 5
                    If vdt.Rows.Count > 0 Then
                        For i As Integer = 0 To vdt.Rows.Count - 1
                            .Cells(i + 5, "A") = _
                             vdt.Rows(i)("年月日")
                            .Cells(i + 5, "B") = _
                             vdt.Rows(i)("借方")
                            .Cells(i + 5, "C") = _
                             vdt.Rows(i)("貸方")
                            .Cells(i + 5, "D") = _
                             vdt.Rows(i)("金額")
                            .Cells(i + 5, "E") = _
                             vdt.Rows(i)("摘要")
                            li = i + 5
                        Next
                    End If
                    ' li ends on the last filled row, so the borders cover exactly the data; with
                    ' no rows, li stays 5 and only row 5 gets borders.
                    .Range("A5", .Cells(li, "E")).Borders.LineStyle = _
                     Excel.XlLineStyle.xlContinuous
                    .PrintOut()
                End With
                exSheet1 = Nothing
                ' Alerts are turned off again so that saving the filled copy does not prompt
                ' before the workbook is closed.
                exApp.DisplayAlerts = False
                exBook.Save()
                exBook.Close()
                exBook = Nothing
                exApp.DisplayAlerts = True
                exApp.Quit()
                exApp = Nothing
                ShowMsg("印刷を終了しました。", MSG_INF)
            Catch ex As Exception
                '何らかの原因でExcelを終了できる時になっても終了しなかった場合
                exApp.DisplayAlerts = False
                ' On any later error, every open workbook is closed and Excel is quit so the
                ' process does not stay open.
                For Each bk As Excel.Workbook In exApp.Workbooks
                    bk.Close()
                Next
                exApp.DisplayAlerts = True
                exApp.Quit()
                exApp = Nothing
                ShowCatchMsg(F_NAME, fn, ex)
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Selects and scrolls to the first grid row whose hidden 通番 cell equals the given number;
    ''' nothing happens if none matches.
    ''' </summary>
    Private Sub SetGridScroll( _
        ByVal vdata As String _
        )
        If grdView.RowCount <= 0 Then Exit Sub
        For i As Integer = 0 To grdView.Rows.Count - 1
            If grdView.Rows(i).Cells("通番").Value.ToString = vdata Then
                grdView.Rows(i).Selected = True
                grdView.FirstDisplayedScrollingRowIndex = i
                Exit For
            End If
        Next
    End Sub

    Private Sub ShowGrid()
        Dim fn As String = New StackFrame(0).GetMethod.Name
        ' The previous table is emptied and unbound before a new one is built, since _dt is
        ' replaced on every call.
        If _dt IsNot Nothing Then
            _dt.Clear()
            grdView.DataSource = Nothing
        End If
        Dim yr As String = lblYear.Text
        Dim sql As String = _
            "SELECT 通番, 年月日," + _
            " 借方C, 借方, 貸方C, 貸方," + _
            " 金額, 摘要" + _
            " FROM V_仕訳帳" + _
            " WHERE 年月日 LIKE @year" + _
            " ORDER BY 年月日, 通番"
        Try
            Using cn As New OleDbConnection(CnSt)
                Dim da As _
                    New OleDbDataAdapter(sql, cn)
                da.SelectCommand.Parameters.AddWithValue( _
                 "@year", yr + "%")
                _dt = New DataTable
                da.Fill(_dt)
                ' With no rows the grid is hidden, a message label is shown instead and printing
                ' is disabled, so PrintTable never gets an empty year.
                If _dt.Rows.Count = 0 Then
                    lblMsg.Visible = True
                    grdView.Visible = False
                    btnPrint.Enabled = False
                Else
                    lblMsg.Visible = False
                    With grdView
                        .Visible = True
                        .DataSource = _dt
                        ' The number and code columns are hidden but kept, because grdView_Click
                        ' and SetGridScroll read them.
                        .Columns("通番").Visible = False
                        .Columns("年月日").Width = 90
                        .Columns("借方C").Visible = False
                        .Columns("借方").Width = 120
                        .Columns("貸方C").Visible = False
                        .Columns("貸方").Width = 120
                        .Columns("金額").Width = 110
                        .Columns("金額").DefaultCellStyle.Alignment = _
                         DataGridViewContentAlignment.MiddleRight
                        .Columns("金額").DefaultCellStyle.Format = "#,##0"
                        .Columns("摘要").Width = 150
                        ' The bound grid starts with no selection, so the form stays in its
                        ' current mode until a row is clicked.
                        .ClearSelection()
                    End With
                    btnPrint.Enabled = True
                End If
            End Using
        Catch ex As Exception
            ShowCatchMsg(F_NAME, fn, ex)
        End Try
    End Sub

End Class
