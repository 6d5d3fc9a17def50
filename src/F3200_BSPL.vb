' Creates, shows, deletes and prints one year's balance sheet, income statement and monthly sales,
' kept as rows in T_貸借対照表, T_損益計算書 and T_月別売上 whose DNo starts with the year. Picking a year sets
' _year, which every query reads, and checks T_仕訳帳 and T_精算表 before anything else is offered.
' Creating deletes the year's rows in one transaction, fills the three tables from V_精算表 and the
' journal over the shared _cn, then loads them into _dt1 to _dt3. The radio buttons choose the
' table for the grid and set _tabletype and _title, which printing passes to an Excel template.
Imports System.IO
Imports System.Data.OleDb

Public Class F3200_BSPL
#Region "変数等 ---------------------------------------------------------------"
    '処理名
    Const F_NAME As String = "BSPL"

    'フィールドの長さ
    Const LEN_DNO As Integer = 3

    ''' <summary>
    ''' Opened by CreateTable and shared by PutIntoBS, PutIntoPL and PutIntoSales. It is Nothing
    ''' outside that call, so those three functions only work when CreateTable runs them.
    ''' </summary>
    Dim _cn As OleDbConnection
    ''' <summary>
    ''' Hold the year's balance sheet, income statement and monthly sales rows as loaded by
    ''' GetDataTable. The grid binds to them and PrintTable reads them.
    ''' </summary>
    Dim _dt1, _dt2, _dt3 As DataTable
    ''' <summary>
    ''' True once GetDataTable has filled all three tables. Clear is only called while it is set,
    ''' because the tables are Nothing before the first load.
    ''' </summary>
    Dim _dtWork As Boolean = False
    ''' <summary>
    ''' Stays True until chkCreate is first checked. While it is True, RdoBtn_CheckedChanged ignores
    ''' every radio change.
    ''' </summary>
    Dim _initial As Boolean = True

    ''' <summary>
    ''' Selects which of the three tables the grid shows and PrintTable fills. BS is the zero value,
    ''' so _tabletype starts as BS.
    ''' </summary>
    Enum TableType
        BS
        PL
        Sales
    End Enum

    Dim _tabletype As TableType
    ''' <summary>
    ''' Period text written into the printed sheet. Only RBtnChangedEvent sets it, so it stays empty
    ''' until a radio change has been handled.
    ''' </summary>
    Dim _title As String = String.Empty
    ''' <summary>
    ''' Selected year text. Every query filters by it, either as 年度 = _year or as the prefix pattern
    ''' _year &amp; "%" on DNo or 年月日.
    ''' </summary>
    Dim _year As String
#End Region
#Region "戻るボタンの処理 ----------------------------------------------------"
    Private Sub btnBack_Click(ByVal sender As System.Object, _
                              ByVal eventArgs As System.EventArgs) _
                              Handles btnBack.Click
        Me.Close()
    End Sub
#End Region
#Region "削除ボタン押下 ----------------------------------------------------"
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Leaves without deleting when CC.MsgCanceled returns True for the confirmation text.
        If CC.MsgCanceled("当年度の決算諸表を削除します。") Then Exit Sub

        ' On success the year has no statement rows left. The screen goes back to the state
        ' cbxYear_SIChanged sets when CheckTables fails: create enabled, delete and print off,
        ' grid cleared. Unchecking chkCreate also clears and disables the radio buttons.
        If DeleteTable() Then
            ' CC.UpdateDB is set here and after a successful create, the two paths in this form
            ' that change stored rows.
            CC.UpdateDB = True
            btnDelete.Enabled = False
            btnPrint.Enabled = False
            chkCreate.Checked = False
            btnCreate.Enabled = True
            grdView.Visible = False
            grdView.DataSource = Nothing
            lblTitle.Visible = False
            lblMsg.Text = "[作成]ボタンをクリックしてください"
            lblMsg.Visible = True
            btnCreate.Focus()
        End If
    End Sub
#End Region
#Region "印刷ボタン押下 ----------------------------------------------------"
    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Uses the _title and _tabletype last set by RBtnChangedEvent. Print is only enabled once
        ' that method has run.
        PrintTable(_title, _tabletype)
    End Sub
#End Region
#Region "作成ボタン押下 ----------------------------------------------------"
    Private Sub btnCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreate.Click
        lblMsg.Visible = False
        ' CreateTable deletes and rebuilds the year's rows. On failure the earlier lblMsg text is
        ' shown again.
        If Not CreateTable() Then
            lblMsg.Visible = True
            Exit Sub
        End If

        ' Loads the new rows into _dt1 to _dt3. Checking chkCreate afterwards enables the radio
        ' buttons and selects rdoBS.
        If GetDataTable() Then
            CC.UpdateDB = True
            btnDelete.Enabled = True
            chkCreate.Checked = True
            btnCreate.Enabled = False
            lblMsg.Visible = False
        Else
            lblMsg.Visible = True
        End If
    End Sub
#End Region
#Region "コンボボックスでのキー操作 ----------------------------------------"
    Private Sub cbxYear_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cbxYear.KeyDown
        ' Key handling is handed to CC.CtrlKeyDown along with this form.
        CC.CtrlKeyDown(Me, e)
    End Sub
