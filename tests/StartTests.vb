''' <summary>
''' Starts and closes the main form for every test class and checks how the ini file is read at
''' start. StartMain sets the command line the program will read, registers the idle handler
''' My.Application adds, and shows the form so its Load runs. CloseMain disposes the form and clears
''' the default instance, so the next StartMain builds a fresh one.
''' </summary>
Public Class StartTests

    Friend Shared Function IniPath() As String
        Return GetAppPath() & "/DelSplitUnion.ini"
    End Function

    <Runtime.InteropServices.DllImport("__Internal")>
    Private Shared Function mono_runtime_set_main_args(argc As Integer, argv As String()) As Integer
    End Function

    ''' <summary>Sets the command line that the program reads at start (the runner's own is left out).</summary>
    Friend Shared Sub CommandLine(ParamArray files() As String)
        Dim args = New String() {GetAppPath() & "/lorrinor.exe"}.Concat(files).ToArray()
        ' The Mono runtime call replaces the process's main arguments, so the program reads these
        ' files instead of the runner's own command line.
        mono_runtime_set_main_args(args.Length, args)
    End Sub

    ''' <summary>The main form as My.Application makes it, shown so that its Load runs.</summary>
    Friend Shared Function StartMain(ParamArray files() As String) As frmMain
        CommandLine(files)
        ' Removing before adding keeps exactly one registration across repeated starts.
        RemoveHandler Application.Idle, AddressOf Global.lorrinor.My.MyApplication.EnableFormsAfterDialog
        AddHandler Application.Idle, AddressOf Global.lorrinor.My.MyApplication.EnableFormsAfterDialog
        Dim f = Global.lorrinor.My.MyProject.Forms.frmMain
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Friend Shared Sub CloseMain()
        Global.lorrinor.My.MyProject.Forms.frmMain.Dispose()
        Global.lorrinor.My.MyProject.Forms.frmMain = Nothing
    End Sub

    <Fact>
    Public Sub StartReadsTheIniAndOpensInSplitMode()
        IO.File.WriteAllText(IniPath(), "[FILE]" & vbLf & "SplitMode=1" & vbLf & "SplitFileSize=3" & vbLf &
                             "SplitFileCnt=12" & vbLf & "SavePath=/tmp" & vbLf & "ExpirationDate=4" & vbLf & "Password=1" & vbLf)
        Try
            Dim f = StartMain()
            Assert.Equal("lorrinor -分割モード-", f.Text)
            Assert.Equal("0file(s) , bytes", f.toolFileCnt.Text)
            Assert.Equal({1, 3, 12, 4, 1}, {p_intSplitMode, p_intSplitFileSize, p_intSplitFileCnt, p_intExpirationDate, p_intPasswordFlg})
            Assert.Equal("/tmp", p_strSavePath)
        Finally
            CloseMain()
            IO.File.Delete(IniPath())
        End Try
    End Sub

End Class
