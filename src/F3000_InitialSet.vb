' Maintains opening balances per fiscal year in T_期初設定, where each row holds a year, an account
' code and an amount. The form has three modes, chosen by radio buttons: automatic generation,
' manual add/update/delete of single accounts, and removal of a whole year. Every successful write
' ends in ShowGrid, which resets the form through ClearForm and shows the grid only when the
' selected year has rows. Other handlers read grid visibility as meaning "this year is already set
' up". The flags _gridClicked and _cbxYearWork2 suppress selection-change events that the code
' itself raises.
Option Explicit On
Option Infer Off
Option Strict On

Imports JRO
Imports System.Data.OleDb
Imports System.ComponentModel

Public Class F3000_InitialSet

  Private Const F_NAME As String = "InitialSet"
  ''' <summary>
  ''' Number of grid rows treated as visible at once. cbxAccount_SIChanged uses it to scroll so that
  ''' the found row sits at the bottom of the view.
  ''' </summary>
  Private Const GRIDROW_COUNT As Integer = 14

  Private Const MSG_1YEAR As String = "初年度は自動設定してください"
  Private Const MSG_NODATA As String = "当年度の期初設定は未設定です"

  Private Const TYPE_ASSET As String = "資産"
  Private Const TYPE_CAPITAL As String = "資本"
  Private Const TYPE_DEBT As String = "負債"
  Private Const TYPE_INCOME As String = "収入"
  Private Const TYPE_EXPENSE As String = "経費"

  ''' <summary>
  ''' Stays False until InitializeForm sets it, just before assigning the current year.
  ''' cbxYear_SIChanged loads the grid only once this flag is True.
  ''' </summary>
  Private _cbxYearWork As Boolean = False
  ''' <summary>
  ''' When False, the next year-change event comes from the handler reverting cbxYear. That event is
  ''' swallowed once and the flag is restored to True.
  ''' </summary>
  Private _cbxYearWork2 As Boolean = True
  ''' <summary>
  ''' Set by grdView_Click so that the account handler skips its own grid lookup when the grid has
  ''' already filled the fields.
  ''' </summary>
  Private _gridClicked As Boolean = False
  ''' <summary>
  ''' True while T_期初設定 has no rows in any year. btnAutoSet_Click uses it to choose between
  ''' zero-filling every account and carrying amounts over from the previous year.
  ''' </summary>
  Private _is1stYear As Boolean = False
  ''' <summary>
  ''' The last year accepted by cbxYear_SIChanged. It is the year checked for balance before leaving
  ''' it, and the value restored when that check fails.
  ''' </summary>
  Private _year As String = String.Empty

