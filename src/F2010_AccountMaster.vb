' Maintains the account master table T_科目マスタ through a form where the account code text box drives
' the screen state. Every change to the code clears the name, type and action buttons, and once
' the code reaches CC.CodeLenAccount characters it is looked up: a found code fills the fields and
' enables update, delete and alter, while an unknown code enables add only. Add and update both
' pass CheckInputValue, derive the side column from the type through GetDeCr, ask for
' confirmation, write, then reload the grid with ShowGrid and reselect the row with SetFocus2Grid.
' Delete refuses the codes listed in IsSpecialCode and codes referenced in T_仕訳帳. _gridClicked
' coordinates grid clicks with the text-change lookup so a click does not clear or re-scroll the
' selection it just made.
Imports System.ComponentModel
Imports System.Data.OleDb

Public Class F2010_AccountMaster

    ''' <summary>
    ''' Passed with the current method name to CC.ShowCatchMsg in every Catch block so error reports
    ''' identify this form.
    ''' </summary>
    Private Const F_NAME As String = "AccountMaster"

    ''' <summary>
    ''' Values written to the 借貸 column; GetDeCr chooses between these two.
    ''' </summary>
    Private Const DECR_CREDITOR As String = "貸"
    Private Const DECR_DEBTOR As String = "借"

    ''' <summary>
    ''' The five type strings fill cbxType in FillCbxType and are stored as 種類; GetDeCr compares the
    ''' combo text against them.
    ''' </summary>
    Private Const TYPE_ASSET As String = "資産"
    Private Const TYPE_CAPITAL As String = "資本"
    Private Const TYPE_DEBT As String = "負債"
    Private Const TYPE_EXPENSE As String = "経費"
    Private Const TYPE_INCOME As String = "収入"

    ''' <summary>
    ''' Set by grdView_Click just before it writes txtCode.Text, and read and reset by
    ''' txtCode_TextChanged so that a click-driven lookup skips clearing and reselecting the grid.
    ''' </summary>
    Private _gridClicked As Boolean
    ''' <summary>
    ''' Grid data source replaced on every ShowGrid call and released when the form closes.
    ''' </summary>
    Private _dt As DataTable

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        ' Method name taken from the current stack frame, used only for error reporting.
        Dim mName As String = New System.Diagnostics.StackFrame(0).GetMethod().Name()

        If CheckInputValue() = False Then
            Exit Sub
        End If

        Dim code As String = txtCode.Text.Trim
        Dim name As String = txtAccount.Text.Trim
        ' Names are capped at 16 as counted by CC.NGetByteCount; btnUpdate_Click applies the same
        ' cap, so added and updated names share one limit.
        If CC.NGetByteCount(name) > 16 Then
            name = CC.NLeftB(name, 16, False)
        End If
        Dim type As String = cbxType.Text
        ' Side is never typed by the user; it always follows the chosen type.
        Dim decr As String = GetDeCr(type)

        Dim vMsg As String = "科目コード [" & code & "] を追加登録します。"
        If CC.MsgCanceled(vMsg) Then
            txtCode.Focus()
            Exit Sub
        End If

        Using cn As New OleDbConnection(CC.CnSt)
            cn.Open()
            ' OleDb parameters bind by position, not by name, so the AddWithValue order below must
            ' match the column order in this VALUES list.
            Dim sql As String = "INSERT INTO T_科目マスタ (科目C, 科目, 種類, 借貸, Special) VALUES (@code, @name, @type, @decr, '')"
            Using com As New OleDbCommand(sql, cn)
                Try
                    com.Parameters.AddWithValue("@code", code)
                    com.Parameters.AddWithValue("@name", name)
                    com.Parameters.AddWithValue("@type", type)
                    com.Parameters.AddWithValue("@decr", decr)

                    com.ExecuteNonQuery()

                    CC.ShowMsg("登録を終了しました。", CC.MSG_INF)
                    ' Recorded on CC after each successful write, here and in update and delete.
                    CC.UpdateDB = True
                    ShowGrid()
                    SetFocus2Grid()
                    btnAlter.Enabled = True
                    btnDelete.Enabled = True
                    btnUpdate.Enabled = True
                    ' The code now exists, so Add is disabled and the existing-code actions are
                    ' enabled, matching what txtCode_TextChanged would set for this code.
                    btnAdd.Enabled = False
                    txtCode.Focus()

                Catch ex As Exception
                    Call CC.ShowCatchMsg(F_NAME, mName, ex)
                    txtCode.Focus()
                End Try
            End Using
            cn.Close()
        End Using

    End Sub

    Private Sub btnAlter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlter.Click

        ' Code changes go through this modal dialog; btnUpdate_Click can only change name, type
        ' and side because the code is its WHERE key.
        Using frm As New F2014_ACodeAlter

            With frm
                .ParentLeft = Me.Left
                .ParentTop = Me.Top
                .Code = txtCode.Text
                .AccountName = txtAccount.Text
                .ShowDialog()

                Dim code As String = .Code
                ' A non-empty Code returned from the dialog reloads the grid, and assigning it to
                ' txtCode fires txtCode_TextChanged, which refills the name, type and buttons for
                ' that code.
                If code.Length > 0 Then
                    ShowGrid()
                    txtCode.Text = code
                End If
            End With
        End Using

        txtCode.Focus()

    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click

        Me.Close()
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click

        txtCode.Text = String.Empty
        txtAccount.Text = String.Empty
        ' SelectedIndex -1 empties the type combo so CheckInputValue will demand a type again.
        cbxType.SelectedIndex = -1
        grdView.ClearSelection()

        txtCode.Focus()

    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        Dim mName As String = New System.Diagnostics.StackFrame(0).GetMethod().Name()

        ' -----------------------------------
        ' 特定の目的に使われるコードは削除不可
        ' -----------------------------------
        Dim code As String = txtCode.Text.Trim
        ' Special codes are rejected before any database access.
        If IsSpecialCode(code) Then
            Dim msg As String = "このコードは特定の目的に使われるため、削除できません。"
            CC.ShowMsg(msg, CC.MSG_EXC)
            Exit Sub
        End If

        ' -----------------------------------
        ' 既に仕訳データで使われているか検索
        ' 既に使われている場合は削除を中止
        ' -----------------------------------
        If DeleteCheck(code) = False Then
            txtCode.Focus()
            txtCode.SelectAll()
            Exit Sub
        End If

        Using cn As New OleDbConnection(CC.CnSt)
            cn.Open()

            Dim sql As String = "DELETE FROM T_科目マスタ " & _
                                " WHERE 科目C = @code"
            Try
                Using com As New OleDbCommand(sql, cn)
                    com.Parameters.AddWithValue("@code", code)
                    com.ExecuteNonQuery()
                End Using

                CC.ShowMsg("削除を終了しました。", CC.MSG_INF)
                CC.UpdateDB = True
                ShowGrid()
                ' Clearing the code fires txtCode_TextChanged, which resets the name, type and all
                ' action buttons.
                txtCode.Text = String.Empty
                txtCode.Focus()

            Catch ex As Exception
                Call CC.ShowCatchMsg(F_NAME, mName, ex)
            End Try

            cn.Close()
        End Using

    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        CC.ShowMsg("工事中　", CC.MSG_EXC)

    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click

        Dim mName As String = New System.Diagnostics.StackFrame(0).GetMethod().Name()

        If CheckInputValue() = False Then
            Exit Sub
        End If

        Dim code As String = txtCode.Text.Trim
        Dim name As String = txtAccount.Text.Trim
        If CC.NGetByteCount(name) > 16 Then
            name = CC.NLeftB(name, 16, False)
        End If
        Dim type As String = cbxType.Text
        Dim decr As String = GetDeCr(type)

        Dim vMsg As String = "科目コード [" & code & "] を修正登録します。"
        If CC.MsgCanceled(vMsg) Then
            txtCode.Focus()
            Exit Sub
        End If

        Using cn As New OleDbConnection(CC.CnSt)
            cn.Open()
            ' The parameters below are added as name, type, side, code, which is the order the
            ' placeholders appear in this SQL, as positional OleDb binding requires.
            Dim sql As String = "UPDATE T_科目マスタ " & _
                                "SET 科目 = @name, 種類 = @type, 借貸 = @decr " & _
                                "WHERE 科目C = @code"
            Using com As New OleDbCommand(sql, cn)
                Try
                    com.Parameters.AddWithValue("@name", name)
                    com.Parameters.AddWithValue("@type", type)
                    com.Parameters.AddWithValue("@decr", decr)
                    com.Parameters.AddWithValue("@code", code)

                    com.ExecuteNonQuery()

                    CC.ShowMsg("登録を終了しました。", CC.MSG_INF)
                    CC.UpdateDB = True
                    ShowGrid()
                    SetFocus2Grid()
                    txtCode.Focus()

                Catch ex As Exception
                    Call CC.ShowCatchMsg(F_NAME, mName, ex)
                    txtCode.Focus()
                End Try
            End Using
            cn.Close()
        End Using

    End Sub


    Private Sub cbxType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cbxType.KeyDown

        ' The combo and both text boxes forward key handling to the same CC.CtrlKeyDown call.
        Call CC.CtrlKeyDown(Me, e)

    End Sub

    ''' <summary>
    ''' フォームが閉じられる時
    ''' </summary>
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' -----------------------------------
        ' DataTableの科目情報を破棄
        ' -----------------------------------
        If _dt IsNot Nothing Then
            ' The grid is detached before the table is cleared so it stops displaying rows that
            ' are being removed.
            grdView.DataSource = Nothing
            _dt.Clear()
            _dt = Nothing
        End If

        ' Shows the menu form again whenever this form closes.
        F1000_Menu.Show()
    End Sub

    ''' <summary>
    ''' フォーム起動時の処理
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' -----------------------------------
        ' 初期設定
        ' -----------------------------------
        CC.SetForm(Me)  ' フォームの初期設定

        _gridClicked = False

        ' Combo items are added here once per load; calling FillCbxType again would duplicate
        ' them.
        FillCbxType()

        ' Limiting input length means typed codes can never exceed the length that
        ' txtCode_TextChanged waits for.
        txtCode.MaxLength = CC.CodeLenAccount

        ' -----------------------------------
        ' 科目マスターの現時点のデータを表示
        ' -----------------------------------
        ShowGrid()

        ' -----------------------------------
        ' 科目grid の体裁調整
        ' -----------------------------------
        Call CC.SetGridProperty(grdView)

        txtCode.Text = String.Empty

    End Sub

    Private Sub grdView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdView.Click

        _gridClicked = True

        With grdView
            ' クリック行を選択
            If .SelectedRows.Count = 0 Then
                ' With nothing selected the first row is chosen, and its code is loaded into
                ' txtCode.
                .Rows(0).Selected = True
                ' Writing txtCode.Text fires txtCode_TextChanged while _gridClicked is True.
                txtCode.Text = .Rows(0).Cells.Item("科目C").Value.ToString
            Else
                txtCode.Text = .Rows(.CurrentRow.Index).Cells.Item("科目C").Value.ToString
            End If
        End With

        txtCode.Focus()

    End Sub

    ''' <summary>テキストボックスに入った時に、全選択状態にする(手入力用)</summary>
    Private Sub TB_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCode.Enter, txtAccount.Enter
        ' Selecting all text on entry lets a new value replace the old one when typed.
        DirectCast(sender, TextBox).SelectAll()
    End Sub

    ''' <summary>
    ''' Ctrlキーの動作設定
    ''' </summary>
    Private Sub TB_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCode.KeyDown, txtAccount.KeyDown

        Call CC.CtrlKeyDown(Me, e)

    End Sub

    ''' <summary>
    ''' 科目コードのtextに変更があった時の処理
    ''' </summary>
    Private Sub txtCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCode.TextChanged

        Dim mName As String = New System.Diagnostics.StackFrame(0).GetMethod().Name()

        ' Every text change resets the screen first, so partial codes leave no stale name, type or
        ' enabled buttons behind.
        txtAccount.Text = String.Empty
        btnAlter.Enabled = False
        btnDelete.Enabled = False
        btnAdd.Enabled = False
        btnUpdate.Enabled = False
        cbxType.SelectedIndex = -1

        ' A click on the grid keeps its selection; only typed input clears it.
        If _gridClicked = False Then
            grdView.ClearSelection()
        End If

        Dim code As String = txtCode.Text.Trim
        ' Nothing is queried until the trimmed code reaches the full length; for example, with a
        ' required length of 4, typing three digits only resets the screen.
        If code.Length < CC.CodeLenAccount Then Exit Sub

        Try
            Using cn As New OleDbConnection(CC.CnSt)
                Dim sql As String = "SELECT 科目, 種類 FROM T_科目マスタ " & _
                                    "WHERE 科目C = @code"
                Using da As New OleDbDataAdapter(sql, cn)
                    da.SelectCommand.Parameters.AddWithValue("@code", code)
                    Dim dt As New DataTable
                    da.Fill(dt)

                    If dt.Rows.Count > 0 Then
                        ' 既に登録のある科目コードの時
                        txtAccount.Text = dt.Rows(0).Item("科目").ToString
                        cbxType.Text = dt.Rows(0).Item("種類").ToString
                        btnAlter.Enabled = True
                        btnDelete.Enabled = True
                        btnUpdate.Enabled = True

                        ' After a grid click the row is already selected, so the flag is consumed
                        ' here; for typed input SetFocus2Grid finds and scrolls to the matching
                        ' row.
                        If _gridClicked = True Then
                            _gridClicked = False
                        Else
                            SetFocus2Grid()
                        End If
                    Else
                        ' 新規の科目コードの時
                        grdView.ClearSelection()
                        btnAdd.Enabled = True
                    End If

                End Using
            End Using

        Catch ex As Exception
            Call CC.ShowCatchMsg(F_NAME, mName, ex)
        End Try

    End Sub

    Private Sub txtCode_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles txtCode.Validating

        ' Skipped when the back button takes focus so an invalid code does not block closing the
        ' form.
        If Me.ActiveControl Is btnBack Then Exit Sub

        Dim code As String = txtCode.Text.Trim
        ' An empty code passes, so the user can leave the box after clearing it.
        If code.Length = 0 Then
            Exit Sub
        End If

        If Not (CC.IsDigit(code)) Or code.Length <> CC.CodeLenAccount Then
            Dim vMsg As String = "科目コードは、" & CC.CodeLenAccount.ToString & "桁の整数で入力してください。"
            CC.ShowMsg(vMsg, CC.MSG_EXC)
            ' Cancelling keeps focus in txtCode until the code is corrected or emptied.
            e.Cancel = True
            Exit Sub
        End If

    End Sub


    ''' <summary>
    ''' 科目コード、科目名、種類に正しい量力があるかのチェック
    ''' </summary>
    Private Function CheckInputValue() As Boolean

        ' -----------------------------------------
        ' 科目コード、科目名、種類に正しい量力があるかのチェック
        ' -----------------------------------------
        Dim ret As Boolean = False

        Dim vMsg As String = String.Empty

        Dim code As String = txtCode.Text.Trim
        Dim name As String = txtAccount.Text.Trim

        ' Checks run in order code, name, type; the first failure shows one message, moves focus
        ' to that control and leaves ret False.
        If Not (CC.IsDigit(code)) Or code.Length <> CC.CodeLenAccount Then
            vMsg = "科目コードは、" & CC.CodeLenAccount.ToString & "桁の整数で入力してください。"
            CC.ShowMsg(vMsg, CC.MSG_EXC)
            txtCode.Focus()
        ElseIf name = String.Empty Then
            vMsg = "科目を入力してください。"
            CC.ShowMsg(vMsg, CC.MSG_EXC)
            txtAccount.Focus()
        ElseIf cbxType.Text = String.Empty Then
            vMsg = "種類を入力してください。"
            CC.ShowMsg(vMsg, CC.MSG_EXC)
            cbxType.Focus()
        Else
            ret = True
        End If

        Return ret

    End Function

    ''' <summary>
    ''' 既に使われているコードか検索
    ''' </summary>
    Private Function DeleteCheck(ByVal vcode As String) As Boolean

        Dim msgList As New List(Of String)
        Using cn As New OleDbConnection(CC.CnSt)
            ' Counts journal rows per first four characters of 年月日 where the code appears on
            ' either the debit or credit side, one result row per group.
            Dim sql As String = "SELECT LEFT(年月日, 4) AS 年, COUNT(通番) AS 件数 FROM T_仕訳帳" & _
                                " WHERE 借方C = @code OR 貸方C = @code GROUP BY LEFT(年月日, 4) ORDER BY LEFT(年月日, 4)"
            Using da As New OleDbDataAdapter(sql, cn)
                da.SelectCommand.Parameters.AddWithValue("@code", vcode)
                Dim dt As New DataTable
                da.Fill(dt)
                If dt.Rows.Count > 0 Then
                    Dim yy As String = String.Empty
                    Dim cnt As String = String.Empty
                    For i As Integer = 0 To dt.Rows.Count - 1
                        ' For example, a group with 件数 3 becomes that group's four characters
                        ' followed by 年  3件.
                        yy = dt.Rows(i).Item("年").ToString & "年  "
                        cnt = dt.Rows(i).Item("件数").ToString
                        msgList.Add(yy & cnt & "件")
                    Next i
                End If
            End Using
        End Using

        Dim msg As String = String.Empty
        ' Any usage at all blocks deletion; the message lists every group on its own line,
        ' prefixed by CC.Space(8).
        If msgList.Count > 0 Then
            msg = "コード[" & vcode & "]には、過去に以下の仕訳データが存在するため、削除はできません。" & vbCrLf
            For i As Integer = 0 To msgList.Count - 1
                msg &= vbCrLf & CC.Space(8) & msgList.Item(i)
            Next i
            CC.ShowMsg(msg, CC.MSG_EXC)
            Return False
        Else
            msg = "コード [" & vcode & "] を削除します。"
            ' With no usage the user still confirms; cancelling returns False and btnDelete_Click
            ' stops.
            Return Not (CC.MsgCanceled(msg))
        End If

    End Function

    ''' <summary>
    ''' 種類から貸借を決定する
    ''' </summary>
    Private Function GetDeCr(ByVal vtype As String) As String

        ' Any type other than asset or expense, including debt, capital, income or an unexpected
        ' text, gets DECR_CREDITOR; for example 経費 gives DECR_DEBTOR and 収入 gives DECR_CREDITOR.
        Dim ret As String = DECR_CREDITOR

        If vtype = TYPE_ASSET Or vtype = TYPE_EXPENSE Then
            ret = DECR_DEBTOR
        End If

        Return ret

    End Function

    ''' <summary>
    ''' 特定の目的に使われるコードの時True
    ''' </summary>
    Private Function IsSpecialCode(ByVal vcode As String) As Boolean

        ' The five codes held on CC are compared exactly against the trimmed code; a match with
        ' any of them blocks deletion.
        If vcode = CC.AcCodeCash Then
            Return True
        ElseIf vcode = CC.AcCodeCommute Then
            Return True
        ElseIf vcode = CC.AcCodeProfitPY Then
            Return True
        ElseIf vcode = CC.AcCodeSales Then
            Return True
        ElseIf vcode = CC.AcCodeShokuti Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' cbxType に要素を追加
    ''' </summary>
    Private Sub FillCbxType()

        ' Item order here is the order shown in the dropdown.
        cbxType.Items.Add(TYPE_ASSET)
        cbxType.Items.Add(TYPE_DEBT)
        cbxType.Items.Add(TYPE_CAPITAL)
        cbxType.Items.Add(TYPE_INCOME)
        cbxType.Items.Add(TYPE_EXPENSE)

    End Sub

    ''' <summary>
    ''' Gridの現在表示されている行に合わせる
    ''' </summary>
    Private Sub SetFocus2Grid()

        ' Matching uses the untrimmed text against the 科目C cell text.
        Dim code As String = txtCode.Text
        Dim idx As Integer
        With grdView
            For idx = 0 To .Rows.Count - 1
                If code = .Rows(idx).Cells("科目C").Value.ToString Then
                    .Rows(idx).Selected = True
                    Exit For
                End If
            Next
            ' When no row matches, the For loop ends with idx equal to Rows.Count, so this guard
            ' skips scrolling; for example, with 3 rows and no match idx is 3 and nothing scrolls.
            If idx < .Rows.Count Then .FirstDisplayedScrollingRowIndex = idx
        End With

    End Sub


    ''' <summary>
    ''' DatagridViewの表示処理
    ''' </summary>
    Private Sub ShowGrid()

        Dim mName As String = New System.Diagnostics.StackFrame(0).GetMethod().Name()

        ' -----------------------------------
        ' DataTableの科目情報を初期化
        ' -----------------------------------
        If _dt IsNot Nothing Then
            _dt.Clear()
            grdView.DataSource = Nothing
        End If

        Dim sql As String = "SELECT 科目C, 科目, 種類 FROM T_科目マスタ " & _
                            "ORDER BY 科目C"
        Try
            Using cn As New OleDb.OleDbConnection(CC.CnSt)
                Dim da As New OleDb.OleDbDataAdapter(sql, cn)
                ' A fresh DataTable is created on every call, so callers always see the current
                ' contents of the table ordered by 科目C.
                _dt = New DataTable
                da.Fill(_dt)

                If _dt.Rows.Count = 0 Then
                    ' An empty master hides the grid instead of binding zero rows.
                    grdView.Visible = False
                Else
                    With grdView
                        .Visible = True
                        .DataSource = _dt
                        ' Column widths are set by column name, so they depend on the names in the
                        ' SELECT above.
                        .Columns.Item("科目C").Width = 60
                        .Columns.Item("科目").Width = 150
                        .Columns.Item("種類").Width = 60
                        ' Binding leaves no row selected; callers that need a row call
                        ' SetFocus2Grid afterwards.
                        .ClearSelection()

                    End With

                End If
            End Using
        Catch ex As Exception
            Call CC.ShowCatchMsg(F_NAME, mName, ex)
        End Try

    End Sub

End Class
