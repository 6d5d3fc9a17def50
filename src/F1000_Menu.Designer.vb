<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F1000_Menu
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
        Me.btnEnd = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnMaintain = New System.Windows.Forms.Button()
        Me.btnCash = New System.Windows.Forms.Button()
        Me.btnCommute = New System.Windows.Forms.Button()
        Me.btnBSPL = New System.Windows.Forms.Button()
        Me.btnGL = New System.Windows.Forms.Button()
        Me.btnDepreciation = New System.Windows.Forms.Button()
        Me.btnFixedAsset = New System.Windows.Forms.Button()
        Me.btnInitialSet = New System.Windows.Forms.Button()
        Me.btnJournal = New System.Windows.Forms.Button()
        Me.btnTBalance = New System.Windows.Forms.Button()
        Me.btnAMaster = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnEnd
        '
        Me.btnEnd.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnEnd.BackColor = System.Drawing.SystemColors.Control
        Me.btnEnd.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnEnd.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnEnd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEnd.Location = New System.Drawing.Point(652, 354)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnEnd.Size = New System.Drawing.Size(100, 32)
        Me.btnEnd.TabIndex = 1
        Me.btnEnd.Text = "終 了"
        Me.btnEnd.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(138, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(511, 33)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "【 青色申告用簡易会計ソフト 】"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.btnMaintain)
        Me.Panel1.Controls.Add(Me.btnCash)
        Me.Panel1.Controls.Add(Me.btnCommute)
        Me.Panel1.Controls.Add(Me.btnBSPL)
        Me.Panel1.Controls.Add(Me.btnGL)
        Me.Panel1.Controls.Add(Me.btnDepreciation)
        Me.Panel1.Controls.Add(Me.btnFixedAsset)
        Me.Panel1.Controls.Add(Me.btnInitialSet)
        Me.Panel1.Controls.Add(Me.btnJournal)
        Me.Panel1.Controls.Add(Me.btnTBalance)
        Me.Panel1.Controls.Add(Me.btnAMaster)
        Me.Panel1.Location = New System.Drawing.Point(33, 62)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(720, 282)
        Me.Panel1.TabIndex = 0
        '
        'btnMaintain
        '
        Me.btnMaintain.BackColor = System.Drawing.SystemColors.Control
        Me.btnMaintain.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnMaintain.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnMaintain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMaintain.Location = New System.Drawing.Point(199, 170)
        Me.btnMaintain.Name = "btnMaintain"
        Me.btnMaintain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnMaintain.Size = New System.Drawing.Size(145, 35)
        Me.btnMaintain.TabIndex = 8
        Me.btnMaintain.Text = "メンテナンス"
        Me.btnMaintain.UseVisualStyleBackColor = False
        '
        'btnCash
        '
        Me.btnCash.BackColor = System.Drawing.SystemColors.Control
        Me.btnCash.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCash.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCash.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCash.Location = New System.Drawing.Point(370, 70)
        Me.btnCash.Name = "btnCash"
        Me.btnCash.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCash.Size = New System.Drawing.Size(145, 35)
        Me.btnCash.TabIndex = 3
        Me.btnCash.Text = "現金出納帳"
        Me.btnCash.UseVisualStyleBackColor = False
        '
        'btnCommute
        '
        Me.btnCommute.BackColor = System.Drawing.SystemColors.Control
        Me.btnCommute.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCommute.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCommute.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCommute.Location = New System.Drawing.Point(199, 70)
        Me.btnCommute.Name = "btnCommute"
        Me.btnCommute.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCommute.Size = New System.Drawing.Size(145, 35)
        Me.btnCommute.TabIndex = 2
        Me.btnCommute.Text = "交通費"
        Me.btnCommute.UseVisualStyleBackColor = False
        '
        'btnBSPL
        '
        Me.btnBSPL.BackColor = System.Drawing.SystemColors.Control
        Me.btnBSPL.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnBSPL.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnBSPL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBSPL.Location = New System.Drawing.Point(199, 120)
        Me.btnBSPL.Name = "btnBSPL"
        Me.btnBSPL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnBSPL.Size = New System.Drawing.Size(145, 35)
        Me.btnBSPL.TabIndex = 6
        Me.btnBSPL.Text = "決算諸表"
        Me.btnBSPL.UseVisualStyleBackColor = False
        '
        'btnGL
        '
        Me.btnGL.BackColor = System.Drawing.SystemColors.Control
        Me.btnGL.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnGL.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnGL.Location = New System.Drawing.Point(541, 70)
        Me.btnGL.Name = "btnGL"
        Me.btnGL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnGL.Size = New System.Drawing.Size(145, 35)
        Me.btnGL.TabIndex = 4
        Me.btnGL.Text = "総勘定元帳"
        Me.btnGL.UseVisualStyleBackColor = False
        '
        'btnDepreciation
        '
        Me.btnDepreciation.BackColor = System.Drawing.SystemColors.Control
        Me.btnDepreciation.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnDepreciation.Enabled = False
        Me.btnDepreciation.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDepreciation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDepreciation.Location = New System.Drawing.Point(199, 220)
        Me.btnDepreciation.Name = "btnDepreciation"
        Me.btnDepreciation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnDepreciation.Size = New System.Drawing.Size(145, 35)
        Me.btnDepreciation.TabIndex = 10
        Me.btnDepreciation.Text = "減価償却"
        Me.btnDepreciation.UseVisualStyleBackColor = False
        '
        'btnFixedAsset
        '
        Me.btnFixedAsset.BackColor = System.Drawing.SystemColors.Control
        Me.btnFixedAsset.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnFixedAsset.Enabled = False
        Me.btnFixedAsset.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFixedAsset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnFixedAsset.Location = New System.Drawing.Point(28, 220)
        Me.btnFixedAsset.Name = "btnFixedAsset"
        Me.btnFixedAsset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnFixedAsset.Size = New System.Drawing.Size(145, 35)
        Me.btnFixedAsset.TabIndex = 9
        Me.btnFixedAsset.Text = "固定資産"
        Me.btnFixedAsset.UseVisualStyleBackColor = False
        '
        'btnInitialSet
        '
        Me.btnInitialSet.BackColor = System.Drawing.SystemColors.Control
        Me.btnInitialSet.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnInitialSet.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnInitialSet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnInitialSet.Location = New System.Drawing.Point(28, 20)
        Me.btnInitialSet.Name = "btnInitialSet"
        Me.btnInitialSet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnInitialSet.Size = New System.Drawing.Size(145, 35)
        Me.btnInitialSet.TabIndex = 0
        Me.btnInitialSet.Text = "期初設定"
        Me.btnInitialSet.UseVisualStyleBackColor = False
        '
        'btnJournal
        '
        Me.btnJournal.BackColor = System.Drawing.SystemColors.Control
        Me.btnJournal.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnJournal.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJournal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnJournal.Location = New System.Drawing.Point(28, 70)
        Me.btnJournal.Name = "btnJournal"
        Me.btnJournal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnJournal.Size = New System.Drawing.Size(145, 35)
        Me.btnJournal.TabIndex = 1
        Me.btnJournal.Text = "仕　　訳"
        Me.btnJournal.UseVisualStyleBackColor = False
        '
        'btnTBalance
        '
        Me.btnTBalance.BackColor = System.Drawing.SystemColors.Control
        Me.btnTBalance.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnTBalance.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnTBalance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTBalance.Location = New System.Drawing.Point(28, 120)
        Me.btnTBalance.Name = "btnTBalance"
        Me.btnTBalance.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTBalance.Size = New System.Drawing.Size(145, 35)
        Me.btnTBalance.TabIndex = 5
        Me.btnTBalance.Text = "精算表"
        Me.btnTBalance.UseVisualStyleBackColor = False
        '
        'btnAMaster
        '
        Me.btnAMaster.BackColor = System.Drawing.SystemColors.Control
        Me.btnAMaster.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnAMaster.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAMaster.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAMaster.Location = New System.Drawing.Point(28, 170)
        Me.btnAMaster.Name = "btnAMaster"
        Me.btnAMaster.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnAMaster.Size = New System.Drawing.Size(145, 35)
        Me.btnAMaster.TabIndex = 7
        Me.btnAMaster.Text = "科目登録"
        Me.btnAMaster.UseVisualStyleBackColor = False
        '
        'F1000_Menu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(786, 399)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnEnd)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "F1000_Menu"
        Me.Text = "青色申告用簡易会計ソフト"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents btnEnd As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents btnDepreciation As System.Windows.Forms.Button
    Public WithEvents btnFixedAsset As System.Windows.Forms.Button
    Public WithEvents btnInitialSet As System.Windows.Forms.Button
    Public WithEvents btnJournal As System.Windows.Forms.Button
    Public WithEvents btnTBalance As System.Windows.Forms.Button
    Public WithEvents btnAMaster As System.Windows.Forms.Button
    Public WithEvents btnGL As System.Windows.Forms.Button
    Public WithEvents btnBSPL As System.Windows.Forms.Button
    Public WithEvents btnCommute As System.Windows.Forms.Button
    Public WithEvents btnCash As System.Windows.Forms.Button
    Public WithEvents btnMaintain As System.Windows.Forms.Button
End Class
