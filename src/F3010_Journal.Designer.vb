<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F3010_Journal
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblYear = New System.Windows.Forms.Label()
        Me.lblItemNo = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.grdView = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dtpJournal = New System.Windows.Forms.DateTimePicker()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.rdoDelete = New System.Windows.Forms.RadioButton()
        Me.rdoUpdate = New System.Windows.Forms.RadioButton()
        Me.rdoAdd = New System.Windows.Forms.RadioButton()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.cbxCreditor = New System.Windows.Forms.ComboBox()
        Me.cbxDebtor = New System.Windows.Forms.ComboBox()
        Me.txtComplement = New System.Windows.Forms.TextBox()
        Me.txtYen = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnToCommute = New System.Windows.Forms.Button()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.grdView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblYear
        '
        Me.lblYear.BackColor = System.Drawing.SystemColors.Control
        Me.lblYear.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblYear.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblYear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblYear.Location = New System.Drawing.Point(174, 18)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblYear.Size = New System.Drawing.Size(65, 25)
        Me.lblYear.TabIndex = 5
        Me.lblYear.Text = "20**"
        Me.lblYear.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblYear.Visible = False
        '
        'lblItemNo
        '
        Me.lblItemNo.BackColor = System.Drawing.SystemColors.Control
        Me.lblItemNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblItemNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblItemNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblItemNo.Location = New System.Drawing.Point(67, 18)
        Me.lblItemNo.Name = "lblItemNo"
        Me.lblItemNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblItemNo.Size = New System.Drawing.Size(90, 25)
        Me.lblItemNo.TabIndex = 6
        Me.lblItemNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblItemNo.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(346, 15)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(298, 33)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "【 仕 訳 入 力 】"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.Panel2)
        Me.Panel3.Controls.Add(Me.Panel1)
        Me.Panel3.Location = New System.Drawing.Point(22, 62)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(974, 422)
        Me.Panel3.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.lblMsg)
        Me.Panel2.Controls.Add(Me.grdView)
        Me.Panel2.Location = New System.Drawing.Point(330, 16)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(624, 388)
        Me.Panel2.TabIndex = 1
        '
        'lblMsg
        '
        Me.lblMsg.AutoSize = True
        Me.lblMsg.BackColor = System.Drawing.SystemColors.Control
        Me.lblMsg.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMsg.ForeColor = System.Drawing.Color.Red
        Me.lblMsg.Location = New System.Drawing.Point(47, 34)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMsg.Size = New System.Drawing.Size(331, 16)
        Me.lblMsg.TabIndex = 1
        Me.lblMsg.Text = "当年度の仕訳データは入力されていません"
        Me.lblMsg.Visible = False
        '
        'grdView
        '
        Me.grdView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdView.Location = New System.Drawing.Point(3, 3)
        Me.grdView.Name = "grdView"
        Me.grdView.RowTemplate.Height = 21
        Me.grdView.Size = New System.Drawing.Size(614, 380)
        Me.grdView.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.dtpJournal)
        Me.Panel1.Controls.Add(Me.btnUpdate)
        Me.Panel1.Controls.Add(Me.btnDelete)
        Me.Panel1.Controls.Add(Me.btnAdd)
        Me.Panel1.Controls.Add(Me.rdoDelete)
        Me.Panel1.Controls.Add(Me.rdoUpdate)
        Me.Panel1.Controls.Add(Me.rdoAdd)
        Me.Panel1.Controls.Add(Me.btnClear)
        Me.Panel1.Controls.Add(Me.cbxCreditor)
        Me.Panel1.Controls.Add(Me.cbxDebtor)
        Me.Panel1.Controls.Add(Me.txtComplement)
        Me.Panel1.Controls.Add(Me.txtYen)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Location = New System.Drawing.Point(16, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(302, 388)
        Me.Panel1.TabIndex = 0
        '
        'dtpJournal
        '
        Me.dtpJournal.Location = New System.Drawing.Point(63, 13)
        Me.dtpJournal.Name = "dtpJournal"
        Me.dtpJournal.Size = New System.Drawing.Size(169, 23)
        Me.dtpJournal.TabIndex = 0
        '
        'btnUpdate
        '
        Me.btnUpdate.BackColor = System.Drawing.SystemColors.Control
        Me.btnUpdate.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnUpdate.Enabled = False
        Me.btnUpdate.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnUpdate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnUpdate.Location = New System.Drawing.Point(163, 283)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnUpdate.Size = New System.Drawing.Size(100, 32)
        Me.btnUpdate.TabIndex = 6
        Me.btnUpdate.Text = "修 正"
        Me.btnUpdate.UseVisualStyleBackColor = False
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.SystemColors.Control
        Me.btnDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnDelete.Enabled = False
        Me.btnDelete.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDelete.Location = New System.Drawing.Point(37, 330)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnDelete.Size = New System.Drawing.Size(100, 32)
        Me.btnDelete.TabIndex = 7
        Me.btnDelete.Text = "削 除"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.SystemColors.Control
        Me.btnAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnAdd.Enabled = False
        Me.btnAdd.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAdd.Location = New System.Drawing.Point(37, 283)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnAdd.Size = New System.Drawing.Size(100, 32)
        Me.btnAdd.TabIndex = 5
        Me.btnAdd.Text = "追 加"
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'rdoDelete
        '
        Me.rdoDelete.AutoSize = True
        Me.rdoDelete.Enabled = False
        Me.rdoDelete.Location = New System.Drawing.Point(203, 246)
        Me.rdoDelete.Name = "rdoDelete"
        Me.rdoDelete.Size = New System.Drawing.Size(60, 20)
        Me.rdoDelete.TabIndex = 11
        Me.rdoDelete.Text = "削除"
        Me.rdoDelete.UseVisualStyleBackColor = True
        '
        'rdoUpdate
        '
        Me.rdoUpdate.AutoSize = True
        Me.rdoUpdate.Enabled = False
        Me.rdoUpdate.Location = New System.Drawing.Point(120, 246)
        Me.rdoUpdate.Name = "rdoUpdate"
        Me.rdoUpdate.Size = New System.Drawing.Size(60, 20)
        Me.rdoUpdate.TabIndex = 10
        Me.rdoUpdate.Text = "修正"
        Me.rdoUpdate.UseVisualStyleBackColor = True
        '
        'rdoAdd
        '
        Me.rdoAdd.AutoSize = True
        Me.rdoAdd.Location = New System.Drawing.Point(37, 246)
        Me.rdoAdd.Name = "rdoAdd"
        Me.rdoAdd.Size = New System.Drawing.Size(60, 20)
        Me.rdoAdd.TabIndex = 9
        Me.rdoAdd.Text = "追加"
        Me.rdoAdd.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.SystemColors.Control
        Me.btnClear.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnClear.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnClear.Location = New System.Drawing.Point(163, 330)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnClear.Size = New System.Drawing.Size(100, 32)
        Me.btnClear.TabIndex = 8
        Me.btnClear.Text = "クリア"
        Me.btnClear.UseVisualStyleBackColor = False
        '
        'cbxCreditor
        '
        Me.cbxCreditor.BackColor = System.Drawing.SystemColors.Window
        Me.cbxCreditor.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbxCreditor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxCreditor.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbxCreditor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbxCreditor.Location = New System.Drawing.Point(63, 85)
        Me.cbxCreditor.Name = "cbxCreditor"
        Me.cbxCreditor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbxCreditor.Size = New System.Drawing.Size(214, 24)
        Me.cbxCreditor.TabIndex = 2
        '
        'cbxDebtor
        '
        Me.cbxDebtor.BackColor = System.Drawing.SystemColors.Window
        Me.cbxDebtor.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbxDebtor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxDebtor.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbxDebtor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbxDebtor.Location = New System.Drawing.Point(63, 51)
        Me.cbxDebtor.Name = "cbxDebtor"
        Me.cbxDebtor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbxDebtor.Size = New System.Drawing.Size(214, 24)
        Me.cbxDebtor.TabIndex = 1
        '
        'txtComplement
        '
        Me.txtComplement.AcceptsReturn = True
        Me.txtComplement.BackColor = System.Drawing.SystemColors.Window
        Me.txtComplement.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtComplement.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtComplement.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtComplement.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtComplement.Location = New System.Drawing.Point(63, 153)
        Me.txtComplement.MaxLength = 0
        Me.txtComplement.Multiline = True
        Me.txtComplement.Name = "txtComplement"
        Me.txtComplement.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtComplement.Size = New System.Drawing.Size(214, 75)
        Me.txtComplement.TabIndex = 4
        '
        'txtYen
        '
        Me.txtYen.AcceptsReturn = True
        Me.txtYen.BackColor = System.Drawing.SystemColors.Window
        Me.txtYen.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtYen.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtYen.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtYen.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtYen.Location = New System.Drawing.Point(63, 119)
        Me.txtYen.MaxLength = 0
        Me.txtYen.Name = "txtYen"
        Me.txtYen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtYen.Size = New System.Drawing.Size(118, 23)
        Me.txtYen.TabIndex = 3
        Me.txtYen.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(9, 158)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(42, 16)
        Me.Label6.TabIndex = 105
        Me.Label6.Text = "摘要"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(9, 123)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(42, 16)
        Me.Label5.TabIndex = 104
        Me.Label5.Text = "金額"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(9, 89)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(42, 16)
        Me.Label4.TabIndex = 103
        Me.Label4.Text = "貸方"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(9, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(42, 16)
        Me.Label3.TabIndex = 102
        Me.Label3.Text = "借方"
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.SystemColors.Control
        Me.btnPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPrint.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPrint.Location = New System.Drawing.Point(40, 498)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPrint.Size = New System.Drawing.Size(100, 32)
        Me.btnPrint.TabIndex = 1
        Me.btnPrint.Text = "印 刷"
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'btnBack
        '
        Me.btnBack.BackColor = System.Drawing.SystemColors.Control
        Me.btnBack.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnBack.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnBack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBack.Location = New System.Drawing.Point(876, 498)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnBack.Size = New System.Drawing.Size(100, 32)
        Me.btnBack.TabIndex = 3
        Me.btnBack.Text = "戻 る"
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'btnToCommute
        '
        Me.btnToCommute.BackColor = System.Drawing.SystemColors.Control
        Me.btnToCommute.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnToCommute.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnToCommute.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnToCommute.Location = New System.Drawing.Point(150, 498)
        Me.btnToCommute.Name = "btnToCommute"
        Me.btnToCommute.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnToCommute.Size = New System.Drawing.Size(100, 32)
        Me.btnToCommute.TabIndex = 2
        Me.btnToCommute.Text = "交通費へ"
        Me.btnToCommute.UseVisualStyleBackColor = False
        '
        'F3010_Journal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1018, 542)
        Me.Controls.Add(Me.btnToCommute)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.lblYear)
        Me.Controls.Add(Me.lblItemNo)
        Me.Controls.Add(Me.Label8)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "F3010_Journal"
        Me.Text = "仕訳入力"
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.grdView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents lblYear As System.Windows.Forms.Label
    Public WithEvents lblItemNo As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Public WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents grdView As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents btnUpdate As System.Windows.Forms.Button
    Public WithEvents btnDelete As System.Windows.Forms.Button
    Public WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents rdoDelete As System.Windows.Forms.RadioButton
    Friend WithEvents rdoUpdate As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAdd As System.Windows.Forms.RadioButton
    Public WithEvents btnClear As System.Windows.Forms.Button
    Public WithEvents cbxCreditor As System.Windows.Forms.ComboBox
    Public WithEvents cbxDebtor As System.Windows.Forms.ComboBox
    Public WithEvents txtComplement As System.Windows.Forms.TextBox
    Public WithEvents txtYen As System.Windows.Forms.TextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents btnPrint As System.Windows.Forms.Button
    Public WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents dtpJournal As System.Windows.Forms.DateTimePicker
    Public WithEvents btnToCommute As System.Windows.Forms.Button

End Class
