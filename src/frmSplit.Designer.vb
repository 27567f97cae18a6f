<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplit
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
        Me.cmdSplit = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.optSplitSize = New System.Windows.Forms.RadioButton()
        Me.optSplitFileCnt = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbSFileSize = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtFileCnt = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbExpirationDate = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkPassword = New System.Windows.Forms.CheckBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.optSaveFolder1 = New System.Windows.Forms.RadioButton()
        Me.optSaveFolder2 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtFilePath = New System.Windows.Forms.TextBox()
        Me.cmdSFind = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdSplit
        '
        Me.cmdSplit.Location = New System.Drawing.Point(250, 464)
        Me.cmdSplit.Name = "cmdSplit"
        Me.cmdSplit.Size = New System.Drawing.Size(113, 36)
        Me.cmdSplit.TabIndex = 13
        Me.cmdSplit.Text = "実行"
        Me.cmdSplit.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(369, 464)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(113, 36)
        Me.cmdCancel.TabIndex = 14
        Me.cmdCancel.Text = "キャンセル"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'optSplitSize
        '
        Me.optSplitSize.AutoSize = True
        Me.optSplitSize.Checked = True
        Me.optSplitSize.Location = New System.Drawing.Point(13, 25)
        Me.optSplitSize.Name = "optSplitSize"
        Me.optSplitSize.Size = New System.Drawing.Size(168, 19)
        Me.optSplitSize.TabIndex = 6
        Me.optSplitSize.TabStop = True
        Me.optSplitSize.Text = "ファイルサイズで分割する"
        Me.optSplitSize.UseVisualStyleBackColor = True
        '
        'optSplitFileCnt
        '
        Me.optSplitFileCnt.AutoSize = True
        Me.optSplitFileCnt.Location = New System.Drawing.Point(13, 104)
        Me.optSplitFileCnt.Name = "optSplitFileCnt"
        Me.optSplitFileCnt.Size = New System.Drawing.Size(148, 19)
        Me.optSplitFileCnt.TabIndex = 7
        Me.optSplitFileCnt.Text = "ファイル数で分割する"
        Me.optSplitFileCnt.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(288, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 15)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "バイト"
        '
        'cmbSFileSize
        '
        Me.cmbSFileSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSFileSize.FormattingEnabled = True
        Me.cmbSFileSize.Location = New System.Drawing.Point(129, 61)
        Me.cmbSFileSize.Name = "cmbSFileSize"
        Me.cmbSFileSize.Size = New System.Drawing.Size(153, 23)
        Me.cmbSFileSize.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(45, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 15)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "分割サイズ"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(204, 145)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 15)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "ファイル"
        '
        'txtFileCnt
        '
        Me.txtFileCnt.Enabled = False
        Me.txtFileCnt.Location = New System.Drawing.Point(129, 142)
        Me.txtFileCnt.Name = "txtFileCnt"
        Me.txtFileCnt.Size = New System.Drawing.Size(69, 22)
        Me.txtFileCnt.TabIndex = 9
        Me.txtFileCnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(45, 145)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 15)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "分割数"
        '
        'cmbExpirationDate
        '
        Me.cmbExpirationDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExpirationDate.FormattingEnabled = True
        Me.cmbExpirationDate.Location = New System.Drawing.Point(106, 344)
        Me.cmbExpirationDate.Name = "cmbExpirationDate"
        Me.cmbExpirationDate.Size = New System.Drawing.Size(153, 23)
        Me.cmbExpirationDate.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(22, 347)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(67, 15)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "有効期限"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(22, 388)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(69, 15)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "セキュリティ"
        '
        'chkPassword
        '
        Me.chkPassword.AutoSize = True
        Me.chkPassword.Location = New System.Drawing.Point(106, 388)
        Me.chkPassword.Name = "chkPassword"
        Me.chkPassword.Size = New System.Drawing.Size(132, 19)
        Me.chkPassword.TabIndex = 11
        Me.chkPassword.Text = "鍵付き分割を行う"
        Me.chkPassword.UseVisualStyleBackColor = True
        '
        'txtPassword
        '
        Me.txtPassword.Enabled = False
        Me.txtPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPassword.Location = New System.Drawing.Point(141, 424)
        Me.txtPassword.MaxLength = 10
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(191, 22)
        Me.txtPassword.TabIndex = 12
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(57, 427)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 15)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "パスワード"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optSplitSize)
        Me.GroupBox2.Controls.Add(Me.optSplitFileCnt)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.cmbSFileSize)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtFileCnt)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 149)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(470, 175)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "分割モード"
        '
        'optSaveFolder1
        '
        Me.optSaveFolder1.AutoSize = True
        Me.optSaveFolder1.Checked = True
        Me.optSaveFolder1.Location = New System.Drawing.Point(13, 21)
        Me.optSaveFolder1.Name = "optSaveFolder1"
        Me.optSaveFolder1.Size = New System.Drawing.Size(147, 19)
        Me.optSaveFolder1.TabIndex = 1
        Me.optSaveFolder1.TabStop = True
        Me.optSaveFolder1.Text = "同じ場所に保存する"
        Me.optSaveFolder1.UseVisualStyleBackColor = True
        '
        'optSaveFolder2
        '
        Me.optSaveFolder2.AutoSize = True
        Me.optSaveFolder2.Location = New System.Drawing.Point(13, 46)
        Me.optSaveFolder2.Name = "optSaveFolder2"
        Me.optSaveFolder2.Size = New System.Drawing.Size(135, 19)
        Me.optSaveFolder2.TabIndex = 2
        Me.optSaveFolder2.Text = "保存先を指定する"
        Me.optSaveFolder2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(45, 83)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 15)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "保存先"
        '
        'txtFilePath
        '
        Me.txtFilePath.Location = New System.Drawing.Point(129, 80)
        Me.txtFilePath.Name = "txtFilePath"
        Me.txtFilePath.Size = New System.Drawing.Size(234, 22)
        Me.txtFilePath.TabIndex = 3
        '
        'cmdSFind
        '
        Me.cmdSFind.Location = New System.Drawing.Point(369, 73)
        Me.cmdSFind.Name = "cmdSFind"
        Me.cmdSFind.Size = New System.Drawing.Size(83, 34)
        Me.cmdSFind.TabIndex = 4
        Me.cmdSFind.Text = "参照(&S)..."
        Me.cmdSFind.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdSFind)
        Me.GroupBox1.Controls.Add(Me.txtFilePath)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.optSaveFolder2)
        Me.GroupBox1.Controls.Add(Me.optSaveFolder1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(470, 121)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "保存先"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(338, 427)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(138, 15)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "(半角英数10字以内)"
        '
        'frmSplit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(495, 512)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.chkPassword)
        Me.Controls.Add(Me.cmbExpirationDate)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmdSplit)
        Me.Controls.Add(Me.cmdCancel)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSplit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ファイル分割"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdSplit As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents optSplitSize As System.Windows.Forms.RadioButton
    Friend WithEvents optSplitFileCnt As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbSFileSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtFileCnt As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbExpirationDate As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkPassword As System.Windows.Forms.CheckBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents optSaveFolder1 As System.Windows.Forms.RadioButton
    Friend WithEvents optSaveFolder2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFilePath As System.Windows.Forms.TextBox
    Friend WithEvents cmdSFind As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
