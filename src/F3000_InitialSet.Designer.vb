<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F3000_InitialSet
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cbxYear = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.rdoRemove = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cbxAccount = New System.Windows.Forms.ComboBox()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.txtYen = New System.Windows.Forms.TextBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnAutoSet = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.rdoManual = New System.Windows.Forms.RadioButton()
        Me.rdoAuto = New System.Windows.Forms.RadioButton()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.grdView = New System.Windows.Forms.DataGridView()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.grdView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(215, 15)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(298, 33)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "【 期 初 設 定 】"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.cbxYear)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Location = New System.Drawing.Point(22, 62)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(684, 397)
        Me.Panel1.TabIndex = 0
        '
        'cbxYear
        '
        Me.cbxYear.BackColor = System.Drawing.SystemColors.Window
        Me.cbxYear.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbxYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxYear.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbxYear.Location = New System.Drawing.Point(17, 13)
        Me.cbxYear.Name = "cbxYear"
        Me.cbxYear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbxYear.Size = New System.Drawing.Size(82, 24)
        Me.cbxYear.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(107, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(42, 16)
        Me.Label1.TabIndex = 108
        Me.Label1.Text = "年度"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.rdoRemove)
        Me.Panel3.Controls.Add(Me.Panel2)
        Me.Panel3.Controls.Add(Me.btnAutoSet)
        Me.Panel3.Controls.Add(Me.btnRemove)
        Me.Panel3.Controls.Add(Me.rdoManual)
        Me.Panel3.Controls.Add(Me.rdoAuto)
        Me.Panel3.Location = New System.Drawing.Point(16, 42)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(315, 337)
        Me.Panel3.TabIndex = 1
        '
        'rdoRemove
        '
        Me.rdoRemove.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.rdoRemove.Cursor = System.Windows.Forms.Cursors.Default
        Me.rdoRemove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdoRemove.Location = New System.Drawing.Point(11, 283)
        Me.rdoRemove.Name = "rdoRemove"
        Me.rdoRemove.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rdoRemove.Size = New System.Drawing.Size(100, 31)
        Me.rdoRemove.TabIndex = 2
        Me.rdoRemove.TabStop = True
        Me.rdoRemove.Text = "設定削除"
        Me.rdoRemove.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.cbxAccount)
        Me.Panel2.Controls.Add(Me.btnClear)
        Me.Panel2.Controls.Add(Me.btnDelete)
        Me.Panel2.Controls.Add(Me.btnUpdate)
        Me.Panel2.Controls.Add(Me.txtYen)
        Me.Panel2.Controls.Add(Me.btnAdd)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Location = New System.Drawing.Point(15, 84)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(280, 181)
        Me.Panel2.TabIndex = 4
        '
        'cbxAccount
        '
        Me.cbxAccount.BackColor = System.Drawing.SystemColors.Window
        Me.cbxAccount.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbxAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxAccount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbxAccount.Location = New System.Drawing.Point(66, 14)
        Me.cbxAccount.Name = "cbxAccount"
        Me.cbxAccount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbxAccount.Size = New System.Drawing.Size(190, 24)
        Me.cbxAccount.TabIndex = 0
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.SystemColors.Control
        Me.btnClear.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnClear.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnClear.Location = New System.Drawing.Point(147, 124)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnClear.Size = New System.Drawing.Size(100, 32)
        Me.btnClear.TabIndex = 5
        Me.btnClear.Text = "クリア"
        Me.btnClear.UseVisualStyleBackColor = False
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.SystemColors.Control
        Me.btnDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnDelete.Enabled = False
        Me.btnDelete.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDelete.Location = New System.Drawing.Point(31, 124)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnDelete.Size = New System.Drawing.Size(100, 32)
        Me.btnDelete.TabIndex = 4
        Me.btnDelete.Text = "削 除"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnUpdate
        '
        Me.btnUpdate.BackColor = System.Drawing.SystemColors.Control
        Me.btnUpdate.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnUpdate.Enabled = False
        Me.btnUpdate.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnUpdate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnUpdate.Location = New System.Drawing.Point(147, 82)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnUpdate.Size = New System.Drawing.Size(100, 32)
        Me.btnUpdate.TabIndex = 3
        Me.btnUpdate.Text = "修 正"
        Me.btnUpdate.UseVisualStyleBackColor = False
        '
        'txtYen
        '
        Me.txtYen.AcceptsReturn = True
        Me.txtYen.BackColor = System.Drawing.SystemColors.Window
        Me.txtYen.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtYen.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtYen.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtYen.Location = New System.Drawing.Point(66, 48)
        Me.txtYen.MaxLength = 0
        Me.txtYen.Name = "txtYen"
        Me.txtYen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtYen.Size = New System.Drawing.Size(100, 23)
        Me.txtYen.TabIndex = 1
        Me.txtYen.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.SystemColors.Control
        Me.btnAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnAdd.Enabled = False
        Me.btnAdd.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAdd.Location = New System.Drawing.Point(31, 82)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnAdd.Size = New System.Drawing.Size(100, 32)
        Me.btnAdd.TabIndex = 2
        Me.btnAdd.Text = "追 加"
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(12, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(42, 16)
        Me.Label9.TabIndex = 35
        Me.Label9.Text = "科目"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(12, 51)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(42, 16)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "金額"
        '
        'btnAutoSet
        '
        Me.btnAutoSet.BackColor = System.Drawing.SystemColors.Control
        Me.btnAutoSet.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnAutoSet.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAutoSet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAutoSet.Location = New System.Drawing.Point(164, 15)
        Me.btnAutoSet.Name = "btnAutoSet"
        Me.btnAutoSet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnAutoSet.Size = New System.Drawing.Size(100, 32)
        Me.btnAutoSet.TabIndex = 3
        Me.btnAutoSet.Text = "自動設定"
        Me.btnAutoSet.UseVisualStyleBackColor = False
        '
        'btnRemove
        '
        Me.btnRemove.BackColor = System.Drawing.SystemColors.Control
        Me.btnRemove.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnRemove.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRemove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRemove.Location = New System.Drawing.Point(164, 283)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnRemove.Size = New System.Drawing.Size(100, 32)
        Me.btnRemove.TabIndex = 5
        Me.btnRemove.Text = "設定削除"
        Me.btnRemove.UseVisualStyleBackColor = False
        '
        'rdoManual
        '
        Me.rdoManual.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.rdoManual.Cursor = System.Windows.Forms.Cursors.Default
        Me.rdoManual.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdoManual.Location = New System.Drawing.Point(13, 57)
        Me.rdoManual.Name = "rdoManual"
        Me.rdoManual.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rdoManual.Size = New System.Drawing.Size(100, 31)
        Me.rdoManual.TabIndex = 1
        Me.rdoManual.TabStop = True
        Me.rdoManual.Text = "手動設定"
        Me.rdoManual.UseVisualStyleBackColor = False
        '
        'rdoAuto
        '
        Me.rdoAuto.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.rdoAuto.Cursor = System.Windows.Forms.Cursors.Default
        Me.rdoAuto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdoAuto.Location = New System.Drawing.Point(13, 15)
        Me.rdoAuto.Name = "rdoAuto"
        Me.rdoAuto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rdoAuto.Size = New System.Drawing.Size(100, 31)
        Me.rdoAuto.TabIndex = 0
        Me.rdoAuto.Text = "自動設定"
        Me.rdoAuto.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.lblMsg)
        Me.Panel4.Controls.Add(Me.grdView)
        Me.Panel4.Location = New System.Drawing.Point(346, 42)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(318, 337)
        Me.Panel4.TabIndex = 2
        '
        'lblMsg
        '
        Me.lblMsg.AutoSize = True
        Me.lblMsg.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.lblMsg.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMsg.ForeColor = System.Drawing.Color.Red
        Me.lblMsg.Location = New System.Drawing.Point(16, 22)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMsg.Size = New System.Drawing.Size(246, 16)
        Me.lblMsg.TabIndex = 11
        Me.lblMsg.Text = "当年度の期初設定は未設定です"
        Me.lblMsg.Visible = False
        '
        'grdView
        '
        Me.grdView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdView.Location = New System.Drawing.Point(3, 2)
        Me.grdView.Name = "grdView"
        Me.grdView.RowTemplate.Height = 21
        Me.grdView.Size = New System.Drawing.Size(308, 328)
        Me.grdView.TabIndex = 0
        '
        'btnBack
        '
        Me.btnBack.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnBack.BackColor = System.Drawing.SystemColors.Control
        Me.btnBack.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnBack.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnBack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBack.Location = New System.Drawing.Point(588, 473)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnBack.Size = New System.Drawing.Size(100, 32)
        Me.btnBack.TabIndex = 1
        Me.btnBack.Text = "戻 る"
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'F3000_InitialSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(728, 517)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label8)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "F3000_InitialSet"
        Me.Text = "期初設定"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.grdView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents cbxYear As System.Windows.Forms.ComboBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Public WithEvents rdoRemove As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Public WithEvents cbxAccount As System.Windows.Forms.ComboBox
    Public WithEvents btnClear As System.Windows.Forms.Button
    Public WithEvents btnDelete As System.Windows.Forms.Button
    Public WithEvents btnUpdate As System.Windows.Forms.Button
    Public WithEvents txtYen As System.Windows.Forms.TextBox
    Public WithEvents btnAdd As System.Windows.Forms.Button
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents btnAutoSet As System.Windows.Forms.Button
    Public WithEvents btnRemove As System.Windows.Forms.Button
    Public WithEvents rdoManual As System.Windows.Forms.RadioButton
    Public WithEvents rdoAuto As System.Windows.Forms.RadioButton
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Public WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents grdView As System.Windows.Forms.DataGridView
    Public WithEvents btnBack As System.Windows.Forms.Button
End Class