#End Region
#Region "コンボボックスの手動による項目選択 --------------------------------"
    Private Sub cbxYear_SIChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxYear.SelectedIndexChanged
        ' The running method's name, read from the stack, is passed to CC.ShowCatchMsg when an
        ' exception is caught. The same pattern is used in the other methods.
        Dim currentMethod As String = (New System.Diagnostics.StackFrame(0)).GetMethod().Name
        Try
            ' A negative index means no item is selected, so nothing is reset.
            If cbxYear.SelectedIndex < 0 Then Exit Sub

            ' Every query in this form reads _year, so it has to be set before the checks below.
            _year = cbxYear.Text

            'すべてのコントロールを初期状態にクリア
            lblTitle.Visible = False
            lblTitle.Text = String.Empty
            lblMsg.Visible = False
            grdView.Visible = False
            grdView.DataSource = Nothing

            ' All actions start disabled. Each check below enables only what the year's data
            ' allows, and print stays off until a radio change selects a table.
            btnDelete.Enabled = False
            btnPrint.Enabled = False
            btnCreate.Enabled = False
            ' If the box was checked, unchecking it clears and disables the radio buttons through
            ' chkCreate_CheckedChanged.
            chkCreate.Checked = False

            '仕訳帳のチェック
            If Not CheckJournal() Then
                lblMsg.Text = "当年度の仕訳データは入力されていません"
                lblMsg.Visible = True
                btnBack.Focus()
                Exit Sub
            End If

            '精算表（精算表情報の年度フィールド）のチェック
            If Not CheckTB() Then
                lblMsg.Text = "当年度の精算表は作成されていません"
                lblMsg.Visible = True
                btnBack.Focus()
                Exit Sub
            End If

            '決算書類のチェック
            If Not CheckTables() Then
                btnCreate.Enabled = True
                lblMsg.Text = "[作成]ボタンをクリックしてください"
                lblMsg.Visible = True
                btnCreate.Focus()
            Else
                ' Existing statements are loaded without rebuilding them. Delete is enabled and
                ' create stays disabled.
                If GetDataTable() Then
                    chkCreate.Checked = True
                    btnDelete.Enabled = True
                End If
            End If

        Catch ex As Exception
            CC.ShowCatchMsg(F_NAME, currentMethod, ex)
        End Try
    End Sub
#End Region
#Region "テーブル作成チェックボックス --------------------------------------"
    Private Sub chkCreate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCreate.CheckedChanged
        ' rdoBS.Checked is set before _initial is cleared below. A change event it raises on the
        ' first check is therefore ignored by RdoBtn_CheckedChanged. Once _initial is False, later
        ' checks show the balance sheet.
        If chkCreate.Checked Then
            rdoBS.Enabled = True
            rdoPL.Enabled = True
            rdoSales.Enabled = True
            rdoBS.Checked = True

            _initial = False
        Else
            ' Unchecking all three radio buttons leaves _tabletype as it was. The callers that
            ' uncheck this box hide the grid themselves.
            rdoBS.Checked = False
            rdoPL.Checked = False
            rdoSales.Checked = False

            rdoBS.Enabled = False
            rdoPL.Enabled = False
            rdoSales.Enabled = False
        End If
    End Sub
#End Region
#Region "フォームクリアンス処理 --------------------------------------------"
    Private Sub Form_Closing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The tables are Nothing until GetDataTable has run, which is why the flag is checked
        ' first.
        If _dtWork Then
            _dt1.Clear()
            _dt2.Clear()
            _dt3.Clear()
        End If

        ' Closing this form shows the menu form again.
        My.Forms.F1000_Menu.Show()
    End Sub
#End Region
#Region "フォーム読込処理 --------------------------------------------------"
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' CC.SetForm runs before InitializeForm, which fills the year list and selects the current
        ' year.
        CC.SetForm(Me)
        InitializeForm()
    End Sub
#End Region
#Region "ラジオボタン押下処理 ----------------------------------------------"
    Private Sub RdoBtn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoBS.CheckedChanged, rdoPL.CheckedChanged, rdoSales.CheckedChanged
        ' A change of selection raises this event for the button losing its check and again for
        ' the one gaining it. Only the checked sender is handled, so the grid is rebuilt once.
        If _initial Then Exit Sub
        If Not CType(sender, RadioButton).Checked Then Exit Sub

        ' The sender is matched by reference. Any sender other than rdoBS or rdoPL is taken as the
        ' sales button.
        If sender Is rdoBS Then
            _tabletype = TableType.BS
        ElseIf sender Is rdoPL Then
            _tabletype = TableType.PL
        Else
            _tabletype = TableType.Sales
        End If

        RBtnChangedEvent()
    End Sub
#End Region
#Region "仕訳帳存在チェック：年次チェック ----------------------------------"
    Private Function CheckJournal() As Boolean
        Dim currentMethod As String = (New System.Diagnostics.StackFrame(0)).GetMethod().Name
        Try
            Using cn As New OleDbConnection(CC.CnSt)
                ' LIKE with _year & "%" matches journal rows whose 年月日 text begins with the year
                ' text.
                Dim strSelect As String = "SELECT 通番 FROM T_仕訳帳 WHERE 年月日 LIKE @year"
                Using da As New OleDbDataAdapter(strSelect, cn)
                    ' OleDb passes parameters by position rather than by name, so parameters must
                    ' be added in the order their placeholders appear in the SQL.
                    da.SelectCommand.Parameters.AddWithValue("@year", _year & "%")
                    Dim dt As New DataTable
                    da.Fill(dt)
                    ' Returning inside the Using blocks still disposes the adapter and the
                    ' connection.
                    If dt.Rows.Count = 0 Then Return False
                End Using
            End Using

            Return True
        Catch ex As Exception
            CC.ShowCatchMsg(F_NAME, currentMethod, ex)
            Return False
        End Try
    End Function
#End Region
#Region "決算書類実在チェック：年次チェック --------------------------------"
    Private Function CheckTables() As Boolean
        Dim currentMethod As String = (New System.Diagnostics.StackFrame(0)).GetMethod().Name
        Try
            Using cn As New OleDbConnection(CC.CnSt)
                ' The three tables are checked in turn, and the first one with no rows for the
                ' year returns False.
                Dim strSelect1 As String = "SELECT DNo FROM T_貸借対照表 WHERE DNo LIKE @year1"
                Using da As New OleDbDataAdapter(strSelect1, cn)
                    da.SelectCommand.Parameters.AddWithValue("@year1", _year & "%")
                    Dim dt1 As New DataTable
                    da.Fill(dt1)
                    If dt1.Rows.Count = 0 Then Return False
                End Using

                Dim strSelect2 As String = "SELECT DNo FROM T_損益計算書 WHERE DNo LIKE @year2"
                Using da As New OleDbDataAdapter(strSelect2, cn)
                    da.SelectCommand.Parameters.AddWithValue("@year2", _year & "%")
                    Dim dt2 As New DataTable
                    da.Fill(dt2)
                    If dt2.Rows.Count = 0 Then Return False
                End Using

                Dim strSelect3 As String = "SELECT DNo FROM T_月別売上 WHERE DNo LIKE @year3"
                Using da As New OleDbDataAdapter(strSelect3, cn)
                    da.SelectCommand.Parameters.AddWithValue("@year3", _year & "%")
                    Dim dt3 As New DataTable
                    da.Fill(dt3)
                    If dt3.Rows.Count = 0 Then Return False
                End Using
            End Using
            Return True
        Catch ex As Exception
            CC.ShowCatchMsg(F_NAME, currentMethod, ex)
            Return False
        End Try
    End Function
