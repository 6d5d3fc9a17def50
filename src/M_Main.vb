' Application entry point that runs a fixed sequence of startup checks before showing the main
' menu. A named mutex keeps a second instance from starting. Then the database file must exist, a
' Jet connection string is stored in CC.CnSt, a test connection must open, and GetSettings must
' load the special account codes from the account master. Any failed check shows a message and
' ends the process with End. Only when all checks pass is the ErrLog folder ensured and F1000_Menu
' run, with the mutex held for the whole run.
Imports System.Data.OleDb
Imports System.IO
Imports System.Threading

Module M_Main

#Region "定数定義"
    '実行時変換の科目名称
    Private Const SP_CASH As String = "CASH"            '現金
    Private Const SP_COMMUTE As String = "COMMUTE"      '旅費交通費
    Private Const SP_PROFIT As String = "PROFIT"        '前期所得
    Private Const SP_SALES As String = "SALES"          '売上
    Private Const SP_SHOKUTI As String = "SHOKUTI"      '諸口
#End Region

    <STAThread()> _
    Public Sub Main()
        '-------------------------------
        '処理：プロジェクトメイン処理
        '   ：
        '-------------------------------
        Dim pro As String = New System.Diagnostics.StackFrame(0).GetMethod.Name

        Try
            ' The mutex name comes from the product name, so every copy of the program shares it.
            ' Holding it inside Using for the whole Application.Run keeps later launches out until
            ' the menu closes.
            Using mt As New Mutex(False, My.Application.Info.ProductName)

                '二重起動チェック
                If mt.WaitOne(0, False) = False Then
                    CC.ShowMsg("アプリケーションは、すでに起動しています。", CC.MSG_EXC)
                    mt.Close()
                    End
                End If

                'データフォルダのパスを設定
                Dim sp As String = Application.StartupPath
                If sp.EndsWith("\") = False Then
                    sp += "\"
                End If

                'DBがあるかチェック
                Dim dbpn As String = CC.FILE_FOLDER & CC.ACCESS_DB
                If File.Exists(dbpn) = False Then
                    CC.ShowMsg("DBファイルが所定の場所に見つかりません。", CC.MSG_EXC)
                    mt.Close()
                    End

                End If

                'DB接続情報をセット
                CC.CnSt = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbpn & ";"

                'DBに接続できたら
                If ConnectDB() = False Then
                    '(2012/4/30) メッセージ追加
                    CC.ShowMsg("DBへの接続ができていません。", CC.MSG_EXC)
                    mt.Close()
                    End

                End If

                '設定をセット
                If GetSettings() = False Then
                    '(2012/4/30) メッセージは設定処理内で
                    mt.Close()
                    End

                End If

                Dim EXFolder As String = sp & "ErrLog"
                If Directory.Exists(EXFolder) = False Then
                    Directory.CreateDirectory(EXFolder)
                End If

                Application.EnableVisualStyles()

                '2011/06/16 構成変更
                '  F1000をメインフォームとする
                Application.Run(F1000_Menu)

                mt.Close()
            End Using

        Catch ex As Exception
            CC.ShowCatchMsg("Main", pro, ex)  '2011/08/31
        End Try

        ' Reached both after the menu form closes and after an exception has been reported.
        Application.Exit()
    End Sub

#Region "DB接続"
    ''' <summary>
    ''' Opens and closes a throwaway connection only to prove the database can be reached. Any
    ''' exception, whatever its cause, becomes False, and Finally closes the connection on both
    ''' paths.
    ''' </summary>
    Private Function ConnectDB() As Boolean
        '-------------------------------
        '機能：接続できればTrueを返す
        '-------------------------------
        Dim Cn As OleDbConnection = New OleDbConnection(CC.CnSt)

        Try
            Cn.Open()

            Return True

        Catch ex As Exception
            Return False
        Finally
            Cn.Close()
            Cn = Nothing
        End Try

    End Function
#End Region

#Region "設定をセット"
    Private Function GetSettings() As Boolean
        '-------------------------------
        '機能：プログラムに必要な設定値をセットする
        '戻値：成功すればTrue
        '-------------------------------
        Dim pro As String = New StackFrame(0).GetMethod.Name
        Dim IsSuccess As Boolean = True
        Dim strMsg As String = String.Empty

        Try
            Using Cn As New OleDbConnection(CC.CnSt)
                ' Only accounts with a non-empty Special marker are read.
                Dim sql As String = "SELECT 科目C, Special FROM T_科目マスタ WHERE LEN(Special) > 0"
                Using da As New OleDbDataAdapter(sql, Cn)
                    Dim dt As New DataTable
                    da.Fill(dt)

                    Dim Count As Integer = dt.Rows.Count

                    '科目マスタの特定科目
                    If Count = 0 Then
                        strMsg = "科目マスタに、[売上]などの特定コードが見つかりません。"
                        CC.ShowMsg(strMsg, CC.MSG_EXC)
                        Return False
                    End If

                    Dim sp As String = String.Empty
                    Dim cde As String = String.Empty
                    Dim i As Integer

                    For i = 0 To Count - 1
                        cde = dt.Rows(i)("科目C").ToString       'コード
                        sp = dt.Rows(i)("Special").ToString      '特定略記号
                        ' If several rows carry the same marker, the last one read wins; an
                        ' unrecognised marker matches no Case and is skipped.
                        Select Case sp
                            Case SP_CASH            '現金
                                CC.AcCodeCash = cde
                            Case SP_COMMUTE         '旅費交通費
                                CC.AcCodeCommute = cde
                            Case SP_PROFIT          '前期所得
                                CC.AcCodeProfitPY = cde
                            Case SP_SALES           '売上
                                CC.AcCodeSales = cde
                            Case SP_SHOKUTI         '諸口
                                CC.AcCodeShokuti = cde
                        End Select
                    Next
                End Using

                '(2012/4/30) DBの保存最大数
                Dim sql2 As String = "SELECT IntValue  FROM T_設定 WHERE Item = 'DBSaveLimit'"
                Using da2 As New OleDbDataAdapter(sql2, Cn)
                    Dim dt2 As New DataTable
                    da2.Fill(dt2)

                    ' With no DBSaveLimit row, CC.DBSaveLimit keeps whatever value it already had.
                    If dt2.Rows.Count > 0 Then
                        CC.DBSaveLimit = Convert.ToInt32(dt2.Rows(0).Item(0))
                    End If
                End Using
            End Using

            ' Each missing code gets its own message and all five are checked, so the user sees
            ' every gap at once rather than only the first.
            If CC.AcCodeCash.Length = 0 Then
                CC.ShowMsg("科目マスタに、[現金]のコードが見つかりません。", CC.MSG_EXC)
                IsSuccess = False
            End If

            If CC.AcCodeCommute.Length = 0 Then
                CC.ShowMsg("科目マスタに、[旅費交通費]のコードが見つかりません。", CC.MSG_EXC)
                IsSuccess = False
            End If

            If CC.AcCodeProfitPY.Length = 0 Then
                CC.ShowMsg("科目マスタに、[前期所得]のコードが見つかりません。", CC.MSG_EXC)
                IsSuccess = False
            End If

            If CC.AcCodeSales.Length = 0 Then
                CC.ShowMsg("科目マスタに、[売上]のコードが見つかりません。", CC.MSG_EXC)
                IsSuccess = False
            End If

            If CC.AcCodeShokuti.Length = 0 Then
                CC.ShowMsg("科目マスタに、[諸口]のコードが見つかりません。", CC.MSG_EXC)
                IsSuccess = False
            End If

        Catch ex As Exception
            ' Reported under the name Main, the same as exceptions raised in the entry point
            ' itself.
            CC.ShowCatchMsg("Main", pro, ex)  '2011/08/31
            IsSuccess = False
        End Try

        Return IsSuccess

    End Function
#End Region

End Module
