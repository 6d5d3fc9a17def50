' Shared helpers for a Windows Forms bookkeeping program. They cover yyyyMMdd date strings, digit
' checks, Shift_JIS byte-length trimming, grid and form setup, Enter-key navigation, message boxes
' and exception logging. Public shared fields such as the account codes, connection string, year
' range and update flag hold program-wide settings that other code sets and reads. Date2Ymd relies
' on PadLeft0, and Ymd2Date reads that same eight-character layout back. PadLeft0 and
' ValidateTBYen report bad input through ShowMsg, while ShowCatchMsg appends to a per-day log file
' before showing the exception.
Option Explicit On
Option Strict On


Imports System.Drawing	'フォントの位置計算のため
Imports System.Text.RegularExpressions
Imports System.Windows.Forms	'ＭＳｇＢｏｘのため


Public Class CC
    Public Const ACCESS_DB As String = "MyAccount.mdb"
    Public Shared AcCodeCash As String = String.Empty
    Public Shared AcCodeCommute As String = String.Empty
    Public Shared AcCodeProfitPY As String = String.Empty
    Public Shared AcCodeSales As String = String.Empty
    Public Shared AcCodeShokuti As String = String.Empty
    Public Const ACTYPE_FOR_COMMUTE As String = "交通費相手科目"
    'account.vbで使用。
    Public Shared CnSt As String = String.Empty
    ''' <summary>
    ''' Ymd2Date returns this on any failure, so callers compare the result against it rather than
    ''' catching an exception.
    ''' </summary>
    Public Shared ReadOnly ERR_DATE As Date = Date.MaxValue
    Private Const DEFBTN1 As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1
    Private Const DEFBTN2 As MessageBoxDefaultButton = MessageBoxDefaultButton.Button2
    Private Const BTN_OK As MessageBoxButtons = MessageBoxButtons.OK
    Public Const BTN_OKCANCEL As MessageBoxButtons = MessageBoxButtons.OKCancel
    Private Const ICON_ERR As MessageBoxIcon = MessageBoxIcon.Error
    Private Const ICON_EXC As MessageBoxIcon = MessageBoxIcon.Exclamation
    Private Const ICON_INF As MessageBoxIcon = MessageBoxIcon.Information
    Public Const ICON_QTN As MessageBoxIcon = MessageBoxIcon.Question
    Private Const MSG_ERROR As String = "エラー情報"
    Public Const MSG_ERR As String = "ERR"	'ShowMsg(,)
    Public Const MSG_EXC As String = "EXC"	'ShowMsg(,)
    Public Const MSG_INF As String = "INF"	'ShowMsg(,)
    Public Const MSG_TTL As String = "簡易会計"
    Private Const F_NAME As String = "Common"
    Public Shared CodeLenAccount As Integer = 4
    ''' <summary>
    ''' Code page 932 is Shift_JIS, used here for the error log's encoding.
    ''' </summary>
    Private Const ENCODE_SJIS As Integer = 932
    ''' <summary>
    ''' Ends with a backslash so a file name can be appended directly.
    ''' </summary>
    Public Shared ReadOnly FILE_FOLDER As String = Application.StartupPath & "\Files\"

    Public Shared DBSaveLimit As Integer = 30
    Public Shared MaxYear As Integer = 2030
    Public Shared MinYear As Integer = 2005
    Public Shared UpdateDB As Boolean = False
    Public Const RSLT_CANCEL As DialogResult = DialogResult.Cancel
    Public Const ITEMNUM_FIG As Integer = 5


    ''' <summary>
    ''' Wraps the value in single quotes as given, e.g. abc becomes 'abc'.
    ''' </summary>
    Public Shared Function ApoStr(ByVal vitem As String) As String
        Return "'" & vitem & "'"
    End Function

    ''' <summary>
    ''' Month and day are zero-padded to two digits while the year is not, so month 3 and day 5 give
    ''' "03" and "05" after the year.
    ''' </summary>
    Public Shared Function Date2Ymd(ByVal vdate As Date) As String
        Return vdate.Year.ToString & PadLeft0(vdate.Month.ToString, 2) & PadLeft0(vdate.Day.ToString, 2)
    End Function

    ''' <summary>
    ''' Returns the index of the first row whose cell in the named column, converted to text, equals
    ''' vdata, or -1 if none does. A Nothing cell value converts to an empty string.
    ''' </summary>
    Public Shared Function GridRowIndex(ByVal vdgv As DataGridView, ByVal vfield As String, ByVal vdata As String) As Integer
        Dim ix As Integer
        With vdgv
            For ix = 0 To .Rows.Count - 1
                If Convert.ToString(.Rows(ix).Cells(vfield).Value) = vdata Then
                    Exit For
                End If
            Next
            ' When no row matched, the For loop ran to completion, leaving ix one past the last
            ' index, equal to Rows.Count.
            If ix = .Rows.Count Then
                Return -1
            Else
                Return ix
            End If
        End With
    End Function

    ''' <summary>
    ''' True only for one or more ASCII digits 0-9; an empty string, a sign or a decimal point
    ''' fails.
    ''' </summary>
    Public Shared Function IsDigit(ByVal vnum As String) As Boolean
        If System.Text.RegularExpressions.Regex.IsMatch(vnum, "^[0-9]+$") Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Allows one leading + or -, then defers to IsDigit. "+" alone is rejected, and "--5" fails
    ''' because "-5" is not all digits.
    ''' </summary>
    Public Shared Function IsInteger(ByVal vdata As String) As Boolean
        Dim str As String
        str = vdata.Trim
        If str.Length = 0 Then Return False
        If str.Substring(0, 1) = "-" Or str.Substring(0, 1) = "+" Then
            If str.Length = 1 Then
                Return False
            Else
                str = str.Substring(1)
            End If
        End If
        Return IsDigit(str)
    End Function

    ''' <summary>
    ''' Gregorian leap rule: 2000 gives 29, 1900 gives 28 and 2024 gives 29. Any month not 2, 4, 6,
    ''' 9 or 11 returns 31, even an out-of-range one.
    ''' </summary>
    Public Shared Function MaxDay(ByVal vyear As Integer, ByVal vmonth As Integer) As Integer
        '戻り値；指定した年月の最後の日付
        If vmonth = 2 Then
            If vyear Mod 400 = 0 Then
                Return 29
            ElseIf vyear Mod 100 = 0 Then
                Return 28
            ElseIf vyear Mod 4 = 0 Then
                Return 29
            Else
                Return 28
            End If
        ElseIf vmonth = 4 Or vmonth = 6 Or vmonth = 9 Or vmonth = 11 Then
            Return 30
        End If
        Return 31
    End Function

    ''' <summary>
    ''' True when the user chooses Cancel. Closing an OKCancel box with Esc or the close button also
    ''' returns Cancel.
    ''' </summary>
    Public Shared Function MsgCanceled(ByVal vmsg As String) As Boolean
        'OKCancel対応。冗長だが便利なので。
        If MessageBox.Show(vmsg, MSG_TTL, BTN_OKCANCEL, ICON_QTN) = RSLT_CANCEL Then Return True
        Return False
    End Function

    ''' <summary>
    ''' With vDefCancel True, Cancel is the default button, so pressing Enter cancels.
    ''' </summary>
    Public Shared Function MsgCanceled(ByVal vmsg As String, ByVal vDefCancel As Boolean) As Boolean
        'OKCancel対応。冗長だが便利なので。
        If vDefCancel Then
            If MessageBox.Show(vmsg, MSG_TTL, BTN_OKCANCEL, ICON_QTN, DEFBTN2) = RSLT_CANCEL Then Return True
        Else
            If MessageBox.Show(vmsg, MSG_TTL, BTN_OKCANCEL, ICON_QTN, DEFBTN1) = RSLT_CANCEL Then Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' In Shift_JIS, ASCII and half-width katakana count 1 byte each, and full-width characters
    ''' count 2.
    ''' </summary>
    Public Shared Function NGetByteCount(ByVal vstr As String) As Integer
        Return System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(vstr)
    End Function

    ''' <summary>
    ''' Returns the longest prefix fitting vnum Shift_JIS bytes. For "aあb" with vnum 2, a brings the
    ''' total to 1 and あ to 3. vinclude False returns "a", and True returns "aあ", keeping the
    ''' character that overflows.
    ''' </summary>
    Public Shared Function NLeftB(ByVal vstr As String, ByVal vnum As Integer, ByVal vinclude As Boolean) As String
        Dim ix As Integer
        Dim wbc As Integer
        Dim kstr As String
        If vnum <= 0 Then
            Return String.Empty
        ElseIf vnum > NGetByteCount(vstr) Then
            Return vstr
        End If
        wbc = 0
        For ix = 0 To vstr.Length - 1
            kstr = vstr.Substring(ix, 1)
            wbc += NGetByteCount(kstr)
            ' An exact fit, including the whole string when vnum equals its byte count, returns
            ' here.
            If wbc = vnum Then
                Return vstr.Substring(0, ix + 1)
            ElseIf wbc > vnum Then
                ' A first character already too wide yields an empty string unless vinclude is
                ' set.
                If ix = 0 And Not vinclude Then
                    Return String.Empty
                ElseIf vinclude Then
                    Return vstr.Substring(0, ix + 1)
                Else
                    Return vstr.Substring(0, ix)
                End If
            End If
        Next
        Return vstr
    End Function

    ''' <summary>
    ''' vnum must be all digits and vdigit must be 2 to 9, otherwise the function shows a message
    ''' and returns "Err". Passing through Decimal drops leading zeros first, so "007" with 4 gives
    ''' "0007". Values longer than vdigit come back unpadded, e.g. "12345" with 2.
    ''' </summary>
    Public Shared Function PadLeft0(ByVal vnum As String, ByVal vdigit As Integer) As String
        Dim bdgt As Integer
        If Not IsDigit(vnum) Then
            MessageBox.Show("プログラムミス：" & vbCrLf & "gfPadLeft0関数の第1引数が、数字になっていません", _
                            String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return "Err"
        ElseIf vdigit < 2 Or vdigit > 9 Then
            ShowMsg("プログラムミス：" & vbCrLf & "gfPadLeft0関数の第2引数が、1以下、又は10以上になっています", MSG_EXC)
            Return "Err"
        End If
        Dim dnm As Decimal = Convert.ToDecimal(vnum)
        Dim str As String = dnm.ToString
        bdgt = str.Length
        If bdgt < vdigit Then
            For ix As Integer = bdgt + 1 To vdigit
                str = "0" & str
            Next
        End If
        Return str
    End Function

    ''' <summary>
    ''' Zero or a negative count gives an empty string.
    ''' </summary>
    Public Shared Function Space(ByVal vnum As Integer) As String
        Dim str As String = String.Empty
        If vnum > 0 Then
            For ix As Integer = 0 To vnum - 1
                str &= " "
            Next
        End If
        Return str
    End Function

    ''' <summary>
    ''' Reads the first eight characters as yyyyMMdd and ignores any extra characters. A short
    ''' string, non-digits or an impossible date such as month 13 throws inside the Try and yields
    ''' ERR_DATE.
    ''' </summary>
    Public Shared Function Ymd2Date(ByVal vymd As String) As Date
        '戻り値；エラー発生時「ERR_DATE」
        Dim vyear, vmonth, vday As Integer
        Try
            vyear = Integer.Parse(vymd.Substring(0, 4))
            vmonth = Integer.Parse(vymd.Substring(4, 2))
            vday = Integer.Parse(vymd.Substring(6, 2))
            Return New Date(vyear, vmonth, vday)
        Catch ex As Exception
            Return ERR_DATE
        End Try
    End Function

    ''' <summary>
    ''' Meant for a KeyDown handler: Enter moves focus to the next control and Shift+Enter to the
    ''' previous one, wrapping and entering nested containers. Ctrl+Enter is left alone. The Shift
    ''' test is exact, so Shift+Alt+Enter moves forward.
    ''' </summary>
    Public Shared Sub CtrlKeyDown(ByVal vform As Form, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter AndAlso Not e.Control Then
            Dim vnext As Boolean
            If e.Modifiers = Keys.Shift Then
                vnext = False
            Else
                vnext = True
            End If
            e.SuppressKeyPress = True   'ビープ音を消すため。
            vform.SelectNextControl(vform.ActiveControl, vnext, True, True, True)
        End If
    End Sub

    ''' <summary>
    ''' Pair with FormEnabled around long work; the wait cursor shows while the form ignores input.
    ''' </summary>
    Public Shared Sub FormDisabled(ByVal vform As Form)
        vform.Enabled = False
        vform.Cursor = Cursors.WaitCursor
    End Sub

    Public Shared Sub FormEnabled(ByVal vform As Form)
        ' The cursor is reset before input is re-enabled.
        vform.Cursor = Cursors.Default
        vform.Enabled = True
    End Sub

    Public Shared Sub RemoveNewLine(ByVal vtb As TextBox)
        'テキストボックスの改行を消去する
        Dim wstr As String
        ' Removes CRLF pairs only; a lone CR or LF stays.
        wstr = vtb.Text.Replace(ControlChars.CrLf, String.Empty)
        vtb.Text = wstr
    End Sub

    ''' <summary>
    ''' Centers the form horizontally on the primary screen and places it above vertical center.
    ''' With a 1080-pixel-high screen and a 380-pixel form, Top = 700 / 3.5 = 200.
    ''' </summary>
    Public Shared Sub SetForm(ByVal oform As Form)
        'フォームを画面中央に配置する。
        Dim bounds As Rectangle
        bounds = Screen.PrimaryScreen.Bounds
        oform.Left = (bounds.Width - oform.Width) \ 2
        oform.Top = CInt((bounds.Height - oform.Height) / 3.5)
    End Sub

    ''' <summary>
    ''' Makes the grid read-only, single-select and row-selecting.
    ''' </summary>
    Public Shared Sub SetGridProperty(ByVal vgrid As DataGridView)
        With vgrid
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False
            .ColumnHeadersHeight = 25
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersDefaultCellStyle.Font = New Font("ＭＳ ゴシック", 12, FontStyle.Bold)
            .DefaultCellStyle.Font = New Font("ＭＳ ゴシック", 12, FontStyle.Bold)
            .MultiSelect = False
            .ReadOnly = True
            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            Dim ix As Integer
            ' Only columns present at call time become unsortable, so call this after the columns
            ' are added.
            For ix = 0 To .Columns.Count - 1
                .Columns(ix).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            .TabStop = False
            .EnableHeadersVisualStyles = False
        End With
    End Sub

    ''' <summary>
    ''' Appends a line of time, [file]_[method] and the exception text to ErrLog\Err_yyyyMMdd.log
    ''' beside the executable, then shows the same details. A new file is created for each day.
    ''' </summary>
    Public Shared Sub ShowCatchMsg(ByVal vFName As String, ByVal vmethod As String, ByVal vex As Exception)
        'Catchメッセージを表示してエラーログを記録する。
        Dim wstr, wpath As String
        Dim wtoday As String = Date.Now.ToString("yyyyMMdd")
        Dim txt As System.IO.StreamWriter
        '今日のエラーログのファイルにエラー内容を追加して書き込みたい場合
        '一度ファイルを開き、読み込みと書き込みをしてからまた閉じる必要がある。
        wstr = Now.ToLongTimeString & ", [" + vFName + "]_[" + vmethod + "], " + vex.ToString
        wpath = Application.StartupPath
        If Not wpath.EndsWith("\") Then
            wpath &= "\"
        End If
        txt = New System.IO.StreamWriter(wpath + "ErrLog\Err_" + wtoday + ".log", True, System.Text.Encoding.GetEncoding(ENCODE_SJIS))
        txt.WriteLine(wstr)
        txt.Close()
        wstr = "[" + vFName + "]_[" + vmethod + "]" + vbCrLf + vex.ToString
        MessageBox.Show(wstr, MSG_ERROR, BTN_OK, ICON_EXC)
    End Sub

    ''' <summary>
    ''' Any mode other than MSG_INF or MSG_ERR, including MSG_EXC, shows the exclamation icon.
    ''' </summary>
    Public Shared Sub ShowMsg(ByVal vmsg As String, ByVal vmode As String)
        If vmode = MSG_INF Then
            MessageBox.Show(vmsg, MSG_TTL, BTN_OK, ICON_INF)
        ElseIf vmode = MSG_ERR Then
            MessageBox.Show(vmsg, MSG_TTL, BTN_OK, ICON_ERR)
        Else
            MessageBox.Show(vmsg, MSG_TTL, BTN_OK, ICON_EXC)
        End If

    End Sub

    ''' <summary>
    ''' Strips half- and full-width spaces and commas, requires an optional sign followed by digits,
    ''' and rewrites the text with thousands separators, e.g. "12 345" becomes "12,345". If nothing
    ''' remains after stripping, the text is left as typed.
    ''' </summary>
    Public Shared Sub ValidateTBYen(ByVal vtb As TextBox)
        Dim wnum As Decimal
        Dim wstr As String
        Try
            wstr = vtb.Text.Trim
            wstr = wstr.Replace(" ", "").Replace("　", "")
            wstr = wstr.Replace(",", "")
            If wstr.Length > 0 Then
                If Not IsInteger(wstr) Then
                    ' The box stays red while the modal message is open, then returns to white
                    ' with its text selected for re-entry.
                    vtb.BackColor = Color.Red
                    ShowMsg("金額を整数で入力してください。", MSG_EXC)
                    vtb.BackColor = Color.White
                    vtb.Focus()
                    vtb.SelectAll()
                    Exit Sub
                End If
                wnum = Convert.ToDecimal(wstr)
                vtb.Text = wnum.ToString("#,##0")
            End If
        Catch ex As Exception
            vtb.BackColor = Color.Red
            ShowMsg("金額欄が不適切です。", MSG_EXC)
            vtb.BackColor = Color.White
            vtb.Focus()
            vtb.SelectAll()
        End Try
    End Sub

End Class