#End Region
#Region "精算表の存在チェック：年次チェック --------------------------------"
    Private Function CheckTB() As Boolean
        Dim currentMethod As String = (New System.Diagnostics.StackFrame(0)).GetMethod().Name
        ' ret stays False when no worksheet row has 年度 equal to _year. This is an exact match,
        ' unlike the DNo prefix checks.
        Dim ret As Boolean = False

        Try
            Using cn As New OleDbConnection(CC.CnSt)
                Dim strSELECT As String = "SELECT 科目C FROM T_精算表 " _
                                         & "WHERE 年度 = @year"

                Using da As New OleDbDataAdapter(strSELECT, cn)
                    da.SelectCommand.Parameters.AddWithValue("@year", _year)

                    Dim dt As New DataTable
                    da.Fill(dt)
                    If dt.Rows.Count > 0 Then ret = True
                End Using
            End Using

        Catch ex As Exception
            CC.ShowCatchMsg(F_NAME, currentMethod, ex)
            Return False
        End Try

        Return ret
    End Function
#End Region
#Region "テーブル作成 ------------------------------------------------------"
    Private Function CreateTable() As Boolean
        ' Deleting first keeps repeated creation from adding a second set of rows with the same
        ' DNo values. If the delete fails, nothing is inserted.
        If Not DeleteTable() Then Return False

        ' DeleteTable has re-enabled the form, so it is disabled again for the inserts. Each
        ' PutInto function re-enables it in its own catch block, and the success path below
        ' re-enables it too.
        CC.FormDisabled(Me)
        ' The inserts run without a transaction. Rows written before a failing step stay in the
        ' tables until the next delete or create removes the year's rows.
        _cn = New OleDbConnection(CC.CnSt)
        _cn.Open()

        ' Order is balance sheet, income statement, then monthly sales. Each step runs only if the
        ' one before returned True, and _cn is closed and cleared on each return.
        If Not PutIntoBS() Then
            _cn.Close()
            _cn = Nothing
            Return False
        End If

        If Not PutIntoPL() Then
            _cn.Close()
            _cn = Nothing
            Return False
        End If

        If Not PutIntoSales() Then
            _cn.Close()
            _cn = Nothing
            Return False
        End If

        _cn.Close()
        _cn = Nothing
        CC.FormEnabled(Me)
        Return True
    End Function
#End Region
#Region "テーブルデータ削除 ------------------------------------------------"
    Private Function DeleteTable() As Boolean
        Dim currentMethod As String = (New System.Diagnostics.StackFrame(0)).GetMethod().Name

        ' The three deletes share one transaction. Either all of the year's rows go, or on any
        ' failure none do.
        CC.FormDisabled(Me)

        Using cnDelete As New OleDbConnection(CC.CnSt)
            ' Opening the connection and beginning the transaction happen outside the Try, so
            ' errors there reach the caller instead of the catch block.
            cnDelete.Open()
            Dim trans As OleDbTransaction = cnDelete.BeginTransaction
            Try
                ' DNo values start with the year, so LIKE _year & "%" selects that year's rows.
                Dim sql1 As String = "DELETE FROM T_貸借対照表 WHERE DNo LIKE @year1"
                Using deleteCommand As New OleDbCommand(sql1, cnDelete)
                    deleteCommand.Parameters.AddWithValue("@year1", _year & "%")
                    ' Each command must be given the pending transaction. OleDb refuses to execute
                    ' a command on a connection with a pending local transaction when Transaction
                    ' is not set.
                    deleteCommand.Transaction = trans
                    deleteCommand.ExecuteNonQuery()
                End Using

                Dim sql2 As String = "DELETE FROM T_損益計算書 WHERE DNo LIKE @year2"
                Using deleteCommand As New OleDbCommand(sql2, cnDelete)
                    deleteCommand.Parameters.AddWithValue("@year2", _year & "%")
                    deleteCommand.Transaction = trans
                    deleteCommand.ExecuteNonQuery()
                End Using

                Dim sql3 As String = "DELETE FROM T_月別売上 WHERE DNo LIKE @year3"
                Using deleteCommand As New OleDbCommand(sql3, cnDelete)
                    deleteCommand.Parameters.AddWithValue("@year3", _year & "%")
                    deleteCommand.Transaction = trans
                    deleteCommand.ExecuteNonQuery()
                End Using

                trans.Commit()
                cnDelete.Close()
                CC.FormEnabled(Me)
                Return True
            Catch ex As System.Exception
                trans.Rollback()
                cnDelete.Close()
                CC.FormEnabled(Me)
                CC.ShowCatchMsg(F_NAME, currentMethod, ex)
                Return False
            End Try
        End Using
    End Function
#End Region
#Region "テーブルデータ抽出 ------------------------------------------------"
    Private Function GetDataTable() As Boolean
        Dim currentMethod As String = (New System.Diagnostics.StackFrame(0)).GetMethod().Name

        CC.FormDisabled(Me)

        Try
            ' Old tables are cleared and the flag reset first. If a query below fails, the form
            ' then does not treat half-loaded tables as loaded.
            If _dtWork Then
                _dt1.Clear()
                _dt2.Clear()
                _dt3.Clear()
                _dtWork = False
            End If

            ' The connection is never opened here. DataAdapter.Fill opens a closed connection for
            ' each query and closes it again.
            Dim cn As New OleDbConnection(CC.CnSt)

            ' ORDER BY DNo returns rows in the order they were inserted, because each DNo is the
            ' year plus the row number padded to LEN_DNO.
            Dim strSelect1 As String = "SELECT 借方科目, 借方金額, 貸方科目, 貸方金額 " _
                                        & "FROM T_貸借対照表 WHERE DNo LIKE @year1 ORDER BY DNo"
            Dim da1 As New OleDbDataAdapter(strSelect1, cn)
            da1.SelectCommand.Parameters.AddWithValue("@year1", _year & "%")
            _dt1 = New DataTable
            da1.Fill(_dt1)

            ' Columns are renamed to 種類 and 科目 here. RBtnChangedEvent and PrintTable rely on those
            ' names.
            Dim strSelect2 As String = "SELECT 科目1 AS 種類, 科目2 AS 科目, 金額 " _
                                        & "FROM T_損益計算書 WHERE DNo LIKE @year2 ORDER BY DNo"
            Dim da2 As New OleDbDataAdapter(strSelect2, cn)
            da2.SelectCommand.Parameters.AddWithValue("@year2", _year & "%")
            _dt2 = New DataTable
            da2.Fill(_dt2)

            Dim strSelect3 As String = "SELECT 月, 金額 " _
                                       & "FROM T_月別売上 WHERE DNo LIKE @year3 ORDER BY DNo"
            Dim da3 As New OleDbDataAdapter(strSelect3, cn)
            da3.SelectCommand.Parameters.AddWithValue("@year3", _year & "%")
            _dt3 = New DataTable
            da3.Fill(_dt3)

            ' Set only after all three fills have succeeded.
            _dtWork = True
            CC.FormEnabled(Me)
            Return True
        Catch ex As System.Exception
            CC.FormEnabled(Me)
            CC.ShowCatchMsg(F_NAME, currentMethod, ex)
            Return False
        End Try
    End Function
