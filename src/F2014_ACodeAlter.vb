' Renames one account code in T_科目マスタ from a small dialog. Before showing it, the caller sets the
' position, current code and account name through the properties. Form_Load moves the code into
' the label and clears Code. On Alter, the new code is checked against existing rows, the user
' confirms, the row is updated, and any special code held in CC is moved to the new value. Code is
' set to the new code only after all of that succeeds, so it stays empty when the user backs out
' or an error occurs.
Imports System.ComponentModel
Imports System.Data.OleDb

Public Class F2014_ACodeAlter

    Private Const F_NAME As String = "ACodeAlter"

    Dim _pleft, _ptop As Integer
    Dim _code, _complement, _aname As String

#Region "プロパティ"

    Public WriteOnly Property ParentLeft() As Integer
        Set(ByVal value As Integer)
            _pleft = value
        End Set
    End Property
    Public WriteOnly Property ParentTop() As Integer
        Set(ByVal value As Integer)
            _ptop = value
        End Set
    End Property

    Public WriteOnly Property Complement() As String
        Set(ByVal value As String)
            _complement = value
        End Set
    End Property

    Public WriteOnly Property AccountName() As String
        Set(ByVal value As String)
            _aname = value
        End Set
    End Property

    ''' <summary>
    ''' The caller sets this to the old code before showing the form and reads it afterwards; an
    ''' empty value means no change was made.
    ''' </summary>
    Public Property Code() As String
        Get
            Return _code
        End Get
        Set(ByVal Value As String)
            _code = Value
        End Set
    End Property

#End Region

    Private Sub btnAlter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAlter.Click
        'フォーム名・メソッド名取得
        Dim formId As String = New StackFrame(0).GetMethod().Name

        Try
            ' Disabled first so that a repeated click can't start a second update while this one
            ' runs.
            btnAlter.Enabled = False
            Dim vcode_new As String = txtNewCode.Text.Trim
            ' Taken from the label rather than from _code, because Form_Load has already cleared
            ' _code.
            Dim vcode_old As String = Me.lblOldCode.Text
            Dim msg As String = String.Empty
            'データベース接続
            Using cn As New OleDbConnection(CC.CnSt)
                cn.Open()
                '新コード重複チェック
                Dim sqlStr As String = "SELECT 科目 FROM T_科目マスタ WHERE 科目C = @newcode"
                Using da As New OleDbDataAdapter(sqlStr, cn)
                    da.SelectCommand.Parameters.AddWithValue("@newcode", vcode_new)
                    Dim dt As New DataTable
                    da.Fill(dt)
                    ' Any row already holding the new code stops the change before the UPDATE, so
                    ' no two rows end up sharing a code through this form.
                    If dt.Rows.Count > 0 Then
                        ' The red colour shows only while the modal message is open, then is
                        ' reset.
                        txtNewCode.BackColor = Color.Red
                        msg = "コード [" & vcode_new & "] は現在使われています。"
                        cn.Close()
                        CC.ShowMsg(msg, CC.MSG_EXC)
                        txtNewCode.BackColor = Color.White
                        txtNewCode.Focus()
                        Exit Sub
                    End If
                End Using
                msg = "現コード [" & vcode_old & "] を 新コード [" & vcode_new & "] に変更します。"
                ' If the user declines, the form stays open with the entry selected for retyping.
                If CC.MsgCanceled(msg) Then
                    cn.Close()
                    btnAlter.Enabled = True
                    txtNewCode.Focus()
                    txtNewCode.SelectAll()
                    Exit Sub
                End If
                sqlStr = "UPDATE T_科目マスタ SET 科目C = @newcode2 WHERE 科目C = @oldcode2"
                'UPDATE T_科目マスタ
                Using cmd As New OleDbCommand(sqlStr, cn)
                    ' OleDb binds parameters by position, not by name, so the new code must be
                    ' added before the old to match SET then WHERE.
                    cmd.Parameters.AddWithValue("@newcode2", vcode_new)
                    cmd.Parameters.AddWithValue("@oldcode2", vcode_old)
                    cmd.ExecuteNonQuery()
                End Using
                cn.Close()
            End Using

            '変更チェック
            CheckSpecialCode(vcode_old, vcode_new)

            CC.ShowMsg("コード変更を終了しました。", CC.MSG_INF)

            ' UpdateDB tells the caller that the master changed; _code is assigned only after the
            ' update and remap succeed.
            CC.UpdateDB = True
            _code = vcode_new
            Me.Close()

        Catch ex As Exception
            ' A failure at any step is reported here, the form stays open and _code stays empty.
            CC.ShowCatchMsg(F_NAME, formId, ex)
        End Try

    End Sub

    Private Sub btnBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Me.Close()
    End Sub

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = _ptop
        Me.Left = _pleft
        Me.lblOldCode.Text = _code
        _code = String.Empty
        Me.lblName.Text = _aname
        ' MaxLength stops typing beyond the account code length.
        Me.txtNewCode.MaxLength = CC.CodeLenAccount
    End Sub

    Private Sub txtNewCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNewCode.Enter
        Me.txtNewCode.SelectAll()
    End Sub

    Private Sub txtNewCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNewCode.KeyDown
        CC.CtrlKeyDown(Me, e)
    End Sub

    Private Sub txtNewCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNewCode.TextChanged
        ' With a length of 4, for example, "123" leaves Alter disabled and "1234" enables it.
        If Me.txtNewCode.Text.Trim.Length = CC.CodeLenAccount Then
            Me.btnAlter.Enabled = True
        Else
            Me.btnAlter.Enabled = False
        End If
    End Sub

    'Text_Validating
    Private Sub txtNewCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtNewCode.Validating
        '「戻る」クリック時(編集キャンバセルor編集完了:前画面へ)
        If Me.ActiveControl Is Me.btnBack Then Exit Sub
        Dim vcode As String = Me.txtNewCode.Text.Trim
        ' Both a non-digit entry and a wrong length cancel the focus change, keeping the cursor in
        ' the box.
        If Not CC.IsDigit(vcode) Or vcode.Length <> CC.CodeLenAccount Then
            Dim msg As String = "科目コードは、" & CC.CodeLenAccount.ToString & "桁の整数で入力してください。"
            CC.ShowMsg(msg, CC.MSG_EXC)
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Keeps each CC special-code setting pointing at the renamed account; Select Case updates only
    ''' the first matching setting, so if two share the old code, only the one listed first moves.
    ''' </summary>
    Private Sub CheckSpecialCode(ByVal vold As String, ByVal vnew As String)
        Select Case vold
            Case CC.AcCodeCash
                CC.AcCodeCash = vnew
            Case CC.AcCodeCommute
                CC.AcCodeCommute = vnew
            Case CC.AcCodeProfitPY
                CC.AcCodeProfitPY = vnew
            Case CC.AcCodeSales
                CC.AcCodeSales = vnew
            Case CC.AcCodeShokuti
                CC.AcCodeShokuti = vnew
        End Select
    End Sub

End Class
