''' <summary>
''' Main window of a file split and join tool, holding the queued files as ListView rows and
''' dispatching them to split or join. Files arrive from the open dialog, a drag-and-drop onto the
''' list, or the first command-line argument, and each row stores the name, a derived target name, a
''' "#,#"-formatted size, a type name and the folder. m_intMode is set by the extension of each
''' added file (0 for anything but .dsu, 1 for .dsu), and while rows exist a file of the other kind
''' is refused. Split copies the rows into the shared p_colSUFile collection and hands off to
''' frmSplit. Join reads each .dsu header, applies its password and expiry flags, rebuilds the file
''' with CnvSglVol and shows one result per row in frmResult. On load, defaults come from an INI
''' file or built-in values, and a value in the current user's registry governs a usage period that
''' can disable the form.
''' </summary>
Public Class frmMain

    '各Form モジュール : frmMain.frm
    '概要             : メイン参照フォーム

    Private m_decFileGCnt As Decimal            '表示件数
    ''' <summary>
    ''' Byte total of all rows, rebuilt from scratch by GetFileCntSize out of column 2 and shown in
    ''' toolFileCnt.
    ''' </summary>
    Private m_decFileGSize As Decimal           '表示サイズ
    ''' <summary>
    ''' Set by every successful add and reset to 0 by Clear and load; procSplit needs 0 and
    ''' procUnion needs 1.
    ''' </summary>
    Private m_intMode As Integer                '分割/結合モード
    '                                           '0:分割/1:結合

    '共通処理-------------------------------------------------------------------
    Private Function CheckDate() As Boolean

        ' Any runtime error jumps to Err_Renamed, which shows the error and leaves the function
        ' with its result still False.
        On Error GoTo Err_Renamed

        Dim strSecret As String     '秘密データ
        ' The result stays False on every early exit and becomes True only when the checks reach
        ' the end.
        CheckDate = False           '初期処理
        '秘密データの呼出し
        strSecret = RegGetValue2(hKeyConstants.HKEY_CURRENT_USER, "Software\LorroTor\DFS", "UnSecret")
        ' Three cases follow: no stored value writes one, a value that decodes to a date starts a
        ' 40-day period, and any other value is checked as a serial against an MD5 digest.
        If TextNullConv(strSecret) <> vbNullString Then                     '秘密キー取得
            '取得出来た時の処理 
            If IsDate(PassDateConv(TextNullConv(strSecret))) = True Then    '秘密データは日付化を検証  
                ' Both sides are formatted as yyyyMMdd and converted to Long, so numeric order
                ' matches calendar order and time of day is ignored; with >= the block begins on
                ' the 40th day after the stored day.
                If CLng(Format(Now, "yyyyMMdd")) >= CLng(Format(DateAdd("d", 40, PassDateConv(CStr(strSecret))), "yyyyMMdd")) Then
                    MessageBox.Show("ご利用期間が過ぎましたので、継続の手続きを行って下さい。継続方法はヘルプを参照して下さい", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    '終了とする
                    MainFormEnabled(False) 'メイン画面を操作出来なくする処理
                    ' The shared flag records the blocked state for other code, after
                    ' MainFormEnabled(False) has already disabled the main window.
                    p_intDateCheckFlg = 1
                    Exit Function
                End If
            Else                                                                '秘密データはシリアル検証
                Dim md5 As clsMD5

                md5 = New clsMD5
                ' The stored text must equal the lower-case hex digest of ProcUnSecret's result; a
                ' match sets p_intLicenceFlg to 1, and a mismatch blocks the form the same way an
                ' expired period does.
                If TextNullConv(strSecret) <> LCase(md5.DigestStrToHexStr(ProcUnSecret())) Then
                    '取得した秘密データを検証してNGの時の処理
                    MessageBox.Show("ご利用期間が過ぎましたので、継続の手続きを行って下さい。継続方法はヘルプを参照して下さい", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    '終了とする
                    MainFormEnabled(False) 'メイン画面を操作出来なくする処理
                    p_intDateCheckFlg = 1
                    Exit Function
                Else
                    p_intLicenceFlg = 1
                End If
                ' Reached only on the matching path, because the mismatch branch exits first.
                md5 = Nothing
            End If
        Else                                                                '秘密キー取得出来無かった時の処理
            ' On the first run no value exists, so today's date is stored through DatePassConv,
            ' and later starts measure the 40 days from it.
            RegSetValue2(hKeyConstants.HKEY_CURRENT_USER, _
                        "Software\LorroTor\DFS", _
                        "UnSecret", _
                        0, _
                        DatePassConv(Format(Now, "yyyy/MM/dd")))
        End If

        CheckDate = True            '正常終了
        Exit Function
' Shared error exit: shows Err.Number and Err.Description with the form title and returns False.
Err_Renamed:
        MessageBox.Show("エラー番号：" & CStr(Err.Number) & vbCrLf & _
                         "エラー内容：" & Err.Description, _
                         Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Function
    '******************************************************************************
    'プロシージャ名 : procSplit
    '機能           : 分割処理
    '返り値         : なし
    '備考           :
    '******************************************************************************
    Private Sub procSplit()
        Dim FileCnt As Integer
        Dim File As clsFile

        ' Both guards show the same message; an empty list and a list of .dsu rows (mode 1) are
        ' both refused.
        If ListView1.Items.Count = 0 Then
            MessageBox.Show("分割出来るファイルがありません", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If m_intMode = 1 Then
            MessageBox.Show("分割出来るファイルがありません", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Emptied first so the collection holds exactly the current rows, in list order.
        p_colSUFile.Clear()
        For FileCnt = 0 To ListView1.Items.Count - 1
            File = New clsFile
            '情報設定
            File.FileFullPath = ListView1.Items(FileCnt).SubItems(4).Text & "\" & ListView1.Items(FileCnt).Text
            File.FileName = ListView1.Items(FileCnt).Text
            File.FilePath = ListView1.Items(FileCnt).SubItems(4).Text
            ' TextNumConv turns the "#,#" text back into a number, for example "1,048,576" into
            ' 1048576.
            File.FileSize = TextNumConv(ListView1.Items(FileCnt).SubItems(2).Text)
            File.FileType = ListView1.Items(FileCnt).SubItems(3).Text
            File.SplitFileName = ListView1.Items(FileCnt).SubItems(1).Text
            p_colSUFile.Add(File)
            File = Nothing
        Next
        ' The list is cleared only when frmSplit.Init returns 1; any other result keeps the rows
        ' so the user can retry.
        If frmSplit.Init() = 1 Then
            Clear()
        End If

    End Sub
    ''' <summary>
    ''' Joins every listed .dsu file in order, recording one clsFile result per row, then shows the
    ''' results and clears the list.
    ''' </summary>
    Private Sub procUnion()
        Dim File As clsFile
        Dim Cnt As Integer

        Dim strinFileName As String         '開く分割ファイル(元ファイル)
        Dim strDummy1 As String             'ダミー
        Dim decSplitFileCnt As Decimal      '分割数

        Dim decFileSize As Decimal          '元ファイルサイズ
        Dim strPassword As String           'パスワード
        Dim intExpFlag As Integer           '有効期限フラグ
        Dim strExp As String                '有効期限
        Dim intPassFlag As Integer          'パスワードフラグ
        Dim strDummy2 As String             'ダミー
        Dim strPasswordChk As String        '検証用パスワード

        Dim strPartPath As String           '先頭の分割ファイル(.001)のパス

        Dim lngResult As Integer            '結果
        Dim strErrDescription As String     'エラー内容
        Dim fFileNumber As Integer          'ファイル番号
        Dim strSplitTime As String          '分割時刻

        If ListView1.Items.Count = 0 Then
            MessageBox.Show("結合出来るファイルがありません", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Mode 0 means the rows are ordinary files, which cannot be joined.
        If m_intMode = 0 Then
            MessageBox.Show("結合ファイルがありませんので結合出来ません", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor

        ' Refilled below with exactly one entry per row, successful or not, for frmResult to show.
        p_colSUFile.Clear()
        For Cnt = 0 To ListView1.Items.Count - 1
            '情報設定
            File = New clsFile
            ' Reset for each row so an earlier failure or message does not carry over to the next
            ' file.
            lngResult = 0

            strErrDescription = vbNullString
            '結合ファイルを開く
            fFileNumber = FreeFile()

            ' The header is read as text lines; the order of the eleven LineInput calls fixes its
            ' layout, so dropping or reordering one shifts every later field.
            FileOpen(fFileNumber, ListView1.Items(Cnt).SubItems(4).Text & "\" & ListView1.Items(Cnt).Text, OpenMode.Input)
            Try
                ' This first value is replaced further down by the output path built from the list
                ' row.
                strinFileName = DecryptString(LineInput(fFileNumber), "lorrinor")      '分割日付
                strSplitTime = DecryptString(LineInput(fFileNumber), "lorrinor")       '分割時刻
                strDummy1 = DecryptString(LineInput(fFileNumber), "lorrinor")          'ダミー
                ' The part count read here is passed to CnvSglVol as the number of parts to
                ' combine.
                decSplitFileCnt = CDec(DecryptString(LineInput(fFileNumber), "lorrinor")) '分割数
                decFileSize = CDec(DecryptString(LineInput(fFileNumber), "lorrinor"))     '元ファイルサイズ
                strPassword = DecryptString(LineInput(fFileNumber), "lorrinor")        'パスワード
                intExpFlag = CInt(DecryptString(LineInput(fFileNumber), "lorrinor"))   '有効期限フラグ
                strExp = DecryptString(LineInput(fFileNumber), "lorrinor")             '有効期限
                intPassFlag = CInt(DecryptString(LineInput(fFileNumber), "lorrinor"))  'パスワードフラグ
                strDummy2 = DecryptString(LineInput(fFileNumber), "lorrinor")          'ダミー
                strPasswordChk = DecryptString(LineInput(fFileNumber), "lorrinor")     '検証用パスワード
            Finally
                ' Finally releases the file number even when a read or a CDec/CInt conversion
                ' throws.
                FileClose(fFileNumber)
            End Try

            strPartPath = Strings.Left(ListView1.Items(Cnt).Text, InStrRev(ListView1.Items(Cnt).Text, ".") - 1)
            strPartPath = ListView1.Items(Cnt).SubItems(4).Text & "\" & strPartPath & ".001"
            '保存用ファイル名作成
            strinFileName = ListView1.Items(Cnt).SubItems(4).Text & "\" & ListView1.Items(Cnt).SubItems(1).Text
            '結合するファイルの実行
            If intPassFlag = 1 Then
                '分割時にパスワードでの保護ありだった時
                If strPassword <> strPasswordChk Then
                    '登録時のパスワードと入れているパスワードが違っていた時
                    lngResult = 1
                    ' GoTo skips the conversion but still reaches labelFileErr, so the refused row
                    ' is recorded with Result 1 and this message.
                    strErrDescription = "パスワードが変更された形跡がありますので結合出来ません"
                    GoTo labelFileErr
                End If
            End If
            ' Both dates become yyyyMMdd strings of equal length, which compare in calendar order;
            ' joining is allowed through the expiry day itself and refused from the next day.
            If intExpFlag = 1 Then
                '分割時に有効期限での保護ありだった時
                If Format(Date.Parse(strExp), "yyyyMMdd") < Format(Date.Now, "yyyyMMdd") Then
                    lngResult = 1
                    ' Same path as the password refusal: no conversion, but a failed result is
                    ' kept for this row.
                    strErrDescription = "有効期限が過ぎていますので結合出来ません"
                    GoTo labelFileErr
                End If

            End If
            If intPassFlag = 1 Then
                'パスワード判定が必要な時
                If frmPassword.Init(strPassword) = 0 Then
                Else
                    ' A non-zero return from frmPassword.Init stops the whole join: no result
                    ' form, no Clear, and rows already joined stay joined.
                    Cursor.Current = Cursors.Default
                    File = Nothing
                    Exit Sub
                End If
                ' On a False return only the flag is set here; the message stored for the row is
                ' whatever strErrDescription holds afterwards.
                If CnvSglVol(strPartPath, strinFileName, decSplitFileCnt, strErrDescription) = False Then
                    lngResult = 1
                End If
            Else
                If CnvSglVol(strPartPath, strinFileName, decSplitFileCnt, strErrDescription) = False Then
                    lngResult = 1
                End If
            End If
' Reached by normal flow and by both refusals, so every row adds exactly one entry to p_colSUFile.
labelFileErr:
            File.FileFullPath = ListView1.Items(Cnt).SubItems(4).Text & "\" & ListView1.Items(Cnt).Text
            ' For join results FileName takes the restored name from column 1 and SplitFileName
            ' the .dsu name, the reverse of procSplit.
            File.FileName = ListView1.Items(Cnt).SubItems(1).Text
            File.SplitFileName = ListView1.Items(Cnt).Text
            File.FilePath = ListView1.Items(Cnt).SubItems(4).Text
            File.FileSize = TextNumConv(ListView1.Items(Cnt).SubItems(2).Text)
            File.FileType = ListView1.Items(Cnt).SubItems(3).Text
            File.Result = lngResult
            File.ErrDescription = strErrDescription
            ' ProcMode 1 marks a join entry; the count and split size are fixed at 1 and 0 because
            ' no splitting happens.
            File.ProcMode = 1

            File.FileCnt = 1
            File.FileSplitSize = 0

            p_colSUFile.Add(File)
            File = Nothing
        Next Cnt
        Cursor.Current = Cursors.Default
        ' The results dialog is modal, and the list is cleared after it closes whatever the
        ' outcomes were.
        frmResult.ShowDialog(Me)

        Clear()

    End Sub
    '******************************************************************************
    'プロシージャ名 : FileReName
    '機能           : 選択されているファイル名の変更処理
    '返り値         : なし
    '備考           :
    '******************************************************************************
    Private Sub FileReName()
        ' Only the first selected row is used, and frmReName.Init receives its column 1 target
        ' name, not the source name.
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                'Item (キーが無い場合)
                frmReName.Init(ListView1.SelectedItems(0).SubItems(1).Text)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Selects every row, for example before ListDelete removes them all.
    ''' </summary>
    Private Sub AllSelect()
        Dim Cnt As Integer

        If ListView1.Items.Count > 0 Then
            For Cnt = 0 To ListView1.Items.Count - 1
                ListView1.Items(Cnt).Selected = True
            Next
        End If
    End Sub
    ''' <summary>
    ''' Recounts from the rows instead of adjusting totals, so it stays correct after any add or
    ''' delete.
    ''' </summary>
    Private Sub GetFileCntSize()
        Dim Cnt As Integer

        m_decFileGCnt = 0
        m_decFileGSize = 0
        For Cnt = 0 To ListView1.Items.Count - 1
            m_decFileGCnt = m_decFileGCnt + 1
            ' For sizes "1,024" and "2,048" the totals become 2 and 3072, shown as "2file(s) ,
            ' 3,072bytes".
            m_decFileGSize = m_decFileGSize + TextNumConv(ListView1.Items(Cnt).SubItems(2).Text)
        Next

        ' "#,#" prints nothing for zero, so an empty total shows just "bytes" after the count.
        toolFileCnt.Text = CStr(m_decFileGCnt) & "file(s) , " & Format(m_decFileGSize, "#,#") & "bytes"
    End Sub
    '******************************************************************************
    'プロシージャ名 : procFileOpen
    '機能           : ファイル読込処理
    '返り値         : なし
    '備考           :
    '******************************************************************************
    Private Sub procFileOpen()
        Dim dblFileSize As Decimal
        Dim lngFileChk As Integer
        Dim strFileFullName As String       'ファイル名
        Dim strFileName As String           'ファイル名(拡張子付き)
        Dim strFileType As String           '種類
        Dim strFilePath As String           '場所

        Dim dlg As New OpenFileDialog

        dlg.FileName = ""
        dlg.InitialDirectory = ""
        dlg.Filter = _
            "すべてのファイル(*.*)|*.*"
        dlg.FilterIndex = 1
        dlg.Title = "開くファイルを選択してください"
        dlg.RestoreDirectory = True 'ダイアログボックスを閉じる前に現在のフォルダを復元する
        dlg.CheckFileExists = True  'ファイルが存在しない場合は警告を表示する
        dlg.CheckPathExists = True  'パスが存在しない場合は警告を表示する
        ' Cancelling the dialog leaves the list and mode untouched.
        If dlg.ShowDialog() = DialogResult.OK Then
            '「OK」ボタンが押された場合は、選択されたファイルページを取得し、それをカレントファイルとして扱う
            Dim info As New IO.FileInfo(dlg.FileName)
            strFileFullName = dlg.FileName
            strFileName = info.Name
            dblFileSize = info.Length
            strFileType = GetTypeName(dlg.FileName)
            strFilePath = info.DirectoryName
            '同名チェック
            If ListView1.Items.Count > 0 Then
                ' With rows present, mode 0 refuses .dsu files and mode 1 refuses anything else;
                ' the extension is uppercased, so case does not matter.
                If m_intMode = 0 Then
                    If StrConv(info.Extension, VbStrConv.Uppercase) = ".DSU" Then
                        MessageBox.Show("結合ファイルが追加されている場合は、分割は出来ません", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                ElseIf StrConv(info.Extension, VbStrConv.Uppercase) <> ".DSU" Then
                    MessageBox.Show("結合ファイルが追加されている場合は、分割は出来ません", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            End If
            ' Given the check above, this changes the mode only when the list was empty; otherwise
            ' it sets the same value again.
            If StrConv(info.Extension, VbStrConv.Uppercase) <> ".DSU" Then
                m_intMode = 0
                Me.Text = "lorrinor -分割モード-"
            Else
                m_intMode = 1
                Me.Text = "lorrinor -結合モード-"
            End If

            ' Only the bare file name is compared, so a file with the same name from another
            ' folder is refused too, as the message says.
            lngFileChk = 0
            For cnt As Integer = 0 To ListView1.Items.Count - 1
                If ListView1.Items(cnt).Text = strFileName Then
                    lngFileChk = 1
                End If
            Next
            ' Unlike the drop handler, a duplicate here is reported to the user.
            If lngFileChk = 1 Then
                MessageBox.Show("指定されたファイルは既に追加されてるか同名ファイルが存在していますので追加出来ません", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ListView1.Items.Add(strFileName)
            If m_intMode = 0 Then
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add( _
                        IO.Path.GetFileNameWithoutExtension(strFileName) & _
                        "@" & _
                        Mid(info.Extension, 2) & _
                        ".dsu")
            Else
                Dim strCach As String

                strCach = Strings.Left(strFileName, InStrRev(strFileName, ".") - 1)
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add( _
                        Strings.Left(strCach, InStrRev(strCach, "@") - 1) & _
                        "." & _
                        Mid(strCach, InStrRev(strCach, "@") + 1))
            End If
            ' Stored formatted, so TextNumConv must parse it back wherever a number is needed.
            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(Format(dblFileSize, "#,#"))
            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(strFileType)
            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(strFilePath)

            ' Totals refresh only after a row is actually added.
            GetFileCntSize()
        End If

    End Sub
    ''' <summary>
    ''' Resets to the startup state: empty list and collection, split mode, zero totals and the
    ''' split-mode title.
    ''' </summary>
    Private Sub Clear()

        p_colSUFile.Clear()

        m_intMode = 0
        m_decFileGCnt = 0
        m_decFileGSize = 0
        Me.Text = "lorrinor -分割モード-"
        ListView1.Items.Clear()
        toolFileCnt.Text = CStr(m_decFileGCnt) & "file(s) , " & Format(m_decFileGSize, "#,#") & "bytes"

    End Sub
    '******************************************************************************
    'プロシージャ名 : ListDelete
    '機能           : リスト上の選択中データの削除
    '返り値         : なし
    '備考           : すべて消した場合は変数をすべてクリア
    '******************************************************************************
    Private Sub ListDelete()
        Dim Cnt As Integer

        If ListView1.Items.Count > 0 Then

            ' Walks the selection from last to first, so removing one row leaves the lower
            ' selection indexes still pointing at their rows.
            For Cnt = ListView1.SelectedItems.Count - 1 To 0 Step -1
                ListView1.Items.RemoveAt(ListView1.SelectedItems(Cnt).Index)
            Next
            ' An empty list goes through Clear so the mode resets and the next file of either kind
            ' is accepted.
            If ListView1.Items.Count = 0 Then
                '件数ゼロの場合はすべての変数をクリア
                Clear()
            Else
                GetFileCntSize()
            End If
        End If
    End Sub

    '--フォーム処理---------------------------------------------------------------------------------------------------------------

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        End

    End Sub

    '******************************************************************************
    'プロシージャ名 : frmMain_Load
    '機能           : ロード時の処理(iniファイル読込を含む)
    '返り値         : なし
    '備考           :
    '******************************************************************************
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim strInfo As String                   'テンポラリ情報 
        Dim dblFileSize As Decimal
        Dim lngFileChk As Integer
        Dim strFileFullName As String           'ファイル名
        Dim strFileName As String               'ファイル名(拡張子付き)
        Dim strFileType As String               '種類
        Dim strFilePath As String               '場所

        ' Same starting values as Clear, set before any INI or command-line input.
        m_intMode = 0
        m_decFileGCnt = 0
        m_decFileGSize = 0
        Me.Text = "lorrinor -分割モード-"
        toolFileCnt.Text = CStr(m_decFileGCnt) & "file(s) , " & Format(m_decFileGSize, "#,#") & "bytes"

        'データ入力
        If Dir(GetAppPath() & "\" & P_STR_INI_FILE_NAME) <> "" Then
            'INIFILE設定
            Dim intInfoSize As Integer = 255
            '分割方法
            strInfo = StrDup(intInfoSize, " ")
            ' The API fills the 255-space buffer with the value and a terminating null; Trim
            ' removes the trailing spaces but keeps the null, so Left with length minus 1 drops
            ' it: "3" plus null gives "3".
            GetPrivateProfileString("FILE", "SplitMode", "", strInfo, intInfoSize, GetAppPath() & "\" & P_STR_INI_FILE_NAME)
            ' A missing key leaves only the null, which yields an empty string, and CInt raises an
            ' error on that.
            p_intSplitMode = CInt(Strings.Left(strInfo, Len(Trim(strInfo)) - 1))

            '1ファイルの容量
            strInfo = StrDup(intInfoSize, " ")
            GetPrivateProfileString("FILE", "SplitFileSize", "", strInfo, intInfoSize, GetAppPath() & "\" & P_STR_INI_FILE_NAME)
            p_intSplitFileSize = CInt(Strings.Left(strInfo, Len(Trim(strInfo)) - 1))

            '1ファイルの数
            strInfo = StrDup(intInfoSize, " ")
            GetPrivateProfileString("FILE", "SplitFileCnt", "", strInfo, intInfoSize, GetAppPath() & "\" & P_STR_INI_FILE_NAME)
            p_intSplitFileCnt = CInt(Strings.Left(strInfo, Len(Trim(strInfo)) - 1))

            '保存場所
            strInfo = StrDup(intInfoSize, " ")
            GetPrivateProfileString("FILE", "SavePath", "", strInfo, intInfoSize, GetAppPath() & "\" & P_STR_INI_FILE_NAME)
            ' Same trimming as the numeric keys, kept as text.
            p_strSavePath = Strings.Left(strInfo, Len(Trim(strInfo)) - 1)

            '有効期限
            strInfo = StrDup(intInfoSize, " ")
            GetPrivateProfileString("FILE", "ExpirationDate", "", strInfo, intInfoSize, GetAppPath() & "\" & P_STR_INI_FILE_NAME)
            p_intExpirationDate = CInt(Strings.Left(strInfo, Len(Trim(strInfo)) - 1))

            'パスワード
            strInfo = StrDup(intInfoSize, " ")
            GetPrivateProfileString("FILE", "Password", "", strInfo, intInfoSize, GetAppPath() & "\" & P_STR_INI_FILE_NAME)
            p_intPasswordFlg = CInt(Strings.Left(strInfo, Len(Trim(strInfo)) - 1))
        Else
            ' Built-in defaults used only when the INI file is absent.
            p_intSplitMode = 0              '分割モード
            p_intSplitFileSize = 2          '1ファイルの容量
            p_intSplitFileCnt = 0           '1ファイルの数
            p_strSavePath = vbNullString    '保存場所
            p_intExpirationDate = 0         '有効期限
            p_intPasswordFlg = 0            'パスワード
        End If

        '右クリックメニューイベント付与
        ListView1.ContextMenuStrip = ContextMenuStrip1

        ' The return value is not used; any block takes effect through the shared flag and the
        ' disabled form.
        CheckDate()
        ProUnSecretRegCheck()

        '起動時実行ファイルのドラッグドロップ
        If System.Environment.GetCommandLineArgs.Length > 1 Then

            ' Only args(1) is used, since args(0) is the program path; further arguments are
            ' ignored.
            Dim args() As String = System.Environment.GetCommandLineArgs()

            strFileFullName = args(1)
            Dim info As New IO.FileInfo(strFileFullName)
            strFileName = info.Name
            dblFileSize = info.Length
            strFileType = GetTypeName(strFileFullName)
            strFilePath = info.DirectoryName
            '同名チェック
            If StrConv(info.Extension, VbStrConv.Uppercase) <> ".DSU" Then
                ' The list is still empty at load, so no mode conflict is possible and the mode
                ' simply follows this file.
                m_intMode = 0
                Me.Text = "lorrinor -分割モード-"
            Else
                m_intMode = 1
                Me.Text = "lorrinor -結合モード-"
            End If

            lngFileChk = 0
            For cnt As Integer = 0 To ListView1.Items.Count - 1
                If ListView1.Items(cnt).Text = strFileName Then
                    lngFileChk = 1
                End If
            Next
            ' With the list empty the duplicate check always passes here.
            If lngFileChk = 0 Then
                ListView1.Items.Add(strFileName)
                If m_intMode = 0 Then
                    ' Same naming rules as procFileOpen, for the same reasons.
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add( _
                            IO.Path.GetFileNameWithoutExtension(strFileName) & _
                            "@" & _
                            Mid(info.Extension, 2) & _
                            ".dsu")
                Else
                    Dim strCach As String

                    strCach = Strings.Left(strFileName, InStrRev(strFileName, ".") - 1)
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add( _
                            Strings.Left(strCach, InStrRev(strCach, "@") - 1) & _
                            "." & _
                            Mid(strCach, InStrRev(strCach, "@") + 1))
                End If
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(Format(dblFileSize, "#,#"))
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(strFileType)
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(strFilePath)
                ' Totals are refreshed as with any other add.
                GetFileCntSize()
            End If
        End If

    End Sub

    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        ' The list follows the form size with fixed pixel margins of 10 in width and 127 in
        ' height.
        ListView1.Width = Me.Width - 10
        ListView1.Height = Me.Height - 127

    End Sub

    '******************************************************************************
    'プロシージャ名 : btnClear_Click
    '機能           : クリアボタンクリック処理
    '返り値         : なし
    '備考           : 
    '******************************************************************************
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Clear()
    End Sub

    '******************************************************************************
    'プロシージャ名 : btnFileOpen_Click
    '機能           : ファイル追加ボタンクリック処理
    '返り値         : なし
    '備考           : 
    '******************************************************************************
    Private Sub btnFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileOpen.Click
        procFileOpen()
    End Sub

    Private Sub ListView1_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragDrop
        ' A drop can carry several paths; each is added in order.
        Dim files As String() = CType(e.Data.GetData(DataFormats.FileDrop), String())

        Dim dblFileSize As Decimal
        Dim lngFileChk As Integer
        Dim strFileFullName As String
        Dim strFileName As String
        Dim strFileType As String
        Dim strFilePath As String

        For Each file As String In files
            strFileFullName = file
            Dim info As New IO.FileInfo(strFileFullName)
            strFileName = info.Name
            dblFileSize = info.Length
            strFileType = GetTypeName(strFileFullName)
            strFilePath = info.DirectoryName
            '同名チェック
            If ListView1.Items.Count > 0 Then
                ' A file that does not fit the current mode ends the whole drop with Exit Sub, so
                ' files before it stay added and files after it are skipped.
                If m_intMode = 1 Then
                    If StrConv(info.Extension, VbStrConv.Uppercase) <> ".DSU" Then
                        MessageBox.Show("結合ファイルが追加されている場合は、分割は出来ません", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                Else
                    If StrConv(info.Extension, VbStrConv.Uppercase) = ".DSU" Then
                        MessageBox.Show("分割モード中に結合ファイルは追加出来ません", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                End If
            End If
            ' Within one drop onto an empty list, the first file sets the mode and later files are
            ' checked against it.
            If StrConv(info.Extension, VbStrConv.Uppercase) <> ".DSU" Then
                m_intMode = 0
                Me.Text = "lorrinor -分割モード-"
            Else
                m_intMode = 1
                Me.Text = "lorrinor -結合モード-"
            End If

            lngFileChk = 0
            For cnt As Integer = 0 To ListView1.Items.Count - 1
                If ListView1.Items(cnt).Text = strFileName Then
                    lngFileChk = 1
                End If
            Next
            ' Duplicates are skipped here without any message.
            If lngFileChk = 0 Then
                ListView1.Items.Add(strFileName)
                If m_intMode = 0 Then
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add( _
                            IO.Path.GetFileNameWithoutExtension(strFileName) & _
                            "@" & _
                            Mid(info.Extension, 2) & _
                            ".dsu")
                Else
                    Dim strCach As String

                    strCach = Strings.Left(strFileName, InStrRev(strFileName, ".") - 1)
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add( _
                            Strings.Left(strCach, InStrRev(strCach, "@") - 1) & _
                            "." & _
                            Mid(strCach, InStrRev(strCach, "@") + 1))
                End If
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(Format(dblFileSize, "#,#"))
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(strFileType)
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(strFilePath)

                GetFileCntSize()
            End If
        Next
    End Sub

    Private Sub ListView1_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragEnter
        ' Only file drops get the Copy effect; other data keep no effect, so DragDrop runs only
        ' for file lists.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub 終了XToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了XToolStripMenuItem.Click
        End
    End Sub

    Private Sub 開くOToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 開くOToolStripMenuItem.Click
        procFileOpen()

    End Sub

    '******************************************************************************
    'プロシージャ名 : toolSetting_Click
    '機能           : デフォルト設定ボタンクリック処理
    '返り値         : なし
    '備考           : 
    '******************************************************************************
    Private Sub toolSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolSetting.Click
        ' Modal, so the main window waits until the settings form closes.
        frmSetting.ShowDialog()
    End Sub

    Private Sub デフォルト設定SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles デフォルト設定SToolStripMenuItem.Click
        frmSetting.ShowDialog()
    End Sub

    Private Sub btnSplit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSplit.Click
        procSplit()
    End Sub

    Private Sub btnUnion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnion.Click
        procUnion()
    End Sub

    Private Sub ファイル分割SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ファイル分割SToolStripMenuItem.Click
        procSplit()
    End Sub

    Private Sub ファイル結合UToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ファイル結合UToolStripMenuItem.Click
        procUnion()
    End Sub

    Private Sub クリアCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles クリアCToolStripMenuItem.Click
        Clear()
    End Sub

    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        ListDelete()
    End Sub

    Private Sub 削除DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 削除DToolStripMenuItem.Click
        ListDelete()
    End Sub

    Private Sub 削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 削除ToolStripMenuItem.Click
        ListDelete()
    End Sub

    Private Sub 全て選択ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全て選択ToolStripMenuItem.Click
        AllSelect()
    End Sub

    Private Sub 全て選択AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全て選択AToolStripMenuItem.Click
        AllSelect()
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        FileReName()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        FileReName()
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        FileReName()
    End Sub

    '******************************************************************************
    'プロシージャ名 : ヘルプ目次HToolStripMenuItem_Click
    '機能           : ヘルプの表示
    '返り値         : なし
    '備考           : 
    '******************************************************************************
    Private Sub ヘルプ目次HToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ヘルプ目次HToolStripMenuItem.Click

        Dim strHelpPath As String
        strHelpPath = GetAppPath()
        ' The help file's existence is checked with Dir first, so a missing file gives a message
        ' instead of a failed HTMLHelp call.
        If Dir(strHelpPath & "\" & P_STR_HELP_FILE_NAME) = "" Then
            MsgBox("ヘルプファイルが見つかりませんでした", MsgBoxStyle.Exclamation, P_STR_TITLE)
            Exit Sub
        End If
        ' HH_DISPLAY_TOPIC with 0 opens the file's default topic, owned by this form's handle.
        HTMLHelp(CInt(Me.Handle), strHelpPath & "\" & P_STR_HELP_FILE_NAME, HH_DISPLAY_TOPIC, 0)
    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        ' ShellExecute with the "open" verb passes the address to the system's default handler.
        ShellExecute(GetDesktopWindow(), "open", "http://www.filetools.example/shop/", "", "", SW_SHOW)

    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Dim strHelpPath As String
        strHelpPath = GetAppPath()
        ' Same check and call as the help menu item, reached from the toolbar button.
        If Dir(strHelpPath & "\" & P_STR_HELP_FILE_NAME) = "" Then
            MsgBox("ヘルプファイルが見つかりませんでした", MsgBoxStyle.Exclamation, P_STR_TITLE)
            Exit Sub
        End If
        HTMLHelp(CInt(Me.Handle), strHelpPath & "\" & P_STR_HELP_FILE_NAME, HH_DISPLAY_TOPIC, 0)
    End Sub

    '******************************************************************************
    'プロシージャ名 : バージョン情報VToolStripMenuItem_Click
    '機能           : バージョン画面
    '返り値         : なし
    '備考           : 
    '******************************************************************************
    Private Sub バージョン情報VToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バージョン情報VToolStripMenuItem.Click
        ' Modal version dialog, also owned by the main window.
        frmVersion.ShowDialog()
    End Sub
End Class