#End Region
#Region "貸借対照表作成 ----------------------------------------------------"
    ''' <summary>
    ''' Builds the balance sheet as rows of debit and credit pairs. Assets go on the debit side;
    ''' liabilities, then capital, then a computed balancing row go on the credit side; one total
    ''' row closes the table.
    ''' </summary>
    Private Function PutIntoBS() As Boolean
        Dim currentMethod As String = (New System.Diagnostics.StackFrame(0)).GetMethod().Name
        Try
            Dim amount As Decimal
            ' Sum of the asset amounts. It is written as the total on both sides of the last row.
            Dim totalLeft As Decimal = 0

            ' Each entry is a ready SQL value fragment: the account name passed through CC.ApoStr,
            ' a comma, then the amount text. One entry fills a 科目 and 金額 column pair of an INSERT.
            Dim bsKeysL As New List(Of String)
            Dim strSelect1 As String = "SELECT 科目, 金額 " _
                                         & "FROM V_精算表 " _
                                         & "WHERE 年度 = @year1" _
                                         & " AND 種類 = '資産'" _
                                         & " ORDER BY 科目C"
            Using da1 As New OleDbDataAdapter(strSelect1, _cn)
                da1.SelectCommand.Parameters.AddWithValue("@year1", _year)
                Dim dt1 As New DataTable
                da1.Fill(dt1)
                If dt1.Rows.Count > 0 Then
                    For i As Integer = 0 To dt1.Rows.Count - 1
                        amount = Convert.ToDecimal(dt1.Rows(i).Item("金額"))
                        totalLeft += amount
                        bsKeysL.Add(CC.ApoStr(dt1.Rows(i).Item("科目").ToString) & ", " & amount.ToString)
                    Next
                End If
            End Using
            ' Fills all four columns of the total row, with the asset total on both sides.
            Dim bsTotalL As String = "'合　計', " & totalLeft.ToString & ", " & "'合　計', " & totalLeft.ToString
            Dim countL As Integer = bsKeysL.Count

            Dim totalFR As Decimal = 0
            Dim bsKeysFR As New List(Of String)
            Dim strSelect2 As String = "SELECT 科目, 金額 " _
                                         & "FROM V_精算表 " _
                                         & "WHERE 年度 = @year2" _
                                         & " AND 種類 = '負債'" _
                                         & " ORDER BY 科目C"
            Using da2 As New OleDbDataAdapter(strSelect2, _cn)
                da2.SelectCommand.Parameters.AddWithValue("@year2", _year)
                Dim dt2 As New DataTable
                da2.Fill(dt2)
                If dt2.Rows.Count > 0 Then
                    For i As Integer = 0 To dt2.Rows.Count - 1
                        amount = Convert.ToDecimal(dt2.Rows(i).Item("金額"))
                        totalFR += amount
                        bsKeysFR.Add(CC.ApoStr(dt2.Rows(i).Item("科目").ToString) & ", " & amount.ToString)
                    Next
                End If
            End Using
            Dim countFR As Integer = bsKeysFR.Count

            Dim totalFNR As Decimal = 0
            Dim bsKeysFNR As New List(Of String)
            Dim strSelect3 As String = "SELECT 科目, 金額 " _
                                           & "FROM V_精算表 " _
                                           & "WHERE 年度 = @year3" _
                                           & " AND 種類 = '資本'" _
                                           & " AND 科目C <> @code3" _
                                           & " ORDER BY 科目C"
            Using da3 As New OleDbDataAdapter(strSelect3, _cn)
                da3.SelectCommand.Parameters.AddWithValue("@year3", _year)
                ' The capital query leaves out the account whose code is CC.AcCodeProfitPY. @year3
                ' is added before @code3 to match their order in the SQL.
                da3.SelectCommand.Parameters.AddWithValue("@code3", CC.AcCodeProfitPY)
                Dim dt3 As New DataTable
                da3.Fill(dt3)
                If dt3.Rows.Count > 0 Then
                    For i As Integer = 0 To dt3.Rows.Count - 1
                        amount = Convert.ToDecimal(dt3.Rows(i).Item("金額"))
                        totalFNR += amount
                        bsKeysFNR.Add(CC.ApoStr(dt3.Rows(i).Item("科目").ToString) & "," & amount.ToString)
                    Next
                End If
            End Using
            ' The balancing row is assets minus liabilities minus the other capital, so the credit
            ' side adds up to totalLeft. For example, assets 1,000,000, liabilities 300,000 and
            ' capital 500,000 give 200,000, and 300,000 + 500,000 + 200,000 = 1,000,000.
            bsKeysFNR.Add("'控除前所得', " & ((totalLeft - totalFR) - totalFNR).ToString)
            ' countFNR includes the computed row, so it is at least 1.
            Dim countFNR As Integer = bsKeysFNR.Count

            Dim DNo As String = String.Empty
            ' rowCount is the number of credit-side entries. The three branches below choose how
            ' the debit and credit lists line up, depending on which side is longer. Each branch
            ' writes one extra row for the totals, with DNo numbered from 1.
            Dim rowCount As Integer = countFR + countFNR
            Dim strINSERT As String = String.Empty
            ' This branch handles a debit side at least as long as the credit side and writes rows
            ' 0 to countL. For example, with countL 5, countFR 2 and countFNR 2 (rowCount 4), rows
            ' 0-1 pair assets with liabilities and rows 2-3 pair assets with capital entries 0-1.
            ' Row 4 has an asset alone and row 5 is the total, six rows in all.
            If countL >= rowCount Then
                For i As Integer = 0 To countL
                    DNo = _year & CC.PadLeft0((i + 1).ToString, LEN_DNO)
                    If i < countFR Then
                        strINSERT = "INSERT INTO T_貸借対照表 " _
                                           & "(DNo, 借方科目, 借方金額, 貸方科目, 貸方金額) VALUES (" _
                                           & CC.ApoStr(DNo) & ", " & bsKeysL(i) & ", " & bsKeysFR(i) _
                                           & ")"
                    ElseIf i < rowCount Then
                        strINSERT = "INSERT INTO T_貸借対照表 " _
                                           & "(DNo, 借方科目, 借方金額, 貸方科目, 貸方金額) VALUES (" _
                                           & CC.ApoStr(DNo) & ", " & bsKeysL(i) & ", " & bsKeysFNR(i - countFR) _
                                           & ")"
                    ElseIf i = countL Then
                        strINSERT = "INSERT INTO T_貸借対照表 " _
                                          & "(DNo, 借方科目, 借方金額, 貸方科目, 貸方金額) VALUES (" _
                                          & CC.ApoStr(DNo) & ", " & bsTotalL _
                                          & ")"
                    Else
                        strINSERT = "INSERT INTO T_貸借対照表 " _
                                          & "(DNo, 借方科目, 借方金額) VALUES (" _
                                          & CC.ApoStr(DNo) & ", " & bsKeysL(i) _
                                          & ")"
                    End If
                    ' Each row is inserted as its own command on _cn, with the text built by
                    ' joining the prepared value fragments rather than through parameters.
                    Using insCommand As New OleDbCommand(strINSERT, _cn)
                        insCommand.ExecuteNonQuery()
                    End Using
                Next

            ElseIf countL > countFR Then
                For i As Integer = 0 To rowCount
                    DNo = _year & CC.PadLeft0((i + 1).ToString, LEN_DNO)
                    If i < countFR Then
                        strINSERT = "INSERT INTO T_貸借対照表 " _
                                           & "(DNo, 借方科目, 借方金額, 貸方科目, 貸方金額) VALUES (" _
                                           & CC.ApoStr(DNo) & ", " & bsKeysL(i) & ", " & bsKeysFR(i) _
                                           & ")"
                    ElseIf i < countL Then
                        strINSERT = "INSERT INTO T_貸借対照表 " _
                                           & "(DNo, 借方科目, 借方金額, 貸方科目, 貸方金額) VALUES (" _
                                           & CC.ApoStr(DNo) & ", " & bsKeysL(i) & ", " & bsKeysFNR(i - countFR) _
                                           & ")"
                    ElseIf i = rowCount Then
                        strINSERT = "INSERT INTO T_貸借対照表 " _
                                          & "(DNo, 借方科目, 借方金額, 貸方科目, 貸方金額) VALUES (" _
                                          & CC.ApoStr(DNo) & ", " & bsTotalL _
                                          & ")"
                    Else
                        strINSERT = "INSERT INTO T_貸借対照表 " _
                                          & "(DNo, 貸方科目, 貸方金額) VALUES (" _
                                          & CC.ApoStr(DNo) & ", " & bsKeysFNR(i - countFR) _
                                          & ")"
                    End If
                    Using insCommand As New OleDbCommand(strINSERT, _cn)
                        insCommand.ExecuteNonQuery()
                    End Using
                Next

            Else
                For i As Integer = 0 To rowCount
                    DNo = _year & CC.PadLeft0((i + 1).ToString, LEN_DNO)
                    If i < countL Then
                        strINSERT = "INSERT INTO T_貸借対照表 " _
                                           & "(DNo, 借方科目, 借方金額, 貸方科目, 貸方金額) VALUES (" _
                                           & CC.ApoStr(DNo) & ", " & bsKeysL(i) & ", " & bsKeysFR(i) _
                                           & ")"
                    ElseIf i < countFR Then
                        strINSERT = "INSERT INTO T_貸借対照表 " _
                                            & "(DNo, 貸方科目, 貸方金額) VALUES (" _
                                            & CC.ApoStr(DNo) & ", " & bsKeysFR(i) _
                                            & ")"
                    ElseIf i = rowCount Then
                        strINSERT = "INSERT INTO T_貸借対照表 " _
                                            & "(DNo, 借方科目, 借方金額, 貸方科目, 貸方金額) VALUES (" _
                                            & CC.ApoStr(DNo) & ", " & bsTotalL _
                                            & ")"
                    Else
                        strINSERT = "INSERT INTO T_貸借対照表 " _
                                             & "(DNo, 貸方科目, 貸方金額) VALUES (" _
                                             & CC.ApoStr(DNo) & ", " & bsKeysFNR(i - countFR) _
                                             & ")"
                    End If
                    Using insCommand As New OleDbCommand(strINSERT, _cn)
                        insCommand.ExecuteNonQuery()
                    End Using
                Next
            End If
            ' On error only the form is re-enabled and the message shown. CreateTable then closes
            ' _cn.
            Return True

        Catch ex As System.Exception
            CC.FormEnabled(Me)
            CC.ShowCatchMsg(F_NAME, currentMethod, ex)
            Return False
        End Try
    End Function
#End Region
#Region "損益計算書作成 ----------------------------------------------------"
    ''' <summary>
    ''' Builds the income statement as one ordered list: income rows, the income total, expense
    ''' rows, the expense total, then the profit row. Each row gets its own DNo.
    ''' </summary>
    Private Function PutIntoPL() As Boolean
        Dim currentMethod As String = (New System.Diagnostics.StackFrame(0)).GetMethod().Name
        Try
            Dim rowCount As Integer = 0
            Dim plKeys As New List(Of String)
            Dim DNo As String = String.Empty
            Dim amount As Decimal
            Dim totalInc As Decimal = 0
            ' A Decimal local in VB starts at 0, so this sum begins at zero like totalInc.
            Dim totalExp As Decimal

            Dim strSelect1 As String = "SELECT 科目, 金額 " _
                                         & "FROM V_精算表 WHERE 年度 = @year1 AND 種類 = '収入'" _
                                         & " ORDER BY 科目C"
            Using da1 As New OleDbDataAdapter(strSelect1, _cn)
                da1.SelectCommand.Parameters.AddWithValue("@year1", _year)
                Dim dt1 As New DataTable
                da1.Fill(dt1)
                If dt1.Rows.Count > 0 Then
                    For i As Integer = 0 To dt1.Rows.Count - 1
                        rowCount += 1
                        ' rowCount counts the rows added so far and doubles as the DNo number, so
                        ' DNo follows list order.
                        DNo = _year & CC.PadLeft0(rowCount.ToString, LEN_DNO)
                        amount = Convert.ToDecimal(dt1.Rows(i).Item("金額"))
                        totalInc += amount
                        plKeys.Add(CC.ApoStr(DNo) _
                                   & ", '収　　入', " _
                                   & CC.ApoStr(dt1.Rows(i).Item("科目").ToString) _
                                   & ", " & amount.ToString)
                    Next
                End If
            End Using
            ' The income total row is added even when there are no income rows, with a total of 0.
            rowCount += 1
            DNo = _year & CC.PadLeft0(rowCount.ToString, LEN_DNO)
            plKeys.Add(CC.ApoStr(DNo) & ", '収　　入', " & "'収入計', " & totalInc.ToString)

            Dim strSelect2 As String = "SELECT 科目, 金額 " _
                                         & "FROM V_精算表 WHERE 年度 = @year2 AND 種類 = '経費'" _
                                         & " AND 科目C <> @code2 " _
                                         & "ORDER BY 科目C"
            Using da2 As New OleDbDataAdapter(strSelect2, _cn)
                da2.SelectCommand.Parameters.AddWithValue("@year2", _year)
                ' The expense query leaves out the account with code CC.AcCodeShokuti. @year2 is
                ' added before @code2, matching their order in the SQL.
                da2.SelectCommand.Parameters.AddWithValue("@code2", CC.AcCodeShokuti)
                Dim dt2 As New DataTable
                da2.Fill(dt2)
                If dt2.Rows.Count > 0 Then
                    For i As Integer = 0 To dt2.Rows.Count - 1
                        rowCount += 1
                        DNo = _year & CC.PadLeft0(rowCount.ToString, LEN_DNO)
                        amount = Convert.ToDecimal(dt2.Rows(i).Item("金額"))
                        totalExp += amount
                        plKeys.Add(CC.ApoStr(DNo) _
                                   & ", '経　　費', " _
                                   & CC.ApoStr(dt2.Rows(i).Item("科目").ToString) _
                                   & ", " & amount.ToString)
                    Next
                End If
            End Using
            rowCount += 1
            DNo = _year & CC.PadLeft0(rowCount.ToString, LEN_DNO)
            plKeys.Add(CC.ApoStr(DNo) & ", '経　　費', " & "'経費計', " & totalExp.ToString)

            ' For example, 2 income rows and 3 expense rows give DNo 1-2 for income, 3 for the
            ' income total, 4-6 for expenses, 7 for the expense total and 8 for profit. rowCount
            ' ends at 8, equal to plKeys.Count.
            Dim profit As Decimal = totalInc - totalExp
            rowCount += 1
            DNo = _year & CC.PadLeft0(rowCount.ToString, LEN_DNO)
            ' The profit row has an empty 科目2 and holds income total minus expense total, which
            ' can be negative.
            plKeys.Add(CC.ApoStr(DNo) & ", '所得金額', '', " & profit.ToString)

            ' Runs to rowCount - 1 because rowCount equals the number of entries in plKeys.
            For i As Integer = 0 To rowCount - 1
                Dim strINSERT As String = "INSERT INTO T_損益計算書 " _
                                            & "(DNo, 科目1, 科目2, 金額) VALUES (" _
                                            & plKeys(i) _
                                            & ")"
                Using insCommand As New OleDbCommand(strINSERT, _cn)
                    insCommand.ExecuteNonQuery()
                End Using
            Next
            Return True

        Catch ex As System.Exception
            CC.FormEnabled(Me)
            CC.ShowCatchMsg(F_NAME, currentMethod, ex)
            Return False
        End Try
    End Function
#End Region
#Region "月別売上テーブル作成 ----------------------------------------------"
    ''' <summary>
    ''' Net sales for each month 1 to 12 are the credit sums on CC.AcCodeSales minus the debit sums
    ''' on it, inserted as one row per month. A year total row follows.
    ''' </summary>
    Private Function PutIntoSales() As Boolean
        Dim currentMethod As String = (New System.Diagnostics.StackFrame(0)).GetMethod().Name
        Try
            Dim totalOnYear As Decimal = 0
            For month As Integer = 1 To 12
                ' yearMonth is the year text followed by the month from CC.PadLeft0 at width 2.
                ' LIKE yearMonth & "%" matches journal 年月日 values that start with it.
                Dim yearMonth As String = _year & CC.PadLeft0(month.ToString, 2)
                Dim amount As Decimal = 0

                Dim strSelect1 As String = "SELECT SUM(金額) AS 貸方 " _
                                               & "FROM T_仕訳帳 " _
                                               & "WHERE 年月日 LIKE @ym1" _
                                               & " AND 貸方C = @code1"

                Using da1 As New OleDbDataAdapter(strSelect1, _cn)
                    da1.SelectCommand.Parameters.AddWithValue("@ym1", yearMonth & "%")
                    da1.SelectCommand.Parameters.AddWithValue("@code1", CC.AcCodeSales)
                    Dim dt1 As New DataTable
                    da1.Fill(dt1)
                    ' SUM over no matching rows still returns one row whose value is DBNull, hence
                    ' the null check. A month with no entries adds 0.
                    If dt1.Rows.Count > 0 Then
                        For i As Integer = 0 To dt1.Rows.Count - 1
                            If Not DBNull.Value.Equals(dt1.Rows(i).Item("貸方")) Then
                                amount += Convert.ToDecimal(dt1.Rows(i).Item("貸方"))
                            End If
                        Next
                    End If
                End Using

                Dim strSelect2 As String = "SELECT SUM(金額) AS 借方 " _
                                               & "FROM T_仕訳帳 " _
                                               & "WHERE 年月日 LIKE @ym2" _
                                               & " AND 借方C = @code2"

                Using da2 As New OleDbDataAdapter(strSelect2, _cn)
                    da2.SelectCommand.Parameters.AddWithValue("@ym2", yearMonth & "%")
                    da2.SelectCommand.Parameters.AddWithValue("@code2", CC.AcCodeSales)
                    Dim dt2 As New DataTable
                    da2.Fill(dt2)
                    If dt2.Rows.Count > 0 Then
                        For i As Integer = 0 To dt2.Rows.Count - 1
                            If Not DBNull.Value.Equals(dt2.Rows(i).Item("借方")) Then
                                ' Debit entries on the sales account reduce the month's amount.
                                ' For example, credits 500,000 and debits 20,000 give 480,000.
                                amount -= Convert.ToDecimal(dt2.Rows(i).Item("借方"))
                            End If
                        Next
                    End If
                End Using

                Dim strINSERT As String = "INSERT INTO T_月別売上 " _
                                           & "(DNo, 月, 金額) " _
                                           & "VALUES " _
                                           & "(@dno3, @month3, @yen3)"
                Using insCommand As New OleDbCommand(strINSERT, _cn)
                    ' The month DNo uses width LEN_DNO, the same length as the "013" suffix of the
                    ' total row, so with three-character months ORDER BY DNo puts the total after
                    ' the twelfth month.
                    insCommand.Parameters.AddWithValue("@dno3", _year & CC.PadLeft0(month.ToString, LEN_DNO))
                    insCommand.Parameters.AddWithValue("@month3", month.ToString)
                    insCommand.Parameters.AddWithValue("@yen3", amount)
                    insCommand.ExecuteNonQuery()
                End Using

                totalOnYear += amount
            Next

            Dim strINSERT2 As String = "INSERT INTO T_月別売上 " _
                                          & "(DNo, 月, 金額) " _
                                          & "VALUES " _
                                          & "(@dno4, @month4, @yen4)"
            Using insertCommand As New OleDbCommand(strINSERT2, _cn)
                ' The total row uses the fixed suffix "013" and the text 計 in the 月 column instead
                ' of a month number.
                insertCommand.Parameters.AddWithValue("@dno4", _year & "013")
                insertCommand.Parameters.AddWithValue("@month4", "計")
                insertCommand.Parameters.AddWithValue("@yen4", totalOnYear)
                insertCommand.ExecuteNonQuery()
            End Using

            Return True

        Catch ex As System.Exception
            CC.FormEnabled(Me)
            CC.ShowCatchMsg(F_NAME, currentMethod, ex)
            Return False
        End Try
    End Function
#End Region
#Region "コンボボックス用データ作成 ----------------------------------------"
    Private Sub FillCbxYear()
        Dim currentMethod As String = (New System.Diagnostics.StackFrame(0)).GetMethod().Name
        Try
            ' Each year from CC.MinYear to CC.MaxYear is added as text, so the selected item's
            ' text can be used directly as _year.
            For year As Integer = CC.MinYear To CC.MaxYear
                cbxYear.Items.Add(year.ToString)
            Next
        Catch ex As Exception
            CC.ShowCatchMsg(F_NAME, currentMethod, ex)
        End Try
    End Sub
#End Region
#Region "フォーム初期処理 --------------------------------------------------"
    Private Sub InitializeForm()
        Dim currentMethod As String = (New System.Diagnostics.StackFrame(0)).GetMethod().Name
        Try
            chkCreate.Checked = False
            FillCbxYear()
            ' Preselects the current year by text. lblTitle is hidden after the Try so that it is
            ' hidden even when this step fails.
            cbxYear.Text = Year(Now).ToString
        Catch ex As Exception
            CC.ShowCatchMsg(F_NAME, currentMethod, ex)
        End Try
        lblTitle.Visible = False
    End Sub
#End Region
#Region "EXCEL 印刷 --------------------------------------------------------"
    ''' <summary>
    ''' Picks the loaded table and template for vtabletype and copies the template to a new output
    ''' file with SaveAs. It then fills and prints the first worksheet, saves and closes the output,
    ''' and quits Excel.
    ''' </summary>
    Private Sub PrintTable(ByVal vtitle As String, ByVal vtabletype As TableType)
        Dim currentMethod As String = (New System.Diagnostics.StackFrame(0)).GetMethod().Name

        Dim dt As DataTable
        Dim tempFile As String = String.Empty
        Dim outFile As String = String.Empty
        Select Case vtabletype
            Case TableType.BS
                dt = _dt1
                tempFile = "貸借対照表原紙.xls"
                outFile = "貸借対照表.xls"
            Case TableType.PL
                dt = _dt2
                tempFile = "損益計算書原紙.xls"
                outFile = "損益計算書.xls"
            Case Else
                dt = _dt3
                tempFile = "月別売上表原紙.xls"
                outFile = "月別売上表.xls"
        End Select
        ' Both paths join CC.FILE_FOLDER and the file name directly, so the folder text has to end
        ' with its separator to name files inside it.
        Dim outputFile As String = CC.FILE_FOLDER & outFile
        Dim sourceFile As String = CC.FILE_FOLDER & tempFile

        ' Without the template nothing is opened and Excel is not started.
        If Not File.Exists(sourceFile) Then
            CC.ShowMsg("[" & sourceFile & "]が見つかりません。", CC.MSG_EXC)
            Exit Sub
        End If

        Dim app As Excel.Application
        app = New Excel.ApplicationClass
        Dim activeBook As Excel.Workbook
        Dim activeSheet As Excel.Worksheet

        Try
            app.Visible = False
            Try
                ' A failed open is reported as the template being held open, and Excel is quit
                ' before returning.
                app.Workbooks.Open(sourceFile)
            Catch ex As Exception
                app.Quit()
                app = Nothing
                CC.ShowMsg("[" & tempFile & "]を閉じてください。", CC.MSG_EXC)
                Exit Sub
            End Try

            ' Alerts are off during SaveAs, so an existing output file is replaced without Excel
            ' asking. Later saves go to the new name and leave the template unchanged.
            app.DisplayAlerts = False
            activeBook = app.ActiveWorkbook
            Try
                activeBook.SaveAs(outputFile)
            Catch ex As Exception
                activeBook.Close()
                activeBook = Nothing
                app.Quit()
                app = Nothing
                CC.ShowMsg("[" & outFile & "]を閉じてください。", CC.MSG_EXC)
                Exit Sub
            End Try

            app.DisplayAlerts = True
            ' Only the first worksheet is filled.
            activeSheet = activeBook.Worksheets.Item(1)
            With activeSheet
                Select Case vtabletype
                    Case TableType.BS
                        .Cells(3, "A") = vtitle

                        ' Balance sheet data starts at row 6 with the title in A3. The income
                        ' statement starts at row 5 with the title in A3, and monthly sales at row
                        ' 5 with the title in A2.
                        Dim startRow As Integer = 6
                        Dim rowCount As Integer = 6
                        If dt.Rows.Count > 0 Then
                            For i As Integer = 0 To dt.Rows.Count - 1
                                rowCount = i + startRow
                                .Cells(rowCount, "A") = dt.Rows(i).Item("借方科目")
                                .Cells(rowCount, "B") = dt.Rows(i).Item("借方金額")
                                .Cells(rowCount, "C") = dt.Rows(i).Item("貸方科目")
                                .Cells(rowCount, "D") = dt.Rows(i).Item("貸方金額")
                            Next
                        End If
                        ' rowCount ends as the last data row, so the border covers the written
                        ' rows. With an empty table it stays at startRow and only that one row
                        ' gets borders.
                        .Range(.Cells(startRow, "A"), .Cells(rowCount, "D")).Borders.LineStyle = Excel.XlLineStyle.xlContinuous

                    Case TableType.PL
                        .Cells(3, "A") = vtitle

                        Dim startRow As Integer = 5
                        Dim rowCount As Integer = startRow
                        If dt.Rows.Count > 0 Then
                            For i As Integer = 0 To dt.Rows.Count - 1
                                rowCount = i + startRow
                                .Cells(rowCount, "A") = dt.Rows(i).Item("種類")
                                .Cells(rowCount, "B") = dt.Rows(i).Item("科目")
                                .Cells(rowCount, "C") = dt.Rows(i).Item("金額")
                            Next
                        End If
                        .Range(.Cells(startRow, "A"), .Cells(rowCount, "C")).Borders.LineStyle = Excel.XlLineStyle.xlContinuous

                    Case Else ''月別売上表
                        .Cells(2, "A") = vtitle

                        Dim startRow As Integer = 5
                        Dim rowCount As Integer = startRow
                        If dt.Rows.Count > 0 Then
                            For i As Integer = 0 To dt.Rows.Count - 1
                                rowCount = i + startRow
                                .Cells(rowCount, "A") = dt.Rows(i).Item("月")
                                .Cells(rowCount, "B") = dt.Rows(i).Item("金額")
                            Next
                        End If
                        .Range(.Cells(startRow, "A"), .Cells(rowCount, "B")).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
                End Select

                ' The sheet is printed before the workbook is saved, so the saved output file
                ' holds the same values as the printout.
                .PrintOut()
            End With
            activeSheet = Nothing
            app.DisplayAlerts = False
            ' Saved with alerts off, then closed, and Excel is quit.
            activeBook.Save()
            activeBook.Close()
            activeBook = Nothing
            app.DisplayAlerts = True
            app.Quit()
            app = Nothing

            CC.ShowMsg("印刷を終了しました。", CC.MSG_INF)
        Catch ex As Exception
            ' On a later error, every open workbook is closed with alerts off so Excel does not
            ' ask about changes, and then Excel quits.
            app.DisplayAlerts = False
            For Each sourceBook As Excel.Workbook In app.Workbooks
                sourceBook.Close()
            Next
            app.DisplayAlerts = True
            app.Quit()
            app = Nothing
            CC.ShowCatchMsg(F_NAME, currentMethod, ex)
        End Try
    End Sub
