Option Explicit On
''' <summary>
''' Shared state and helpers for the program. The public p_ fields hold the settings that WriteFile
''' stores in the INI file beside the executable. CnvMltVol splits a file into numbered parts, and
''' CnvSglVol joins those parts back into one file; both open the parts through OpenMltFile.
''' </summary>
Module modCommon

    Public Const P_STR_TITLE As String = "lorrinor"

    ''' <summary>
    ''' The file sits in the GetAppPath directory. WriteFile creates it empty when it is missing and
    ''' then fills section FILE.
    ''' </summary>
    Public Const P_STR_INI_FILE_NAME As String = "DelSplitUnion.ini"      'INIファイル
    Public Const P_STR_HELP_FILE_NAME As String = "lorrinor.chm"     'ヘルプファイル

    Public Const P_STR_LORROTOR_URL As String = "http://www.shop.example/shop/"

    ''' <summary>
    ''' These are the ANSI entry points. For GetPrivateProfileString, the caller must pass a string
    ''' already at least nSize characters long as lpReturnedString, and the call returns the number
    ''' of characters copied into it.
    ''' </summary>
    Public Declare Function WritePrivateProfileString Lib "KERNEL32.DLL" _
        Alias "WritePrivateProfileStringA" ( _
        ByVal lpAppName As String, _
        ByVal lpKeyName As String, _
        ByVal lpString As String, _
        ByVal lpFileName As String) As Integer
    Public Declare Function GetPrivateProfileString Lib "KERNEL32.DLL" _
     Alias "GetPrivateProfileStringA" ( _
     ByVal lpAppName As String, _
     ByVal lpKeyName As String, _
     ByVal lpDefValue As String, _
     ByVal lpReturnedString As String, _
     ByVal nSize As Integer, _
     ByVal lpFileName As String) As Integer

    Public p_intSplitMode As Integer            '分割モード 0:容量指定／１：ファイル数指定
    Public p_intSplitFileSize As Integer        '分割ファイルサイズ（MB)
    Public p_intSplitFileCnt As Integer     '//分割ファイル数

    Public p_intDateCheckFlg As Integer     '//日付成功時チェックフラグ
    Public p_intLicenceFlg As Integer       '//ライセンス
    Public p_colSUFile As New Collection    '//分割・結合ファイル
    Public p_strSavePath As String        '//保存ディレクトリ
    Public p_intExpirationDate As Integer   '//有効期限
    Public p_intPasswordFlg As Integer       '//パスワードチェック

    ''' <summary>
    ''' The fixed lengths 260 and 80 must match the shell structure, because GetTypeName passes
    ''' Marshal.SizeOf of this layout as cbFileInfo. CharSet.Auto pairs with the Declare Auto of
    ''' SHGetFileInfo.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, CharSet:=System.Runtime.InteropServices.CharSet.Auto)> _
    Public Structure SHFILEINFO
        Public hIcon As IntPtr                       ' : アイコンのハンドル
        Public iIcon As Integer                      ' : イメージリストのインデックス
        Public dwAttributes As Integer
        <System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=260)> Public szDisplayName As String
        <System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=80)> Public szTypeName As String
    End Structure

    Declare Function GetDesktopWindow Lib "user32" () As Integer
    Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
    Public Const SW_SHOW As Integer = 5
    Declare Function HTMLHelp Lib "hhctrl.ocx" Alias "HtmlHelpA" (ByVal hwnd As Integer, ByVal lpHelpFile As String, ByVal wCommand As Integer, ByVal dwData As Integer) As Integer
    Public Const HH_DISPLAY_TOPIC As Integer = &H0
    Public Const HH_CLOSE_ALL As Integer = &H12

    '/* SHGetFileInfo API を宣言 */
    Private Declare Auto Function SHGetFileInfo Lib "shell32.dll" Alias "SHGetFileInfo" (ByVal pszPath As String, ByVal dwFileAttributes As Integer, ByRef psfi As SHFILEINFO, ByVal cbFileInfo As Integer, ByVal uFlags As Integer) As IntPtr

    ''' <summary>
    ''' Shell starts the updater hidden from the application directory and returns at once, without
    ''' waiting for it to finish.
    ''' </summary>
    Public Sub procAutoUpdate()
        Shell(GetAppPath() & "\DSUAutoUpdate.exe", AppWinStyle.Hide)
    End Sub
    ''' <summary>
    ''' Sets the Enabled state of the default frmMain instance's menu items, toolbar, list view and
    ''' context menu together, so one call locks or unlocks all of them.
    ''' </summary>
    Public Sub MainFormEnabled(ByVal bolValue As Boolean)

        With frmMain
            .開くOToolStripMenuItem.Enabled = bolValue
            .ToolStripMenuItem2.Enabled = bolValue
            .ToolStripMenuItem1.Enabled = bolValue
            .ToolStrip1.Enabled = bolValue
            .ListView1.Enabled = bolValue
            .ContextMenuStrip1.Enabled = bolValue

        End With

    End Sub
    ''' <summary>
    ''' Turns a date into an 18-digit string. The year, month and day each get an offset, a
    ''' multiplier and a second offset, and then two digits of the current time are appended.
    ''' PassDateConv reverses this.
    ''' </summary>
    Public Function DatePassConv(ByVal strDate As String) As String
        Dim strWk1 As String
        Dim strWk2 As String
        Dim strWk3 As String

        ' CDate throws when strDate cannot be read as a date.
        strWk1 = Format(CDate(strDate), "yyyy")
        strWk2 = Format(CDate(strDate), "MM")
        strWk3 = Format(CDate(strDate), "dd")

        ' The three steps keep each part at a fixed width. Months 1 to 12 give 266 to 310 (three
        ' digits), days 1 to 31 give 4657 to 4747 (four digits), and four-digit years from 1918 on
        ' give five digits. For example, month 12 becomes (12+7)*4+234 = 310.
        strWk1 = CStr(TextNumConv(strWk1) + 58)
        strWk2 = CStr(TextNumConv(strWk2) + 7)
        strWk3 = CStr(TextNumConv(strWk3) + 29)

        strWk1 = CStr(TextNumConv(strWk1) * 5)
        strWk2 = CStr(TextNumConv(strWk2) * 4)
        strWk3 = CStr(TextNumConv(strWk3) * 3)

        strWk1 = CStr(TextNumConv(strWk1) + 123)
        strWk2 = CStr(TextNumConv(strWk2) + 234)
        strWk3 = CStr(TextNumConv(strWk3) + 4567)

        ' The current minutes, seconds and hour add two digits to each part. This makes 5+2, 3+2
        ' and 4+2, giving the 18 characters PassDateConv checks for. Those time digits are filler
        ' that PassDateConv throws away.
        strWk1 = TextNumConv(strWk1) & Format(Now, "mm")
        strWk2 = TextNumConv(strWk2) & Format(Now, "ss")
        strWk3 = TextNumConv(strWk3) & Format(Now, "HH")

        Return strWk1 & strWk2 & strWk3

    End Function
    ''' <summary>
    ''' Reverses DatePassConv. Any input whose length is not 18 returns the fixed text "AAAA/AA/AA"
    ''' instead of a date.
    ''' </summary>
    Public Function PassDateConv(ByVal strPass As String)
        Dim strWk1 As String
        Dim strWk2 As String
        Dim strWk3 As String

        If Len(strPass) = 18 Then
            ' Cuts the string into the same 7/5/6 groups DatePassConv built. The Left calls below
            ' then keep the first 5, 3 and 4 digits, which drops the time digits.
            strWk1 = Left(strPass, 7)
            strWk2 = Mid(strPass, 8, 5)
            strWk3 = Right(strPass, 6)

            strWk1 = Left(strWk1, 5)
            strWk2 = Left(CStr(TextNumConv(strWk2)), 3)
            strWk3 = Left(strWk3, 4)

            ' The operations run in the reverse order of DatePassConv. For example, month "310"
            ' gives 310-234 = 76, 76/4 = 19 and 19-7 = 12. Non-digit characters make TextNumConv
            ' throw.
            strWk1 = CStr(TextNumConv(strWk1) - 123)
            strWk2 = CStr(TextNumConv(strWk2) - 234)
            strWk3 = CStr(TextNumConv(strWk3) - 4567)

            strWk1 = CStr(TextNumConv(strWk1) / 5)
            strWk2 = CStr(TextNumConv(strWk2) / 4)
            strWk3 = CStr(TextNumConv(strWk3) / 3)

            strWk1 = CStr(TextNumConv(strWk1) - 58)
            strWk2 = CStr(TextNumConv(strWk2) - 7)
            strWk3 = CStr(TextNumConv(strWk3) - 29)

            ' Month and day are padded to two digits, but the year is used as computed.
            Return strWk1 & "/" & Right("00" & strWk2, 2) & "/" & Right("00" & strWk3, 2)
        End If


        Return "AAAA/AA/AA"
    End Function
    ''' <summary>
    ''' The directory has no trailing separator, so every caller appends "\" before a file name.
    ''' </summary>
    Public Function GetAppPath() As String
        Return System.IO.Path.GetDirectoryName( _
        System.Reflection.Assembly.GetExecutingAssembly().Location)
    End Function
    Public Sub WriteFile()
        Dim intFileNo As Integer

        ' Dir returns an empty string when the INI file is absent, so an empty file is created
        ' first. Each value is then written as trimmed text under section FILE.
        If Dir(GetAppPath() & "\" & P_STR_INI_FILE_NAME) = "" Then
            intFileNo = FreeFile()
            FileOpen(intFileNo, GetAppPath() & "\" & P_STR_INI_FILE_NAME, OpenMode.Output)
            FileClose(intFileNo)
        End If

        '分割モード
        WritePrivateProfileString("FILE", "SplitMode", TextNullConv(p_intSplitMode), GetAppPath() & "\" & P_STR_INI_FILE_NAME)
        '分割ファイルサイズ
        WritePrivateProfileString("FILE", "SplitFileSize", TextNullConv(p_intSplitFileSize), GetAppPath() & "\" & P_STR_INI_FILE_NAME)
        '分割ファイル数
        WritePrivateProfileString("FILE", "SplitFileCnt", TextNullConv(p_intSplitFileCnt), GetAppPath() & "\" & P_STR_INI_FILE_NAME)
        '保存ディレクトリ
        WritePrivateProfileString("FILE", "SavePath", TextNullConv(p_strSavePath), GetAppPath() & "\" & P_STR_INI_FILE_NAME)

        '有効期限
        WritePrivateProfileString("FILE", "ExpirationDate", TextNullConv(p_intExpirationDate), GetAppPath() & "\" & P_STR_INI_FILE_NAME)
        'パスワードチェック
        WritePrivateProfileString("FILE", "Password", TextNullConv(p_intPasswordFlg), GetAppPath() & "\" & P_STR_INI_FILE_NAME)

    End Sub

    ''' <summary>
    ''' Returns the trimmed text of objTemp, or an empty string when the text is empty or only
    ''' spaces. For example, the integer 0 becomes "0", which WriteFile stores as is.
    ''' </summary>
    Public Function TextNullConv(ByVal objTemp As Object) As String
        If IsDBNull(objTemp) = False Then
            If Trim(CStr(objTemp)) = vbNullString Then
                TextNullConv = ""
            Else
                TextNullConv = Trim(CStr(Nothing & objTemp))
            End If
        Else
            TextNullConv = Trim(CStr(Nothing & objTemp))
        End If
    End Function

    ''' <summary>
    ''' Converts objTemp to Decimal. Empty or blank text gives 0. Positive values not starting with
    ''' "\" get a leading "0" before conversion, so "12" becomes "012" and then 12. Zero and
    ''' negative values are converted directly. Non-numeric text throws from CDec on the comparison
    ''' line.
    ''' </summary>
    Public Function TextNumConv(ByVal objTemp As Object) As Decimal

        If IsDBNull(objTemp) = False Then
            If Trim(CStr(objTemp)) = vbNullString Then
                TextNumConv = 0
            Else
                If CDec(objTemp) > 0 Then
                    If Left(CStr(objTemp), 1) <> "\" Then
                        TextNumConv = CDec(0 & objTemp)
                    Else
                        TextNumConv = CDec(objTemp)
                    End If

                Else
                    TextNumConv = CDec(objTemp)
                End If
            End If
        Else
            TextNumConv = CDec(0 & objTemp)
        End If


    End Function

    '/* ファイルタイプ名を取得 */
    Public Function GetTypeName(ByVal name As String) As String
        ' The buffers are pre-filled to the SizeConst lengths of SHFILEINFO. Flag &H400 is
        ' SHGFI_TYPENAME, so only szTypeName is requested. The call's result is ignored.
        Dim desc As SHFILEINFO

        desc.szDisplayName = New String(vbNullChar, 260)
        desc.szTypeName = New String(vbNullChar, 80)
        Call SHGetFileInfo(name, 0, desc, Runtime.InteropServices.Marshal.SizeOf(desc), &H400)

        GetTypeName = desc.szTypeName
    End Function
    ''' <summary>
    ''' Splits infnm into parts named after outfnm without its extension, with suffixes .001, .002
    ''' and so on. Returns True on success; on failure it returns False, and strErr carries the
    ''' message when one is set.
    ''' </summary>
    Public Function CnvMltVol(ByVal infnm As String, _
                          ByVal outfnm As String, _
                          ByVal outsize As Long, _
                          ByRef strErr As String) As Boolean
        Dim rtn As Boolean
        Dim retsize As Long
        Dim retfnm As String
        Dim retno As Integer
        Dim outno As Integer
        Dim wkinsize As Long
        Dim wkoutsize As Long
        Dim cntsize As Long
        Dim wkbuf() As Byte
        Dim pDialog As New ProgressDialog

        rtn = False
        strErr = Nothing


        ' The size must be at least 32000, the same record length used for every FileOpen here.
        If outsize < 32000 Then
            strErr = "分割サイズが 32000 未満です。" & vbCrLf _
                & "32000 以上を指定して下さい。"
            Return rtn
        End If
        On Error Resume Next
        retno = FreeFile()

        ' The Input open only checks that the file exists, because Binary mode would create a
        ' missing file. The handle is closed again before the Binary open.
        FileOpen(retno, infnm, OpenMode.Input, , , 32000)
        If Err.Number <> 0 Then
            strErr = "入力ファイルのオープンに失敗しました。" & vbCrLf _
                     & " for input infnm = " & infnm
            Return rtn
        End If
        FileClose(retno)
        Err.Number = 0
        retno = FreeFile()
        FileOpen(retno, infnm, OpenMode.Binary, , , 32000)
        If Err.Number <> 0 Then
            strErr = "入力ファイルのオープンに失敗しました。" & vbCrLf _
                     & "for binary infnm = " & infnm
            Return rtn
        End If


        ' If outfnm has no dot, the function returns False and strErr stays Nothing.
        wkoutsize = InStrRev(outfnm, ".")
        If wkoutsize = 0 Then
            FileClose(retno)
            Return rtn
        End If

        retfnm = Left(outfnm, wkoutsize - 1)

        ' Part numbering starts at 1, so the first part is base.001.
        retsize = 1
        outno = OpenMltFile(retfnm, retsize, False, strErr)
        If outno = 0 Then
            FileClose(retno)
            Return rtn
        End If

        wkinsize = LOF(retno)
        cntsize = 0

        pDialog.Title = "ファイル分割中..."
        pDialog.Minimum = 0
        pDialog.Maximum = wkinsize
        pDialog.Value = 0
        pDialog.Show(frmMain)

        ' Reads in chunks of at most outsize bytes. For example, with outsize 50000 and a
        ' 120000-byte file, the chunks are 50000, 50000 and 20000 bytes, written to .001, .002 and
        ' .003.
        Do While wkinsize >= 1

            wkoutsize = wkinsize
            If wkoutsize > outsize Then
                wkoutsize = outsize
            End If

            ' Progress goes up by the chunk size, so it reaches Maximum (the file length) with the
            ' last chunk.
            pDialog.Value = pDialog.Value + wkoutsize
            pDialog.Message = infnm & "を処理中..."


            wkbuf = Nothing
            ReDim wkbuf(0 To wkoutsize - 1)
            FileGet(retno, wkbuf)
            ' Each chunk is at most outsize, so this test is true for every chunk after the first,
            ' and each part holds exactly one chunk.
            If (cntsize + wkoutsize) > outsize Then

                FileClose(outno)
                retsize = retsize + 1

                outno = OpenMltFile(retfnm, retsize, False, strErr)
                If outno = 0 Then
                    FileClose(retno)
                    pDialog.Close()
                    Return rtn
                End If
                cntsize = 0
            End If

            FilePut(outno, wkbuf)
            ' Under On Error Resume Next, the loop stops at the first failed write. The check
            ' after the handles are closed then returns Err.Description in strErr.
            If Err.Number <> 0 Then Exit Do
            cntsize = cntsize + wkoutsize
            wkinsize = wkinsize - wkoutsize
        Loop
        FileClose(outno)
        FileClose(retno)
        pDialog.Close()
        If Err.Number <> 0 Then
            strErr = Err.Description
            Return rtn
        End If
        On Error GoTo 0
        rtn = True
        Return rtn
    End Function
    ''' <summary>
    ''' Joins parts base.001 through base.NNN into outfnm, where the base comes from infnm without
    ''' its extension. intFileCnt says how many parts are read, in order.
    ''' </summary>
    Public Function CnvSglVol(ByVal infnm As String, _
                           ByVal outfnm As String, _
                            ByVal intFileCnt As Integer, _
                           ByRef strErr As String) As Boolean
        Dim rtn As Boolean
        Dim retfnm As String
        Dim retno As Integer
        Dim outno As Integer
        Dim wkinsize As Long
        Dim wkoutsize As Long
        Dim sucnt As Long
        Dim wkbuf() As Byte
        Dim tmp As Long
        Dim pDialog As New ProgressDialog

        rtn = False
        strErr = Nothing
        tmp = InStrRev(infnm, ".")

        If tmp = 0 Then
            Return rtn
        End If

        retfnm = Left(infnm, tmp - 1)
        ' Opening with chk True only confirms that part .001 exists; the handle is closed right
        ' after.
        retno = OpenMltFile(retfnm, 1, True, strErr)
        If retno = 0 Then
            strErr = "分割ファイルが見つかりません。" & vbCrLf _
                     & "infnm = " & infnm
            Return rtn
        End If


        FileClose(retno)
        On Error Resume Next
        outno = FreeFile()
        ' Deleting first makes the Binary open start from an empty file. Writing over an existing
        ' longer file would leave its old trailing bytes.
        IO.File.Delete(outfnm)
        FileOpen(outno, outfnm, OpenMode.Binary, , , 32000)
        If Err.Number <> 0 Then
            FileClose(retno)
            strErr = "統合ファイルのオープンに失敗しました。" & vbCrLf _
                     & "outfnm = " & outfnm
            Return rtn
        End If

        pDialog.Title = "ファイル結合中..."
        pDialog.Minimum = 0
        ' Progress counts parts, not bytes.
        pDialog.Maximum = intFileCnt
        pDialog.Value = 0
        pDialog.Show(frmMain)

        For sucnt = 1 To intFileCnt
            ' A missing part stops the join with the message OpenMltFile put in strErr. The output
            ' written so far is left on disk.
            retno = OpenMltFile(retfnm, sucnt, True, strErr)
            If retno = 0 Then
                FileClose(outno)
                pDialog.Close()
                Return rtn
            End If
            pDialog.Value = sucnt
            pDialog.Message = Left(infnm, InStrRev(infnm, ".")) & Right("000" & CStr(sucnt), 3) & "を処理中..."

            wkinsize = LOF(retno)

            ' Each part is copied in blocks of at most 32000 bytes, whatever size it was split
            ' with.
            Do While wkinsize >= 1

                wkoutsize = wkinsize
                If wkoutsize > 32000 Then
                    wkoutsize = 32000
                End If

                wkbuf = Nothing
                ReDim wkbuf(0 To wkoutsize - 1)
                FileGet(retno, wkbuf)
                FilePut(outno, wkbuf)

                wkinsize = wkinsize - wkoutsize
            Loop
            FileClose(retno)
            ' Errors are checked once per part, after that part's handle is closed.
            If Err.Number <> 0 Then Exit For
        Next

        FileClose(outno)
        FileClose(retno)
        pDialog.Close()
        If Err.Number <> 0 Then
            strErr = Err.Description
            Return rtn
        End If
        On Error GoTo 0

        rtn = True
        Return rtn
    End Function
    ''' <summary>
    ''' Opens part number no of base name outfnm in Binary mode and returns its file number, or 0 on
    ''' failure with strErr set.
    ''' </summary>
    Public Function OpenMltFile(ByVal outfnm As String, _
                                ByVal no As Long, _
                                ByVal chk As Boolean, _
                                ByRef strErr As String) As Long

        Dim fnm As String
        Dim fno As Integer
        OpenMltFile = 0
        strErr = Nothing

        ' The three-digit suffix limits a split to 999 parts.
        If no > 999 Then
            strErr = "分割ファイルが 999 を越えました。" & vbCrLf _
                     & "outfnm = " & outfnm
            Return OpenMltFile
        End If

        ' Str puts a leading space before positive numbers and LTrim removes it. For example, no =
        ' 7 gives "outfnm.007".
        fnm = outfnm & "." & Right("000" & LTrim(Str(no)), 3)

        On Error Resume Next

        ' With chk True the part must already exist, because the Input open fails otherwise. With
        ' chk False any old part is deleted so the Binary open starts empty.
        If chk Then
            fno = FreeFile()
            FileOpen(fno, fnm, OpenMode.Input, , , 32000)
            If Err.Number <> 0 Then
                strErr = Err.Description
                Return OpenMltFile
            End If
            FileClose(fno)
        Else
            IO.File.Delete(fnm)
        End If

        fno = FreeFile()
        FileOpen(fno, fnm, OpenMode.Binary, , , 32000)
        If Err.Number <> 0 Then
            strErr = "分割ファイルのオープンに失敗しました。" & vbCrLf _
                     & "fnm = " & fnm
            Return OpenMltFile
        End If

        ' FreeFile never returns 0, so 0 can only mean failure.
        OpenMltFile = fno
    End Function
End Module