#Region "追加ボタン制御"
  Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

    Dim mName As String = New StackFrame(0).GetMethod.Name
    Dim strCode As String
    Dim strAccount As String
    Dim strName As String
    Dim strYear As String
    ' Thousands separators are stripped, so "1,234" becomes "1234". The amount goes to the INSERT
    ' as that string.
    Dim strMoney As String = txtYen.Text.Trim.Replace(",", "")
    Dim strMsg As String = String.Empty

    If strMoney.Length = 0 Then
      CC.ShowMsg("金額を入力してください。", CC.MSG_EXC)
      txtYen.Focus()
      Return
    End If

    strYear = cbxYear.Text
    strAccount = cbxAccount.Text
    ' Account items have the form "code) name", as built by FillCbxAccount. The code is the first
    ' CC.CodeLenAccount characters, and the name starts two characters later, after the ") "
    ' separator.
    strCode = strAccount.Substring(0, CC.CodeLenAccount)
    strName = strAccount.Substring(CC.CodeLenAccount + 2)

    strMsg = "[" & strName & "] の期初設定を追加します。"
    If CC.MsgCanceled(strMsg) Then Return

    Using connection As New OleDbConnection(CC.CnSt)
      connection.Open()

      'T_期初設定テーブル書込み(INSERT)
      Dim query As String = "INSERT INTO T_期初設定 (年度, 科目C, 金額) " & _
                            "VALUES (@year, @code, @yen)"
      ' On a database error the message is shown and the method returns before UpdateDB is set or
      ' the grid is refreshed.
      Try
        Using cmd As New OleDbCommand(query, connection)
          With cmd.Parameters
            .AddWithValue("@year", strYear)
            .AddWithValue("@code", strCode)
            .AddWithValue("@yen", strMoney)
          End With
          cmd.ExecuteNonQuery()
        End Using
      Catch ex As Exception
        connection.Close()
        CC.ShowCatchMsg(F_NAME, mName, ex)
        Return
      End Try

      connection.Close()
    End Using

    CC.ShowMsg("追加終了。", CC.MSG_INF)
    CC.UpdateDB = True

    ' ShowGrid runs ClearForm, which checks rdoAuto, and that handler clears cbxAccount. The saved
    ' text is therefore put back afterwards. Reselecting it fires cbxAccount_SIChanged, which
    ' finds the new row and enables update and delete.
    ShowGrid()
    cbxAccount.Text = strAccount

  End Sub

  Private Sub btnAutoSet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAutoSet.Click

    ' A successful first-year setup switches the form out of first-year mode, so the next auto run
    ' uses the previous-year path. It also unlocks the manual and remove modes.
    If _is1stYear Then
      If AutoSet1stYear() Then
        rdoManual.Enabled = True
        rdoRemove.Enabled = True
        lblMsg.Text = MSG_NODATA
        _is1stYear = False
      End If
    Else
      AutoSetAfterYear()
    End If

  End Sub

  Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
    Me.Close()
  End Sub

  Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
    cbxAccount.SelectedIndex = -1
    txtYen.Text = String.Empty
    cbxAccount.Focus()
  End Sub

  ''' <summary>
  ''' Deletes the single row keyed by the selected year and the account code parsed from cbxAccount.
  ''' </summary>
  Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

    Dim strYear As String = cbxYear.Text
    Dim strAccount As String = cbxAccount.Text
    Dim strCode As String = strAccount.Substring(0, CC.CodeLenAccount)
    Dim mName As String = New StackFrame(0).GetMethod.Name

    strAccount = cbxAccount.Text.Substring(CC.CodeLenAccount + 2)
    Dim strMsg As String = "[" & strAccount & "] の期初設定を削除します。"
    If CC.MsgCanceled(strMsg) Then Return

    Try
      Using connection As New OleDbConnection(CC.CnSt)
        connection.Open()

        'T_期初設定テーブルレコード削除(DELETE)
        Dim query As String = "DELETE FROM T_期初設定 WHERE 年度 = @year AND 科目C = @code"
        Using cmd As New OleDbCommand(query, connection)
          With cmd.Parameters
            .AddWithValue("@year", strYear)
            .AddWithValue("@code", strCode)
          End With
          cmd.ExecuteNonQuery()
        End Using

        connection.Close()
      End Using

      CC.ShowMsg("削除終了。", CC.MSG_INF)
      CC.UpdateDB = True

      ShowGrid()
    Catch ex As Exception
      CC.ShowCatchMsg(F_NAME, mName, ex)
      Return
    End Try

  End Sub

  ''' <summary>
  ''' Removes every row of the selected year. If that leaves the table empty in all years, the form
  ''' returns to first-year mode with only automatic setup allowed.
  ''' </summary>
  Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click

    Dim mName As String = New StackFrame(0).GetMethod.Name
    Dim strYear As String = cbxYear.Text

    Dim strMsg As String = strYear & "年度の期初設定内容を削除します。"
    If CC.MsgCanceled(strMsg) Then Return

    Try
      Using connection As New OleDbConnection(CC.CnSt)
        connection.Open()

        'T_期初設定テーブルレコード削除(DELETE)
        Dim query As String = "DELETE FROM T_期初設定 WHERE 年度 = @year"
        Using cmd As New OleDbCommand(query, connection)
          cmd.Parameters.AddWithValue("@year", strYear)
          cmd.ExecuteNonQuery()
        End Using

        connection.Close()
      End Using

      CC.ShowMsg("設定削除終了。", CC.MSG_INF)
      CC.UpdateDB = True

      If Not ExistData() Then
        rdoManual.Enabled = False
        rdoRemove.Enabled = False
        lblMsg.Text = MSG_1YEAR
        _is1stYear = True
      Else
        lblMsg.Text = MSG_NODATA
      End If

      ' Hides the grid and selects automatic mode, because the selected year no longer has rows.
      ClearForm()

    Catch ex As Exception
      CC.ShowCatchMsg(F_NAME, mName, ex)
      Return
    End Try

  End Sub

  Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click

    Dim mName As String = New StackFrame(0).GetMethod.Name
    Dim strCode As String
    Dim strAccount As String
    Dim strYear As String
    Dim strMoney As String = txtYen.Text.Trim.Replace(",", "")
    Dim decMoney As Decimal
    Dim strMsg As String

    If strMoney.Length = 0 Then
      CC.ShowMsg("金額を入力してください。", CC.MSG_EXC)
      txtYen.Focus()
      Return
    End If

    ' Unlike btnAdd_Click, the amount is sent to the UPDATE as a Decimal.
    decMoney = Convert.ToDecimal(strMoney)
    strYear = cbxYear.Text
    strCode = cbxAccount.Text.Substring(0, CC.CodeLenAccount)
    strAccount = cbxAccount.Text.Substring(CC.CodeLenAccount + 2)
    strMsg = "[" & strAccount & "] の期初設定を修正します。"
    If CC.MsgCanceled(strMsg) Then Return

    Try
      Using connection As New OleDbConnection(CC.CnSt)
        connection.Open()

        Dim query As String = "UPDATE T_期初設定 SET 金額 = @yen " & _
                              "WHERE 年度 = @year AND 科目C = @code"
        Using cmd As New OleDbCommand(query, connection)
          With cmd.Parameters
            .AddWithValue("@yen", decMoney)
            .AddWithValue("@year", strYear)
            .AddWithValue("@code", strCode)
          End With
          cmd.ExecuteNonQuery()
        End Using

        connection.Close()
      End Using

      CC.ShowMsg("修正終了。", CC.MSG_INF)
      CC.UpdateDB = True

      ShowGrid()
    Catch ex As Exception
      CC.ShowCatchMsg(F_NAME, mName, ex)
      Return
    End Try

  End Sub
#End Region

#Region "制御"
  Private Sub Cbx_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
     cbxYear.KeyDown, _
     cbxAccount.KeyDown

    'すべてのコンボボックスのエンターキー制御をする
    CC.CtrlKeyDown(Me, e)

  End Sub

  ''' <summary>
  ''' All three buttons are disabled first, so each path below re-enables only what applies. An
  ''' account already in the grid allows update/delete, a new account allows add, and a year with no
  ''' grid allows add.
  ''' </summary>
  Private Sub cbxAccount_SIChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxAccount.SelectedIndexChanged

    btnAdd.Enabled = False
    btnUpdate.Enabled = False
    btnDelete.Enabled = False

    ' The grid click has already filled the amount and will enable the buttons itself, so the
    ' lookup is skipped once and the flag cleared.
    If _gridClicked Then
      _gridClicked = False
      Return
    End If

    If cbxAccount.SelectedIndex < 0 Then Return

    With grdView
      If .Visible Then
        'すでに設定済みの場合は該当行を表示
        Dim strCode As String = cbxAccount.Text.Substring(0, CC.CodeLenAccount)
        ' A result of -1 is treated as "account not yet set for this year".
        Dim iRow As Integer = CC.GridRowIndex(grdView, "科目C", strCode)
        If iRow > -1 Then
          Dim dYen As Decimal = Convert.ToDecimal(.Rows(iRow).Cells("金額").Value)
          txtYen.Text = dYen.ToString("#,##0")
          .Rows(iRow).Selected = True
          ' The row is kept at the bottom of a GRIDROW_COUNT-row view. For example, iRow 20 gives
          ' a first displayed row of 7, showing rows 7 to 20. Rows near the top clamp to 0.
          Dim iIdx As Integer = iRow - GRIDROW_COUNT + 1
          If iIdx < 0 Then iIdx = 0
          .FirstDisplayedScrollingRowIndex = iIdx
          btnUpdate.Enabled = True
          btnDelete.Enabled = True
        Else
          txtYen.Text = String.Empty
          grdView.ClearSelection()
          btnAdd.Enabled = True
        End If
      Else
        btnAdd.Enabled = True
      End If
    End With

  End Sub

  ''' <summary>
  ''' Leaving a year that has data requires its debit and credit totals to match. If they do not,
  ''' cbxYear is set back to _year, and the change event raised by that revert is ignored through
  ''' _cbxYearWork2.
  ''' </summary>
  Private Sub cbxYear_SIChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxYear.SelectedIndexChanged

    If Not _cbxYearWork2 Then
      _cbxYearWork2 = True
      Return
    End If

    ' _year is empty on the first load, so no balance check runs then.
    If grdView.Visible And _year.Length > 0 Then
      If Not CheckBalance(_year) Then
        _cbxYearWork2 = False
        cbxYear.Text = _year
        Return
      End If
    End If

    If _cbxYearWork Then ShowGrid()
    ' Recorded only when the change is accepted; a reverted change returns above.
    _year = cbxYear.Text

  End Sub

  Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    ' Closing this form brings the menu form back.
    F1000_Menu.Show()
  End Sub

  Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    CC.SetForm(Me)
    InitializeForm()
  End Sub
#End Region

#Region "コントロール制御"
  ''' <summary>
  ''' Selecting a row loads its account and amount for editing, but only in manual mode; in other
  ''' modes the selection is cleared.
  ''' </summary>
  Private Sub grdView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdView.Click

    If Not rdoManual.Checked Then
      grdView.ClearSelection()
      Return
    End If

    With grdView.Rows(grdView.CurrentRow.Index)
      If grdView.SelectedRows.Count > 0 Then
        ' Set before changing cbxAccount.Text so cbxAccount_SIChanged skips its lookup, and
        ' cleared after it in case the account was already shown and no change fired. The
        ' buttons are enabled afterwards because that handler disables them.
        _gridClicked = True
        Dim strCode As String = .Cells("科目C").Value.ToString
        Dim strAccount As String = .Cells("科目").Value.ToString
        cbxAccount.Text = strCode & ") " & strAccount
        _gridClicked = False
        txtYen.Text = Convert.ToInt32(.Cells("金額").Value).ToString("#,##0")
        btnUpdate.Enabled = True
        btnDelete.Enabled = True
        txtYen.Focus()
      End If
    End With

  End Sub

  Private Sub RdoBtn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoAuto.CheckedChanged, rdoManual.CheckedChanged, rdoRemove.CheckedChanged

    ' A mode switch raises CheckedChanged for both the old and the new button, so only the newly
    ' checked one is handled.
    If Not CType(sender, RadioButton).Checked Then Return

    If sender Is rdoAuto Then
      cbxAccount.SelectedIndex = -1
      txtYen.BackColor = SystemColors.ActiveBorder
      txtYen.Text = String.Empty
      Panel2.Enabled = False
      btnRemove.Enabled = False
      ' A visible grid means the year already has rows, so automatic setup is refused and rdoAuto
      ' is unchecked, leaving no mode selected.
      If grdView.Visible Then
        CC.ShowMsg("当期の期初設定は登録されています。", CC.MSG_EXC)
        rdoAuto.Checked = False
        Return
      End If
      btnAutoSet.Enabled = True
      btnAutoSet.Focus()
    ElseIf sender Is rdoManual Then
      btnAutoSet.Enabled = False
      txtYen.BackColor = SystemColors.Window
      Panel2.Enabled = True
      btnRemove.Enabled = False
      cbxAccount.Focus()
    Else
      btnAutoSet.Enabled = False
      cbxAccount.SelectedIndex = -1
      txtYen.BackColor = SystemColors.ActiveBorder
      txtYen.Text = String.Empty
      Panel2.Enabled = False
      ' Removal is allowed only when the year has rows to remove.
      If grdView.Visible Then
        btnRemove.Enabled = True
        grdView.ClearSelection()
        btnRemove.Focus()
      Else
        CC.ShowMsg("当期の期初設定は未設定です。", CC.MSG_EXC)
        rdoRemove.Checked = False
        Return
      End If
    End If

  End Sub

  Private Sub txtYen_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtYen.KeyDown
    'すべてのコントロールのエンターキー制御をする
    CC.CtrlKeyDown(Me, e)
  End Sub

  Private Sub txtYen_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtYen.Validating

    ' Validation is skipped when focus is moving to the back button, so the form can be left with
    ' an invalid amount.
    If Me.ActiveControl.Name = btnBack.Name Then Return
    CC.ValidateTBYen(txtYen)

  End Sub
#End Region

#Region "処理"
  ''' <summary>
  ''' Inserts a zero-amount row for every account in T_科目マスタ for the selected year, all in one
  ''' transaction. It returns False on cancel or error, so the caller stays in first-year mode.
  ''' </summary>
  Private Function AutoSet1stYear() As Boolean

    Dim mName As String = New StackFrame(0).GetMethod.Name
    Dim strYear As String
    Dim strAccount As String
    Dim strMsg As String

    strYear = cbxYear.Text
    strMsg = strYear & "年度の自動期初設定を行います。"
    If CC.MsgCanceled(strMsg) Then Return False

    CC.FormDisabled(Me)

    Using connection As New OleDbConnection(CC.CnSt)
      connection.Open()

      Dim query As String = "SELECT 科目C  FROM T_科目マスタ ORDER BY 科目C"
      Using adapter As New OleDbDataAdapter(query, connection)
        Dim table As New DataTable
        adapter.Fill(table)

        ' The transaction starts after the account list is filled. Each insert is enlisted
        ' explicitly, and a failure on any account rolls back every insert.
        Dim trn As OleDbTransaction = connection.BeginTransaction()
        query = String.Empty
        Try
          For i As Integer = 0 To table.Rows.Count - 1
            strAccount = table.Rows(i)(0).ToString
            query = "INSERT INTO T_期初設定 (年度, 科目C, 金額) " & _
                    "VALUES (@year, @code, 0)"
            Using cmd As New OleDbCommand(query, connection)
              cmd.Parameters.AddWithValue("@year", strYear)
              cmd.Parameters.AddWithValue("@code", strAccount)
              cmd.Transaction = trn
              cmd.ExecuteNonQuery()
            End Using
          Next
          trn.Commit()
        Catch ex As Exception
          trn.Rollback()
          connection.Close()
          CC.FormEnabled(Me)
          CC.ShowCatchMsg(F_NAME, mName, ex)
          Return False
        End Try
      End Using

      connection.Close()
    End Using

    CC.FormEnabled(Me)
    CC.ShowMsg("期初設定を終了しました。", CC.MSG_INF)
    CC.UpdateDB = True

    ShowGrid()

    Return True

  End Function

  ''' <summary>
  ''' Compares the year's asset total with its debt plus capital total from V_期初設定. For example,
  ''' assets 1,000,000 against debt 300,000 plus capital 700,000 returns True. A mismatch shows both
  ''' totals and returns False, and so does any error.
  ''' </summary>
  Private Function CheckBalance(ByVal vyear As String) As Boolean

    'T_期初設定テーブルのサマリーをとる
    '貸借金額をチェック(一致するかどうか)

    Dim mName As String = New StackFrame(0).GetMethod.Name
    Dim LsumAsset As Long
    Dim LsumOther As Long
    Dim strMsg As String

    Try
      ' The connection is never opened explicitly; each adapter Fill opens and closes it itself.
      Using con As New OleDbConnection(CC.CnSt)
        '資産合計
        Dim query As String = "SELECT SUM(金額) AS SUMYEN FROM V_期初設定 WHERE 年度 = @year1 AND 種類 = @type1"
        Using adapter As New OleDbDataAdapter(query, con)
          adapter.SelectCommand.Parameters.AddWithValue("@year1", vyear)
          adapter.SelectCommand.Parameters.AddWithValue("@type1", TYPE_ASSET)
          Dim table As New DataTable
          adapter.Fill(table)
          ' SUM over no matching rows returns DBNull, which counts as 0.
          If Not DBNull.Value.Equals(table.Rows(0)("SUMYEN")) Then LsumAsset = Convert.ToInt64(table.Rows(0)("SUMYEN"))
        End Using

        '負債合計 + 資本合計
        query = "SELECT SUM(金額) AS SUMYEN FROM V_期初設定 WHERE 年度 = @year2 AND 種類 IN (@type21, @type22)"
        Using adapter As New OleDbDataAdapter(query, con)
          adapter.SelectCommand.Parameters.AddWithValue("@year2", vyear)
          adapter.SelectCommand.Parameters.AddWithValue("@type21", TYPE_DEBT)
          adapter.SelectCommand.Parameters.AddWithValue("@type22", TYPE_CAPITAL)
          Dim table As New DataTable
          adapter.Fill(table)
          If Not DBNull.Value.Equals(table.Rows(0)("SUMYEN")) Then LsumOther = Convert.ToInt64(table.Rows(0)("SUMYEN"))
        End Using
      End Using

      If LsumAsset = LsumOther Then Return True

      strMsg = "借方合計金額：" & LsumAsset.ToString("#,##0") & _
               vbCrLf & "貸方合計金額：" & LsumOther.ToString("#,##0") & _
               vbCrLf & vbCrLf & "借方と貸方の合計金額が一致しません。"
      CC.ShowMsg(strMsg, CC.MSG_EXC)
      Return False

    Catch ex As Exception
      CC.ShowCatchMsg(F_NAME, mName, ex)
      Return False
    End Try

  End Function

  ''' <summary>
  ''' True when T_期初設定 holds at least one row in any year. This decides whether the form is in
  ''' first-year mode.
  ''' </summary>
  Private Function ExistData() As Boolean
    'T_期初設定が存在するか?

    Dim mName As String = New StackFrame(0).GetMethod.Name
    Dim query As String

    Try
      Using connection As New OleDbConnection(CC.CnSt)
        query = "SELECT 科目C FROM T_期初設定"
        Using adapter As New OleDbDataAdapter(query, connection)
          Dim table As New DataTable
          adapter.Fill(table)
          If table.Rows.Count = 0 Then Return False
        End Using
      End Using

      Return True

    Catch ex As Exception
      CC.ShowCatchMsg(F_NAME, mName, ex)
      Return False
    End Try

  End Function

  ''' <summary>
  ''' True when the selected year has at least one row. ShowGrid uses it to decide whether to show
  ''' the grid.
  ''' </summary>
  Private Function ExistYearData() As Boolean
    'T_期初設定が存在するか?

    Dim mName As String = New StackFrame(0).GetMethod.Name
    Dim strYear As String = cbxYear.Text
    Dim query As String

    Try
      Using connection As New OleDbConnection(CC.CnSt)
        query = "SELECT 科目C FROM T_期初設定 WHERE 年度 = @year"
        Using adapter As New OleDbDataAdapter(query, connection)
          adapter.SelectCommand.Parameters.AddWithValue("@year", strYear)
          Dim table As New DataTable
          adapter.Fill(table)
          If table.Rows.Count = 0 Then Return False
        End Using
      End Using

      Return True

    Catch ex As Exception
      CC.ShowCatchMsg(F_NAME, mName, ex)
      Return False
    End Try

  End Function

  ''' <summary>
  ''' Builds the selected year from the previous year's V_精算表. Asset and debt amounts are copied,
  ''' and capital amounts are copied except CC.AcCodeProfitPY. Every other type gets a zero row.
  ''' CC.AcCodeProfitPY is skipped in the loop and inserted once, with an amount derived from the
  ''' copied totals.
  ''' </summary>
  Private Sub AutoSetAfterYear()

    'ExistData(T_期初設定)へのデータがないとエラーにすること
    '但し、初年度（T_精算表にデータがない）は別

    Dim mName As String = New StackFrame(0).GetMethod.Name
    Dim strMsg As String = String.Empty
    Dim stryear As String = cbxYear.Text
    ' cbxYear.Text must parse as an integer; year N reads year N-1.
    Dim preYear As String = (Integer.Parse(stryear) - 1).ToString

    Using connection As New OleDbConnection(CC.CnSt)
      connection.Open()

      '前年度精算表にデータがあるか
      Dim query As String = "SELECT 科目C, 金額, 種類 FROM V_精算表 WHERE 年度 = @preyear"
      Using adapter As New OleDbDataAdapter(query, connection)
        adapter.SelectCommand.Parameters.AddWithValue("@preyear", preYear)
        Dim table As New DataTable
        adapter.Fill(table)
        If table.Rows.Count = 0 Then
          strMsg = "前年度の精算表が未作成なので、" & stryear & "年度の自動期初設定はできません"
          CC.ShowMsg(strMsg, CC.MSG_EXC)
          connection.Close()
          Return
        End If
        strMsg = stryear & "年度の自動期初設定を行います。"
        If CC.MsgCanceled(strMsg) Then
          connection.Close()
          Return
        End If

        CC.FormDisabled(Me)
        '前年度から今回の値を生成

        Dim decSumAsset As Decimal = 0
        Dim decSumCapital As Decimal = 0
        Dim decSumDebt As Decimal = 0
        ' All inserts share one transaction, so either the whole year is written or nothing is. An
        ' insert that fails, for example on a key conflict, rolls everything back.
        Dim trn As OleDbTransaction = connection.BeginTransaction()
        Try
          Dim strAccount As String
          Dim decMoney As Decimal
          Dim strShubetu As String
          For i As Integer = 0 To table.Rows.Count - 1
            strAccount = table.Rows(i)("科目C").ToString
            decMoney = Convert.ToDecimal(table.Rows(i)("金額"))
            strShubetu = table.Rows(i)("種類").ToString
            If strShubetu = TYPE_ASSET Then
              '資産
              decSumAsset += decMoney
              query = "INSERT INTO T_期初設定 (年度, 科目C, 金額) VALUES (@year2, @code2, @yen2)"
              Using cmd As New OleDbCommand(query, connection)
                cmd.Parameters.AddWithValue("@year2", stryear)
                cmd.Parameters.AddWithValue("@code2", strAccount)
                cmd.Parameters.AddWithValue("@yen2", decMoney)
                cmd.Transaction = trn
                cmd.ExecuteNonQuery()
              End Using
            ElseIf strShubetu = TYPE_DEBT Then
              '負債
              decSumDebt += decMoney
              query = "INSERT INTO T_期初設定 (年度, 科目C, 金額) VALUES (@year3, @code3, @yen3)"
              Using cmd As New OleDbCommand(query, connection)
                cmd.Parameters.AddWithValue("@year3", stryear)
                cmd.Parameters.AddWithValue("@code3", strAccount)
                cmd.Parameters.AddWithValue("@yen3", decMoney)
                cmd.Transaction = trn
                cmd.ExecuteNonQuery()
              End Using
            ElseIf (strShubetu = TYPE_CAPITAL) And (strAccount <> CC.AcCodeProfitPY) Then
              '資本金
              decSumCapital += decMoney
              query = "INSERT INTO T_期初設定 (年度, 科目C, 金額) VALUES (@year4, @code4, @yen4)"
              Using cmd As New OleDbCommand(query, connection)
                cmd.Parameters.AddWithValue("@year4", stryear)
                cmd.Parameters.AddWithValue("@code4", strAccount)
                cmd.Parameters.AddWithValue("@yen4", decMoney)
                cmd.Transaction = trn
                cmd.ExecuteNonQuery()
              End Using
            ElseIf strAccount <> CC.AcCodeProfitPY Then
              '上記の資本金と当期利益以外の収入・経費科目
              query = "INSERT INTO T_期初設定 (年度, 科目C, 金額) VALUES (@year5, @code5, 0)"
              Using cmd As New OleDbCommand(query, connection)
                cmd.Parameters.AddWithValue("@year5", stryear)
                cmd.Parameters.AddWithValue("@code5", strAccount)
                cmd.Transaction = trn
                cmd.ExecuteNonQuery()
              End Using
            End If
          Next

          '当期利益 = 資産 - 負債 - 資本金(資本科目の当期利益以外)
          Dim decNI As Decimal = decSumAsset - decSumDebt - decSumCapital
          query = "INSERT INTO T_期初設定 (年度,科目C,金額) VALUES (@year6, @code6, @yen)"
          Using cmd As New OleDbCommand(query, connection)
            cmd.Parameters.AddWithValue("@year6", stryear)
            cmd.Parameters.AddWithValue("@code6", CC.AcCodeProfitPY)
            cmd.Parameters.AddWithValue("@yen", decNI)
            cmd.Transaction = trn
            cmd.ExecuteNonQuery()
          End Using

          trn.Commit()
        Catch ex As Exception
          trn.Rollback()
          CC.FormEnabled(Me)
          CC.ShowCatchMsg(F_NAME, mName, ex)
          connection.Close()
          Return
        End Try
      End Using

      connection.Close()
    End Using

    CC.FormEnabled(Me)
    CC.ShowMsg("期初設定を終了しました。", CC.MSG_INF)
    CC.UpdateDB = True

    ShowGrid()

  End Sub

  ''' <summary>
  ''' Hiding the grid marks the year as unset for the other handlers. Checking rdoAuto runs its
  ''' handler only if it was not already checked.
  ''' </summary>
  Private Sub ClearForm()
    grdView.Visible = False
    lblMsg.Visible = True
    rdoAuto.Checked = True
  End Sub

  ''' <summary>
  ''' Lists only asset, debt and capital accounts, the same types ShowGrid displays. Each item uses
  ''' the "code) name" format that the Substring calls elsewhere rely on.
  ''' </summary>
  Private Sub FillCbxAccount()

    Dim mName As String = New StackFrame(0).GetMethod.Name

    cbxAccount.Items.Clear()
    Try
      Using connection As New OleDbConnection(CC.CnSt)
        Dim query As String = "SELECT 科目C, 科目 FROM T_科目マスタ WHERE 種類 IN (@asset, @debt, @capital) ORDER BY 科目C"
        Using adapter As New OleDbDataAdapter(query, connection)
          adapter.SelectCommand.Parameters.AddWithValue("@asset", TYPE_ASSET)
          adapter.SelectCommand.Parameters.AddWithValue("@debt", TYPE_DEBT)
          adapter.SelectCommand.Parameters.AddWithValue("@capital", TYPE_CAPITAL)
          Dim table As New DataTable
          adapter.Fill(table)
          For i As Integer = 0 To table.Rows.Count - 1
            cbxAccount.Items.Add(table.Rows(i)("科目C").ToString & ") " & table.Rows(i)("科目").ToString)
          Next
        End Using
      End Using
    Catch ex As Exception
      CC.ShowCatchMsg(F_NAME, mName, ex)
      Return
    End Try
  End Sub

  Private Sub FillCbxYear()
    ' Both bounds are included.
    For i As Integer = CC.MinYear To CC.MaxYear
      cbxYear.Items.Add(i.ToString)
    Next
  End Sub

  Private Sub InitializeForm()
    FillCbxYear()
    FillCbxAccount()
    ' The flag is set before the year text is assigned, so that assignment's change event loads
    ' the grid for the current year.
    _cbxYearWork = True
    cbxYear.Text = DateAndTime.Year(Now).ToString

    If Not ExistData() Then
      rdoManual.Enabled = False
      rdoRemove.Enabled = False
      rdoAuto.Checked = True
      lblMsg.Text = MSG_1YEAR
      _is1stYear = True
    Else
      lblMsg.Text = MSG_NODATA
    End If

  End Sub

  ''' <summary>
  ''' Always starts from the cleared state. When the year has no rows it stops there, leaving the
  ''' form in automatic mode with the grid hidden.
  ''' </summary>
  Private Sub ShowGrid()

    Dim mName As String = New StackFrame(0).GetMethod.Name
    Dim query As String

    ClearForm()
    If Not ExistYearData() Then Return

    ' Only asset, debt and capital rows are shown, although automatic setup also writes zero rows
    ' for other account types.
    query = "SELECT A.科目C, M.科目, A.金額 " & _
            "FROM T_期初設定 A " & _
            "LEFT OUTER JOIN T_科目マスタ M ON A.科目C = M.科目C " & _
            "WHERE A.年度 = @year AND 種類 IN (@asset, @debt, @capital) " & _
            "ORDER BY A.科目C"

    Try
      Using connection As New OleDbConnection(CC.CnSt)
        Dim adapter As New OleDbDataAdapter(query, connection)
        adapter.SelectCommand.Parameters.AddWithValue("@year", cbxYear.Text)
        adapter.SelectCommand.Parameters.AddWithValue("@asset", TYPE_ASSET)
        adapter.SelectCommand.Parameters.AddWithValue("@debt", TYPE_DEBT)
        adapter.SelectCommand.Parameters.AddWithValue("@capital", TYPE_CAPITAL)
        Dim table As New DataTable
        adapter.Fill(table)
        If table.Rows.Count = 0 Then
          grdView.DataSource = Nothing
          grdView.Visible = False
          Return
        End If

        lblMsg.Visible = False

        With grdView
          .Visible = True
          .DataSource = table
          .Columns("科目C").Width = 60
          .Columns("科目").Width = 120
          .Columns("金額").Width = 100
          .Columns("金額").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
          .Columns("金額").DefaultCellStyle.Format = "#,##0"
          CC.SetGridProperty(grdView)
          .ClearSelection()
        End With

        ' Switches to manual mode, whose handler enables the entry panel, whenever the year's data
        ' is shown.
        rdoManual.Checked = True

      End Using
    Catch ex As Exception
      CC.ShowCatchMsg(F_NAME, mName, ex)
      Return
    End Try

  End Sub
#End Region

End Class