#End Region
#Region "ラジオボタン押下処理 ----------------------------------------------"
    ''' <summary>
    ''' Binds the grid to the table for _tabletype and sets widths, right alignment and the #,##0
    ''' format for amounts, which shows thousands separators and no decimals. It also sets the
    ''' on-screen heading and _title for printing, then enables print.
    ''' </summary>
    Private Sub RBtnChangedEvent()
        Dim currentMethod As String = (New System.Diagnostics.StackFrame(0)).GetMethod().Name
        Try
            ' Clearing DataSource first drops the previous table's columns before the new table is
            ' bound.
            grdView.DataSource = Nothing
            lblTitle.Visible = True
            grdView.Visible = True
            Select Case _tabletype
                Case TableType.BS
                    With grdView
                        .DataSource = _dt1

                        .Columns("借方科目").Width = 120

                        .Columns("借方金額").Width = 110
                        .Columns("借方金額").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .Columns("借方金額").DefaultCellStyle.Format = "#,##0"

                        .Columns("貸方科目").Width = 120

                        .Columns("貸方金額").Width = 110
                        .Columns("貸方金額").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .Columns("貸方金額").DefaultCellStyle.Format = "#,##0"
                    End With
                    lblTitle.Text = "貸 借 対 照 表"
                    ' _title is the period text PrintTable writes into the sheet: the year end for
                    ' the balance sheet and the whole year for the income statement.
                    _title = _year & "/12/31" & "現在"
                Case TableType.PL
                    With grdView
                        .DataSource = _dt2

                        .Columns("種類").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                        .Columns("科目").Width = 180

                        .Columns("金額").Width = 180
                        .Columns("金額").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .Columns("金額").DefaultCellStyle.Format = "#,##0"
                    End With
                    lblTitle.Text = "損 益 計 算 書"
                    _title = _year & "/1/1 ～ " & _year & "/12/31"
                Case Else
                    With grdView
                        .DataSource = _dt3

                        .Columns("月").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                        .Columns("金額").Width = 360
                        .Columns("金額").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .Columns("金額").DefaultCellStyle.Format = "#,##0"
                    End With
                    lblTitle.Text = "月 別 売 上 金 額"
                    _title = _year & "年度" & " 月 別 売 上 金 額"
            End Select
            ' CC.SetGridProperty is applied after binding, once the columns exist.
            CC.SetGridProperty(grdView)
            btnPrint.Enabled = True
        Catch ex As Exception
            CC.ShowCatchMsg(F_NAME, currentMethod, ex)
        End Try
    End Sub
#End Region
End Class
