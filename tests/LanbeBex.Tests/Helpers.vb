Imports System.IO
Imports System.Reflection
Imports Mono.Data.Sqlite

''' <summary>
''' Test helpers: a fresh database from Files/MyAccount.sql before each test, the program's message
''' boxes answered (OK unless a test queued Cancel) and recorded, and open screens closed after.
''' </summary>
Public MustInherit Class FormTest

    ''' <summary>
    ''' Shared, so the timer handler and the tests see the same lists; SetUp clears them before each
    ''' test.
    ''' </summary>
    Protected Shared ReadOnly Messages As New List(Of String)
    ''' <summary>
    ''' Only OK/Cancel boxes take answers, one each in order; other boxes, or any box once the queue
    ''' is empty, get OK.
    ''' </summary>
    Protected Shared ReadOnly Answers As New Queue(Of DialogResult)
    ''' <summary>Runs once for each other modal form that opens, from the message loop.</summary>
    Protected Shared OnDialog As Action(Of Form)
    ''' <summary>
    ''' Created once and never stopped, so it serves every test; its ticks run on the UI thread,
    ''' including while a modal dialog's message loop is running.
    ''' </summary>
    Private Shared _timer As Timer
    Private Shared ReadOnly _handled As New List(Of Form)
    ''' <summary>
    ''' The form class WinForms uses for a message box, found by its nested type name; its private
    ''' fields msgbox_text and msgbox_buttons are read below.
    ''' </summary>
    Private Shared ReadOnly _messageBoxType As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.MessageBox+MessageBoxForm")

    Protected Shared ReadOnly Property DbPath As String
        Get
            Return CC.FILE_FOLDER & CC.ACCESS_DB
        End Get
    End Property

    <SetUp>
    Public Sub ResetDatabase()
        Directory.CreateDirectory(Path.Combine(Windows.Forms.Application.StartupPath, "ErrLog"))
        ' Each test starts from a new SQLite file built from the schema script at the path the
        ' program opens.
        File.Delete(DbPath)
        Using cn As New SqliteConnection("Data Source=" & DbPath), cmd As New SqliteCommand(File.ReadAllText(CC.FILE_FOLDER & "MyAccount.sql"), cn)
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
        CC.CnSt = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DbPath & ";"
        CC.UpdateDB = False
        Messages.Clear()
        Answers.Clear()
        OnDialog = Nothing
        _handled.Clear()
        ' Runs the program's own settings load against the fresh database (it sets, for one,
        ' CC.AcCodeCash), and setup fails if it returns False.
        Assert.That(GetSettings(), Iz.True)
        If _timer Is Nothing Then
            _timer = New Timer With {.Interval = 20}
            AddHandler _timer.Tick, AddressOf AnswerDialogs
            _timer.Start()
        End If
    End Sub

    <TearDown>
    Public Sub CloseScreens()
        OnDialog = Nothing
        ' Copied with ToList because closing a form changes OpenForms; the menu is only hidden,
        ' since closing other screens may show it again.
        For Each f As Form In Windows.Forms.Application.OpenForms.Cast(Of Form).ToList()
            If Not TypeOf f Is F1000_Menu Then f.Close()
        Next
        Menu.Hide()
        ' Lets the closes and the hide finish before the next test starts.
        Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>M_Main's settings load, as the start runs it.</summary>
    Protected Shared Function GetSettings() As Boolean
        ' GetSettings is not public, so it is found and called by reflection.
        Dim main As Type = GetType(CC).Assembly.GetType("LanbeBex.M_Main")
        Return CBool(main.GetMethod("GetSettings", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, Nothing))
    End Function

    Protected Shared ReadOnly Property Menu As F1000_Menu
        Get
            Return Global.LanbeBex.My.MyProject.Forms.F1000_Menu
        End Get
    End Property

    Private Shared Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Windows.Forms.Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType() Is _messageBoxType Then
                ' A box already given a result but not yet closed is skipped, so its text is not
                ' recorded twice.
                If f.DialogResult <> DialogResult.None Then Continue For
                Messages.Add(CStr(_messageBoxType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                Dim buttons = CType(_messageBoxType.GetField("msgbox_buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), MessageBoxButtons)
                ' Setting DialogResult on a modal form ends its ShowDialog, which returns this
                ' result to the program.
                f.DialogResult = If(buttons = MessageBoxButtons.OKCancel AndAlso Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
            ElseIf f.Modal AndAlso OnDialog IsNot Nothing AndAlso Not _handled.Contains(f) Then
                ' _handled makes sure each modal form is passed to the handler only once across
                ' timer ticks.
                _handled.Add(f)
                Dim dialog As Form = f
                ' Form and handler are copied to locals, and BeginInvoke runs the handler after
                ' this tick returns, inside the dialog's own message loop.
                Dim handler As Action(Of Form) = OnDialog
                f.BeginInvoke(New MethodInvoker(Sub() handler(dialog)))
            End If
        Next
    End Sub

    ''' <summary>Shows a screen as the menu does and lets its load run.</summary>
    Protected Shared Function Open(Of T As {Form, New})() As T
        Dim f As New T
        f.Show()
        ' Lets the queued Load processing run before the test touches the controls.
        Windows.Forms.Application.DoEvents()
        Return f
    End Function

    ''' <summary>A click on a grid row, as the screens' grdView_Click handlers receive it.</summary>
    Protected Shared Sub ClickRow(ByVal grid As DataGridView, ByVal index As Integer)
        ' CurrentCell must be visible, so the row's first visible cell is used.
        grid.CurrentCell = grid.Rows(index).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
        grid.Rows(index).Selected = True
        ' OnClick is protected, so it is called by reflection to raise Click as a mouse click
        ' would.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {EventArgs.Empty})
    End Sub

    ''' <summary>What a print button sends to the printer (the Excel stand-in's standard output).</summary>
    Protected Shared Function Printed(ByVal print As Action) As String
        Dim saved As IO.TextWriter = Console.Out
        Dim paper As New IO.StringWriter
        ' Restored in Finally so later output goes back to the console even if print throws.
        Console.SetOut(paper)
        Try
            print()
        Finally
            Console.SetOut(saved)
        End Try
        Return paper.ToString
    End Function

    ''' <summary>Arranges or reads rows in the database; the values fill the ? marks in order.</summary>
    Protected Shared Function Query(ByVal sql As String, ByVal ParamArray values As Object()) As DataTable
        Using cn As New SqliteConnection("Data Source=" & DbPath), da As New SqliteDataAdapter(Command(sql, cn, values))
            Dim dt As New DataTable
            da.Fill(dt)
            Return dt
        End Using
    End Function

    Protected Shared Sub Exec(ByVal sql As String, ByVal ParamArray values As Object())
        Using cn As New SqliteConnection("Data Source=" & DbPath), cmd As SqliteCommand = Command(sql, cn, values)
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Function Command(ByVal sql As String, ByVal cn As SqliteConnection, ByVal values As Object()) As SqliteCommand
        Dim cmd As New SqliteCommand(sql, cn)
        For Each v As Object In values
            ' Nameless parameters bind to the ? marks by position.
            cmd.Parameters.Add(New SqliteParameter With {.Value = v})
        Next
        Return cmd
    End Function

    Protected Shared Function Scalar(ByVal sql As String, ByVal ParamArray values As Object()) As Object
        Dim dt As DataTable = Query(sql, values)
        ' Nothing when the query returns no rows, otherwise the first column of the first row.
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0)(0))
    End Function

    ''' <summary>A journal entry, as F3010 stores it.</summary>
    Protected Shared Sub AddEntry(ByVal itemNo As String, ByVal ymd As String, ByVal debit As String, ByVal credit As String, ByVal yen As Integer, Optional ByVal memo As String = "")
        Exec("INSERT INTO T_仕訳帳 (通番, 年月日, 借方C, 貸方C, 金額, 摘要) VALUES (?, ?, ?, ?, ?, ?)", itemNo, ymd, debit, credit, yen, memo)
    End Sub

    Protected Shared Sub AddAccount(ByVal code As String, ByVal name As String, ByVal type As String, ByVal decr As String)
        Exec("INSERT INTO T_科目マスタ (科目C, 科目, 種類, 借貸, Special) VALUES (?, ?, ?, ?, '')", code, name, type, decr)
    End Sub

End Class
