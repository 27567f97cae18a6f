''' <summary>
''' Checks the trial record kept in the current user's registry as the UnSecret value, and its
''' effect on the main form; also ends the program from its menu. xUnit builds a new instance per
''' test, so m_saved is read before each one, and Dispose writes it back or deletes the value when
''' there was none. RunProgram starts lorrinor as a separate Mono process and types keys into its
''' window with xdotool.
''' </summary>
Public Class TrialTests
    Implements IDisposable

    Private Const KEY As String = "Software\LorroTor\DFS"
    Private ReadOnly m_saved As Object = RegGetValue2(hKeyConstants.HKEY_CURRENT_USER, KEY, "UnSecret")

    ''' <summary>Puts back the record that was there before the test.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        StartTests.CloseMain()
        Store(m_saved)
    End Sub

    Private Shared Sub Store(value As Object)
        Using regKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(KEY)
            If value Is Nothing Then
                ' Passing False means no error is raised when the value is already absent.
                regKey.DeleteValue("UnSecret", False)
            Else
                regKey.SetValue("UnSecret", value)
            End If
        End Using
    End Sub

    <Fact>
    Public Sub FirstStartRecordsTheDay()
        Store(Nothing)
        StartTests.StartMain()
        Dim record = CStr(RegGetValue2(hKeyConstants.HKEY_CURRENT_USER, KEY, "UnSecret"))
        ' The stored text, passed through PassDateConv, must equal today's date.
        Assert.Equal(Format(Now, "yyyy/MM/dd"), PassDateConv(record))
    End Sub

    ''' <summary>A record from daysAgo days back; -1 stores a value that is neither a record nor the licence digest.</summary>
    <Theory>
    <InlineData(41)>
    <InlineData(-1)>
    Public Sub AnOldOrUnknownRecordLocksTheMainForm(daysAgo As Integer)
        Store(If(daysAgo < 0, "not a record", DatePassConv(Format(Now.AddDays(-daysAgo), "yyyy/MM/dd"))))
        Using driver As New DialogDriver()
            Dim f = StartTests.StartMain()
            ' Only one dialog appears at start, with the main window's caption, and the toolbar,
            ' list and open menu must be disabled.
            Assert.Equal({"lorrinor -分割モード-"}, driver.Captions)
            Assert.False(f.ToolStrip1.Enabled)
            Assert.False(f.ListView1.Enabled)
            Assert.False(f.開くOToolStripMenuItem.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ARecentRecordLeavesTheMainFormUsable()
        ' A record 39 days old is accepted, while the 41 days above lock the form.
        Store(DatePassConv(Format(Now.AddDays(-39), "yyyy/MM/dd")))
        Using driver As New DialogDriver()
            Dim f = StartTests.StartMain()
            Assert.Empty(driver.Captions)
            Assert.True(f.ToolStrip1.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ExitFromTheFileMenuEndsTheProgram()
        RunProgram("alt+f x")
    End Sub

    ''' <summary>Starts the program as its own process, types the keys into its main window, checks that they
    ''' ended it, and returns what it wrote on standard error.</summary>
    Friend Shared Function RunProgram(keys As String) As String
        Const MAIN As String = "search --onlyvisible --name ""lorrinor -"""
        ' Windows already open with this name are noted, so the new program's window is the one
        ' not in this list.
        Dim before = XDoTool(MAIN).Split(CChar(vbLf))
        Dim info As New ProcessStartInfo("mono", """" & GetAppPath() & "/lorrinor.exe""") With {.UseShellExecute = False, .RedirectStandardError = True}
        Using program = Process.Start(info)
            ' Standard error is read in the background from the start, so the child does not wait
            ' on a full pipe while the keys are typed.
            Dim errors = program.StandardError.ReadToEndAsync()
            Try
                Dim window As String = Nothing
                ' The window gets up to 60 tries half a second apart, about 30 seconds, to appear.
                For i = 1 To 60
                    window = XDoTool(MAIN).Split(CChar(vbLf)).Except(before).FirstOrDefault()
                    If window IsNot Nothing Then Exit For
                    Threading.Thread.Sleep(500)
                Next
                Threading.Thread.Sleep(1000)
                XDoTool("key --window " & window & " --delay 300 " & keys)
                Assert.True(program.WaitForExit(30000))
                Assert.Equal(0, program.ExitCode)
                Return errors.Result
            Finally
                If Not program.HasExited Then program.Kill()
            End Try
        End Using
    End Function

    Private Shared Function XDoTool(args As String) As String
        Dim info As New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using tool = Process.Start(info)
            Dim output = tool.StandardOutput.ReadToEnd().Trim()
            tool.WaitForExit()
            Return output
        End Using
    End Function

End Class
