''' <summary>
''' Settings dialog that copies the shared p_ settings values into its controls on load, then
''' validates the edits, writes them back to those values, calls WriteFile and closes. Both combo
''' boxes store the selected index, not the item text, so the order of the items added on load
''' decides what each saved number means. Index 0 is the "(設定なし)" entry in both lists.
''' </summary>
Public Class frmSetting
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Dispose()
    End Sub

    Private Sub frmSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.txtFilePath.Text = p_strSavePath

        '設定ファイルが存在しない場合
        If Dir(GetAppPath() & "\" & P_STR_INI_FILE_NAME) = Nothing Then
            ' With no settings file beside the application, the desktop folder with a trailing
            ' backslash replaces the saved path.
            Me.txtFilePath.Text = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) & "\"
        End If

        Me.txtFileCnt.Text = CStr(p_intSplitFileCnt)
        Me.cmbSFileSize.Items.Add("(設定なし)")
        Me.cmbSFileSize.Items.Add("1000000")
        Me.cmbSFileSize.Items.Add("1440000")
        Me.cmbSFileSize.Items.Add("2000000")
        Me.cmbSFileSize.Items.Add("3000000")
        Me.cmbSFileSize.Items.Add("4000000")
        Me.cmbSFileSize.Items.Add("5000000")

        ' The stored value is an index into the list above. For example, 2 selects "1440000", so
        ' inserting or reordering items changes the meaning of saved settings.
        Me.cmbSFileSize.SelectedIndex = p_intSplitFileSize

        Me.cmbExpirationDate.Items.Add("(設定なし)")
        Me.cmbExpirationDate.Items.Add("1日")
        Me.cmbExpirationDate.Items.Add("2日")
        Me.cmbExpirationDate.Items.Add("3日")
        Me.cmbExpirationDate.Items.Add("7日")
        Me.cmbExpirationDate.Items.Add("10日")
        Me.cmbExpirationDate.Items.Add("1ヶ月")
        Me.cmbExpirationDate.Items.Add("3ヶ月")
        Me.cmbExpirationDate.Items.Add("6ヶ月")

        Me.cmbExpirationDate.SelectedIndex = p_intExpirationDate

        If p_intPasswordFlg = 1 Then
            Me.chkPassword.Checked = True
        Else
            Me.chkPassword.Checked = False
        End If

    End Sub

    Private Sub cmdSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetting.Click

        '保存先が存在
        If TextNullConv(Me.txtFilePath.Text) <> Nothing Then
            ' Dir with the Directory attribute finds nothing when the folder does not exist, so
            ' the user is sent back to the field.
            If Dir(Me.txtFilePath.Text, FileAttribute.Directory) = Nothing Then
                MessageBox.Show("保存先が不正です", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.txtFilePath.Focus()
                Exit Sub
            End If
        End If

        '分割ファイル数が存在
        If TextNullConv(Me.txtFileCnt.Text) <> Nothing Then
            If Not IsNumeric(Me.txtFileCnt.Text) Then
                MessageBox.Show("分割ファイル数が不正です", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.txtFileCnt.Focus()
                Exit Sub
            End If
        End If

        ' Both checks exit before any shared value is assigned, so a rejected entry leaves every
        ' setting unchanged.
        p_strSavePath = TextNullConv(Me.txtFilePath.Text)
        p_intSplitFileSize = Me.cmbSFileSize.SelectedIndex
        p_intSplitFileCnt = Convert.ToInt32(TextNumConv(Me.txtFileCnt.Text))
        p_intExpirationDate = Me.cmbExpirationDate.SelectedIndex

        If Me.chkPassword.Checked = True Then
            p_intPasswordFlg = 1
        Else
            p_intPasswordFlg = 0
        End If

        '設定書き込み
        WriteFile()


        MessageBox.Show("設定しました", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Me.Dispose()

    End Sub

    Private Sub cmdSFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSFind.Click
        Dim dlg As New FolderBrowserDialog()

        dlg.Description = "フォルダを指定してください。"                  '説明
        dlg.RootFolder = Environment.SpecialFolder.Desktop          'ルートにデスクトップ
        dlg.ShowNewFolderButton = True                              '「新しいフォルダーを作成」をユーザがクリックできるようにする
        ' Cancelling the dialog leaves the current path text as it was.
        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then 'ダイアログボックスを表示
            Me.txtFilePath.Text = dlg.SelectedPath
        End If

    End Sub
End Class
