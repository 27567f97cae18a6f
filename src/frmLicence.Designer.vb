<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLicence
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
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblCopyright = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtLicence1 = New System.Windows.Forms.TextBox
        Me.lblSP1 = New System.Windows.Forms.Label
        Me.lblSP2 = New System.Windows.Forms.Label
        Me.txtLicence2 = New System.Windows.Forms.TextBox
        Me.lblSP3 = New System.Windows.Forms.Label
        Me.txtLicence3 = New System.Windows.Forms.TextBox
        Me.txtLicence4 = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(195, 238)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(85, 32)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "キャンセル"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(286, 238)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(85, 32)
        Me.cmdOK.TabIndex = 5
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(14, 50)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(32, 15)
        Me.lblVersion.TabIndex = 51
        Me.lblVersion.Text = "Ver."
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("MS UI Gothic", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(12, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(139, 19)
        Me.lblTitle.TabIndex = 49
        Me.lblTitle.Text = "ファイル分割結合"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCopyright
        '
        Me.lblCopyright.AutoSize = True
        Me.lblCopyright.Location = New System.Drawing.Point(14, 87)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(174, 15)
        Me.lblCopyright.TabIndex = 52
        Me.lblCopyright.Text = "Copyright (C) 2002-2009 "
        Me.lblCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 146)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(192, 15)
        Me.Label1.TabIndex = 53
        Me.Label1.Text = "ライセンスキーを入力してください"
        '
        'txtLicence1
        '
        Me.txtLicence1.Location = New System.Drawing.Point(17, 185)
        Me.txtLicence1.Name = "txtLicence1"
        Me.txtLicence1.Size = New System.Drawing.Size(67, 22)
        Me.txtLicence1.TabIndex = 0
        '
        'lblSP1
        '
        Me.lblSP1.AutoSize = True
        Me.lblSP1.Location = New System.Drawing.Point(90, 188)
        Me.lblSP1.Name = "lblSP1"
        Me.lblSP1.Size = New System.Drawing.Size(15, 15)
        Me.lblSP1.TabIndex = 55
        Me.lblSP1.Text = "-"
        '
        'lblSP2
        '
        Me.lblSP2.AutoSize = True
        Me.lblSP2.Location = New System.Drawing.Point(184, 188)
        Me.lblSP2.Name = "lblSP2"
        Me.lblSP2.Size = New System.Drawing.Size(15, 15)
        Me.lblSP2.TabIndex = 57
        Me.lblSP2.Text = "-"
        '
        'txtLicence2
        '
        Me.txtLicence2.Location = New System.Drawing.Point(111, 185)
        Me.txtLicence2.Name = "txtLicence2"
        Me.txtLicence2.Size = New System.Drawing.Size(67, 22)
        Me.txtLicence2.TabIndex = 1
        '
        'lblSP3
        '
        Me.lblSP3.AutoSize = True
        Me.lblSP3.Location = New System.Drawing.Point(282, 188)
        Me.lblSP3.Name = "lblSP3"
        Me.lblSP3.Size = New System.Drawing.Size(15, 15)
        Me.lblSP3.TabIndex = 59
        Me.lblSP3.Text = "-"
        '
        'txtLicence3
        '
        Me.txtLicence3.Location = New System.Drawing.Point(205, 185)
        Me.txtLicence3.Name = "txtLicence3"
        Me.txtLicence3.Size = New System.Drawing.Size(67, 22)
        Me.txtLicence3.TabIndex = 2
        '
        'txtLicence4
        '
        Me.txtLicence4.Location = New System.Drawing.Point(303, 185)
        Me.txtLicence4.Name = "txtLicence4"
        Me.txtLicence4.Size = New System.Drawing.Size(68, 22)
        Me.txtLicence4.TabIndex = 3
        '
        'frmLicence
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(387, 283)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtLicence4)
        Me.Controls.Add(Me.lblSP3)
        Me.Controls.Add(Me.txtLicence3)
        Me.Controls.Add(Me.lblSP2)
        Me.Controls.Add(Me.txtLicence2)
        Me.Controls.Add(Me.lblSP1)
        Me.Controls.Add(Me.txtLicence1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLicence"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ライセンス認証"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtLicence1 As System.Windows.Forms.TextBox
    Friend WithEvents lblSP1 As System.Windows.Forms.Label
    Friend WithEvents lblSP2 As System.Windows.Forms.Label
    Friend WithEvents txtLicence2 As System.Windows.Forms.TextBox
    Friend WithEvents lblSP3 As System.Windows.Forms.Label
    Friend WithEvents txtLicence3 As System.Windows.Forms.TextBox
    Friend WithEvents txtLicence4 As System.Windows.Forms.TextBox
End Class
