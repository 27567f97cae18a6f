''' <summary>
''' Collects split settings (output folder, split by size or by count, expiry period, optional
''' password) in a modal dialog, then splits every file in p_colSUFile. Init shows the form and
''' returns m_intSFlg once it closes; the Load handler fills the controls from the p_ setting
''' values, and the option and checkbox handlers enable or disable the inputs that depend on them.
''' The split button validates the input, then for each file makes a subfolder, writes a header file
''' of encrypted setting lines, and calls CnvMltVol to write numbered volumes. Each item's outcome
''' is stored back on it and shown in frmResult before the dialog disposes itself.
''' </summary>
Public Class frmSplit
    ''' <summary>
    ''' Reset in Load and set to 1 only after the split loop has run; Init reads it once ShowDialog
    ''' returns.
    ''' </summary>
    Private m_intSFlg As Integer  '1=成功、0=取消

    Public Function Init() As Integer
        ' ShowDialog blocks until the form closes, so the flag read next holds whatever the
        ' handlers left in it.
        Me.ShowDialog()
        Init = m_intSFlg
    End Function

    ''' <summary>
    ''' Builds a 10-character random string from the character pool below; cmdSplit_Click uses it as
    ''' filler in the header file and in place of an absent expiry date or password.
    ''' </summary>
    Public Function procDummyCD() As Object
        Dim i As Integer
        Dim strWork1 As String
        Dim strWork2 As String
        Dim strWork3 As String
        Dim strWork4 As String
        Dim strWork5 As String
        Dim strName As String
        Dim len_name As Integer

        strWork1 = "qwertyuiopasdfghjklzxcvbnm"
        strWork2 = "QWERTYUIOPASDFGHJKLZXCVBNM"
        strWork3 = "123456789"
        strWork4 = "-^@[;:],./!""#$%&'()=~|`{+*}<>?_"
        strName = strWork1 & strWork3
        strName = strName & strWork2
        strName = strName & strWork4

        len_name = Len(strName)

        strWork5 = Nothing
        For i = 1 To 10 '合成する文字数
            ' Rnd returns a value in [0,1), so the position is always between 1 and len_name; each
            ' picked character is prepended to the result.
            strWork5 = Mid$(strName, Int(len_name * Rnd() + 1), 1) & strWork5
        Next i
        Return strWork5
    End Function

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        ' Cancel leaves m_intSFlg at the 0 set in Load, so Init returns 0.
        Me.Dispose()
    End Sub

    Private Sub frmSplit_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        m_intSFlg = 0

        txtFilePath.Text = p_strSavePath

        ' An empty saved path selects the "source file's folder" option and locks the path
        ' controls; otherwise the saved folder is preselected.
        If TextNullConv(p_strSavePath) = Nothing Then
            optSaveFolder1.Checked = True
            txtFilePath.Enabled = False
            cmdSFind.Enabled = False
        Else
            optSaveFolder2.Checked = True
            txtFilePath.Enabled = True
            cmdSFind.Enabled = True
        End If

        txtFileCnt.Text = p_intSplitFileCnt
        cmbSFileSize.Items.Add("1000000")
        cmbSFileSize.Items.Add("1440000")
        cmbSFileSize.Items.Add("2000000")
        cmbSFileSize.Items.Add("3000000")
        cmbSFileSize.Items.Add("4000000")
        cmbSFileSize.Items.Add("5000000")
        ' The stored size setting is a 1-based position in the list below, e.g. 2 selects
        ' "1440000" at index 1; zero or less falls back to the first entry.
        If p_intSplitFileSize > 0 Then
            cmbSFileSize.SelectedIndex = p_intSplitFileSize - 1
        Else
            cmbSFileSize.SelectedIndex = 0
        End If

        cmbExpirationDate.Items.Add("(なし)")
        cmbExpirationDate.Items.Add("1日")
        cmbExpirationDate.Items.Add("2日")
        cmbExpirationDate.Items.Add("3日")
        cmbExpirationDate.Items.Add("7日")
        cmbExpirationDate.Items.Add("10日")
        cmbExpirationDate.Items.Add("1ヶ月")
        cmbExpirationDate.Items.Add("3ヶ月")
        cmbExpirationDate.Items.Add("6ヶ月")
        ' The setting is used directly as the index, 0 being "(なし)"; the item order must match the
        ' Select Case in cmdSplit_Click.
        cmbExpirationDate.SelectedIndex = p_intExpirationDate

        ' Setting Checked raises chkPassword_CheckedChanged, which enables or clears and disables
        ' the password box.
        If p_intPasswordFlg = 1 Then
            chkPassword.Checked = True
        Else
            chkPassword.Checked = False
        End If

    End Sub

    Private Sub chkPassword_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkPassword.CheckedChanged
        If chkPassword.Checked = True Then
            txtPassword.Enabled = True
            txtPassword.Focus()
        Else
            ' Clears any typed password so a stale value is not left behind the disabled box.
            txtPassword.Text = Nothing
            txtPassword.Enabled = False
        End If
    End Sub

    Private Sub cmdSFind_Click(sender As System.Object, e As System.EventArgs) Handles cmdSFind.Click
        Dim fld As New FolderBrowserDialog
        fld.Description = "フォルダを指定してください。"
        fld.RootFolder = System.Environment.SpecialFolder.Desktop
        fld.ShowNewFolderButton = True  'フォルダ生成を許可する
        If fld.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            txtFilePath.Text = fld.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Both radio buttons raise CheckedChanged on a switch; only the one becoming checked changes
    ''' the path controls.
    ''' </summary>
    Private Sub optSaveFolder1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optSaveFolder1.CheckedChanged
        If optSaveFolder1.Checked = True Then
            txtFilePath.Enabled = False
            cmdSFind.Enabled = False
        End If
    End Sub

    Private Sub optSaveFolder2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optSaveFolder2.CheckedChanged
        If optSaveFolder2.Checked = True Then
            txtFilePath.Enabled = True
            cmdSFind.Enabled = True
        End If
    End Sub

    Private Sub cmdSplit_Click(sender As System.Object, e As System.EventArgs) Handles cmdSplit.Click
        Dim lngSplitFileCnt As Decimal
        Dim lngSplitFileSize As Decimal '分割サイズ
        Dim intFile As Integer
        Dim errflg As Boolean
        Dim intExpirationDate As Integer
        Dim strExpirationDate As String
        Dim intPasswordFlg As Integer
        Dim strPassword As String
        Dim CreateFileName As String
        Dim CreateFileName2 As String
        Dim createdirflg As Integer

        Dim i As Integer
        Dim Msg As String
        Dim pDir As String  '分割保存先フォルダパス

        ' Checks run in order folder, count, password; each failure focuses the field and exits
        ' before any folder or file is touched.
        If optSaveFolder2.Checked = True Then
            '分割後のファイル出力チェック
            If TextNullConv(txtFilePath.Text) = Nothing Then
                MessageBox.Show("保存先フォルダを入力してください", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtFilePath.Focus()
                Exit Sub

            ElseIf Dir(txtFilePath.Text, FileAttribute.Directory) = Nothing Then
                MessageBox.Show("保存先フォルダが不正です", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtFilePath.Focus()
                Exit Sub

            End If
        End If

        If optSplitFileCnt.Checked = True Then
            ' A split count must be at least 2; text that converts to 0 or 1 is refused.
            If TextNumConv(txtFileCnt.Text) <= 1 Then
                MessageBox.Show("正しい分割数を入力してください", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtFileCnt.Focus()
                Exit Sub
            End If
        End If

        If chkPassword.Checked = True Then
            If TextNullConv(txtPassword.Text) = Nothing Then
                MessageBox.Show("パスワードを入力してください", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtPassword.Focus()
                Exit Sub
            End If
        End If

        Cursor.Current = Cursors.WaitCursor

        ' The collection is read with 1-based indexes.
        For i = 1 To p_colSUFile.Count
            Msg = ""
            '分割後のファイル格納用フォルダ名を作成
            If optSaveFolder2.Checked = True Then
                '分割フォルダを保存先フォルダに設定
                pDir = txtFilePath.Text
            Else
                ' With the first option each file's volumes go under that file's own folder.
                pDir = TextNullConv(p_colSUFile(i).FilePath)
            End If

            If optSplitSize.Checked = True Then
                '分割サイズでラジオボタン選択済
                '分割サイズで処理
                lngSplitFileSize = CDec(cmbSFileSize.Text)
                ' The part count is the quotient rounded up: 2,500,000 bytes with 1000000 gives
                ' Floor(2.5) = 2, and the nonzero remainder 500,000 adds one part, so 3.
                lngSplitFileCnt = Math.Floor(TextNumConv(p_colSUFile(i).FileSize / cmbSFileSize.Text))
                If p_colSUFile(i).FileSize Mod cmbSFileSize.Text <> 0 Then
                    lngSplitFileCnt += 1
                End If
            Else
                '分割数でラジオボタン選択済
                lngSplitFileSize = Math.Ceiling(TextNumConv(p_colSUFile(i).FileSize / txtFileCnt.Text))
                ' By count the part size is rounded up so the parts cover the file, e.g. 2,500,000
                ' bytes into 3 gives 833,334 bytes each; the count is used as entered.
                lngSplitFileCnt = TextNumConv(txtFileCnt.Text)
            End If

            '暗号化暗号作成
            '(有効期限の設定)
            strExpirationDate = ""
            ' Any choice other than "(なし)" sets the expiry flag to 1 and stores today plus the
            ' chosen days or months as yyyy/MM/dd.
            If cmbExpirationDate.SelectedIndex > 0 Then

                intExpirationDate = 1

                Select Case cmbExpirationDate.SelectedIndex
                    Case 1
                        strExpirationDate = Format(DateAdd(DateInterval.Day, 1, Now.Date), "yyyy/MM/dd")
                    Case 2
                        strExpirationDate = Format(DateAdd(DateInterval.Day, 2, Now.Date), "yyyy/MM/dd")
                    Case 3
                        strExpirationDate = Format(DateAdd(DateInterval.Day, 3, Now.Date), "yyyy/MM/dd")
                    Case 4
                        strExpirationDate = Format(DateAdd(DateInterval.Day, 7, Now.Date), "yyyy/MM/dd")
                    Case 5
                        strExpirationDate = Format(DateAdd(DateInterval.Day, 10, Now.Date), "yyyy/MM/dd")
                    Case 6
                        strExpirationDate = Format(DateAdd(DateInterval.Month, 1, Now.Date), "yyyy/MM/dd")
                    Case 7
                        strExpirationDate = Format(DateAdd(DateInterval.Month, 3, Now.Date), "yyyy/MM/dd")
                    Case 8
                        strExpirationDate = Format(DateAdd(DateInterval.Month, 6, Now.Date), "yyyy/MM/dd")
                End Select

            Else
                '有効期限なし
                intExpirationDate = 0
                ' With no expiry the date line is still written, holding a random 10-character
                ' string instead.
                strExpirationDate = procDummyCD()
            End If

            '(パスワードの設定)
            If chkPassword.Checked = True Then
                intPasswordFlg = 1
                strPassword = TextNullConv(txtPassword.Text)
            Else
                intPasswordFlg = 0
                ' Without a password the password lines are still written, holding a random
                ' 10-character string.
                strPassword = procDummyCD()
            End If

            '取り込みファイル名の作成
            CreateFileName = Strings.Left(p_colSUFile(i).SplitFileName, InStrRev(p_colSUFile(i).SplitFileName, "@") - 1)
            CreateFileName2 = Strings.Left(p_colSUFile(i).SplitFileName, InStrRev(p_colSUFile(i).SplitFileName, ".") - 1)

            ' Records whether this pass created the subfolder, so a failed split removes only
            ' folders it made.
            createdirflg = 0
            If Dir(pDir & "\" & CreateFileName, FileAttribute.Directory) = Nothing Then
                'フォルダが存在しないので作成
                createdirflg = 1
                MkDir(pDir & "\" & CreateFileName)
            End If

            ' The header file keeps the SplitFileName itself inside the subfolder; an existing one
            ' is deleted and rewritten in the Else branch.
            If Dir(pDir & "\" & CreateFileName & "\" & p_colSUFile(i).SplitFileName, FileAttribute.Normal) = Nothing Then
                'メインファイル作成
                intFile = FreeFile()
                FileOpen(intFile, pDir & "\" & CreateFileName & "\" & p_colSUFile(i).SplitFileName, OpenMode.Output, OpenAccess.Write)
                ' Twelve lines, each encrypted with the same key; their order is the file layout:
                ' date, time, filler, part count, original size, password, expiry flag, expiry
                ' date, password flag, filler, password again, filler.
                Print(intFile, EncryptString(Format(Now.Date, "yyyy/MM/dd"), "lorrinor") & vbCrLf)
                Print(intFile, EncryptString(Format(Now, "HH:mm"), "lorrinor") & vbCrLf)
                Print(intFile, EncryptString(procDummyCD(), "lorrinor") & vbCrLf)
                Print(intFile, EncryptString(lngSplitFileCnt, "lorrinor") & vbCrLf)
                Print(intFile, EncryptString(p_colSUFile(i).FileSize.ToString, "lorrinor") & vbCrLf)
                Print(intFile, EncryptString(strPassword, "lorrinor") & vbCrLf)
                Print(intFile, EncryptString(intExpirationDate, "lorrinor") & vbCrLf)
                Print(intFile, EncryptString(strExpirationDate, "lorrinor") & vbCrLf)
                Print(intFile, EncryptString(intPasswordFlg, "lorrinor") & vbCrLf)
                Print(intFile, EncryptString(procDummyCD(), "lorrinor") & vbCrLf)
                Print(intFile, EncryptString(strPassword, "lorrinor") & vbCrLf)
                Print(intFile, EncryptString(procDummyCD(), "lorrinor") & vbCrLf)
                FileClose(intFile)
            Else
                ' Deletes the old header, then writes the same twelve lines as the branch above.
                Kill(pDir & "\" & CreateFileName & "\" & p_colSUFile(i).SplitFileName)
                'メインファイル作成
                intFile = FreeFile()
                FileOpen(intFile, pDir & "\" & CreateFileName & "\" & p_colSUFile(i).SplitFileName, OpenMode.Output, OpenAccess.Write)
                Print(intFile, EncryptString(Format(Now.Date, "yyyy/MM/dd"), "lorrinor") & vbCrLf)
                Print(intFile, EncryptString(Format(Now, "HH:mm"), "lorrinor") & vbCrLf)
                Print(intFile, EncryptString(procDummyCD(), "lorrinor") & vbCrLf)
                Print(intFile, EncryptString(lngSplitFileCnt, "lorrinor") & vbCrLf)
                Print(intFile, EncryptString(p_colSUFile(i).FileSize.ToString, "lorrinor") & vbCrLf)
                Print(intFile, EncryptString(strPassword, "lorrinor") & vbCrLf)
                Print(intFile, EncryptString(intExpirationDate, "lorrinor") & vbCrLf)
                Print(intFile, EncryptString(strExpirationDate, "lorrinor") & vbCrLf)
                Print(intFile, EncryptString(intPasswordFlg, "lorrinor") & vbCrLf)
                Print(intFile, EncryptString(procDummyCD(), "lorrinor") & vbCrLf)
                Print(intFile, EncryptString(strPassword, "lorrinor") & vbCrLf)
                Print(intFile, EncryptString(procDummyCD(), "lorrinor") & vbCrLf)
                FileClose(intFile)
            End If


            ' The chosen count and part size are stored on the item before splitting, so they are
            ' kept even when the split fails.
            p_colSUFile(i).ProcMode = 0
            p_colSUFile(i).FileCnt = lngSplitFileCnt
            p_colSUFile(i).FileSplitSize = lngSplitFileSize

            ' Volumes are numbered from .001 in the subfolder; CnvMltVol returns False on failure
            ' and leaves its message in Msg.
            errflg = CnvMltVol(p_colSUFile(i).FileFullPath, pDir & "\" & CreateFileName & "\" & CreateFileName2 & ".001", lngSplitFileSize, Msg)
            If errflg = False Then
                'エラー
                p_colSUFile(i).Result = 1
                p_colSUFile(i).ErrDescription = Msg

                ' The wildcard Kill removes every file in the folder, header included, before
                ' RmDir, which needs an empty folder; a folder that existed before is left as it
                ' was.
                If createdirflg = 1 Then
                    Kill(pDir & "\" & CreateFileName & "\*")
                    RmDir(pDir & "\" & CreateFileName)
                End If
            Else
                '正常終了
                p_colSUFile(i).Result = 0
            End If

        Next

        Cursor.Current = Cursors.Default
        ' Set to 1 once all files are processed, even if some failed; per-file success is in each
        ' item's Result.
        m_intSFlg = 1

        frmResult.ShowDialog(Me)

        ' Disposing the modal form ends ShowDialog, so Init returns the flag.
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Size and count are exclusive: choosing size enables the size list and locks the count box,
    ''' and optSplitFileCnt_Click does the reverse.
    ''' </summary>
    Private Sub optSplitSize_Click(sender As System.Object, e As System.EventArgs) Handles optSplitSize.Click
        Me.cmbSFileSize.Enabled = True
        Me.txtFileCnt.Enabled = False
        Me.cmbSFileSize.Focus()
    End Sub

    Private Sub optSplitFileCnt_Click(sender As System.Object, e As System.EventArgs) Handles optSplitFileCnt.Click
        Me.cmbSFileSize.Enabled = False
        Me.txtFileCnt.Enabled = True
        Me.txtFileCnt.Focus()
    End Sub
End Class
