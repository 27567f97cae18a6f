''' <summary>
''' Runs splits and joins end to end through the main form. Each fact starts the main form with
''' files made in the test folder and answers the split window, password window and result log with
''' DialogDriver steps; ReadResult keeps the log text in m_result. Splits write each file's numbered
''' parts and .dsu into a folder named after the file, and a join reads that .dsu to rebuild the
''' file beside it. Facts compare bytes, folder contents and log lines, for success and for each
''' refusal.
''' </summary>
Public Class SplitJoinTests
    Inherits FolderTest

    ''' <summary>
    ''' Set by the ReadResult step and read after the driver is disposed. It holds only the latest
    ''' log.
    ''' </summary>
    Private m_result As String

    ''' <summary>A step that reads the result log and closes it with OK.</summary>
    Private Function ReadResult() As Action(Of Form)
        Return DialogDriver.Act(Of frmResult)(Sub(r)
                                                  m_result = r.txtResult.Text
                                                  r.cmdOK.PerformClick()
                                              End Sub)
    End Function

    Private Shared Function SplitWith(setUp As Action(Of frmSplit)) As Action(Of Form)
        Return DialogDriver.Press(setUp, Function(s) s.cmdSplit)
    End Function

    ''' <summary>Splits the listed files beside them into count parts, with the expiry at that index of its list.</summary>
    Private Sub SplitInto(f As frmMain, count As String, Optional expiry As Integer = 0)
        Using New DialogDriver(SplitWith(Sub(s)
                                             s.optSplitFileCnt.PerformClick()
                                             s.txtFileCnt.Text = count
                                             s.cmbExpirationDate.SelectedIndex = expiry
                                         End Sub), ReadResult())
            ' The split press and the result log are the only queued steps, so any further dialog
            ' gets the driver's default close.
            f.btnSplit.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub SplitByCountIntoAFolderThenJoinGivesBackTheSameBytes()
        Dim big = ListTests.MakeFile(m_dir, "big.bin", 3500000)
        Dim small = ListTests.MakeFile(m_dir, "b.dat", 700000)
        Dim outDir = IO.Directory.CreateDirectory(IO.Path.Combine(m_dir, "out")).FullName
        Dim f = StartTests.StartMain(big)
        ListTests.Drop(f, small)

        ' Both listed files are split in one run, into three parts each, in a chosen folder.
        Using New DialogDriver(SplitWith(Sub(s)
                                             s.optSaveFolder2.PerformClick()
                                             s.txtFilePath.Text = outDir
                                             s.optSplitFileCnt.PerformClick()
                                             s.txtFileCnt.Text = "3"
                                             s.cmbExpirationDate.SelectedIndex = 1
                                         End Sub), ReadResult())
            f.btnSplit.PerformClick()
        End Using
        Assert.Equal(0, f.ListView1.Items.Count)
        Assert.Contains("big.bin ---> 成功", m_result)
        ' Parts are numbered .001 to .003 beside the .dsu, in a folder named after the file
        ' without its extension.
        Assert.Equal({"big@bin.001", "big@bin.002", "big@bin.003", "big@bin.dsu"},
                     IO.Directory.GetFiles(IO.Path.Combine(outDir, "big")).Select(AddressOf IO.Path.GetFileName).OrderBy(Function(n) n))

        ListTests.Drop(f, IO.Path.Combine(outDir, "big", "big@bin.dsu"), IO.Path.Combine(outDir, "b", "b@dat.dsu"))
        Using New DialogDriver(ReadResult())
            f.btnUnion.PerformClick()
        End Using
        ' Byte equality with the source proves the split and join round trip for each file.
        Assert.Equal(IO.File.ReadAllBytes(big), IO.File.ReadAllBytes(IO.Path.Combine(outDir, "big", "big.bin")))
        Assert.Equal(IO.File.ReadAllBytes(small), IO.File.ReadAllBytes(IO.Path.Combine(outDir, "b", "b.dat")))
    End Sub

    <Fact>
    Public Sub JoinAsksForThePasswordRefusesAWrongOneAndStopsOnCancel()
        Dim big = ListTests.MakeFile(m_dir, "big.bin", 3500000)
        Dim f = StartTests.StartMain(big)
        Using New DialogDriver(SplitWith(Sub(s)
                                             ' The first size choice must give this file at least
                                             ' four parts, as the .004 check requires.
                                             s.cmbSFileSize.SelectedIndex = 0
                                             s.chkPassword.Checked = True
                                             s.txtPassword.Text = "pw123"
                                         End Sub), ReadResult())
            f.btnSplit.PerformClick()
        End Using
        Assert.Contains("big@bin.004", m_result)
        Dim dsu = IO.Path.Combine(m_dir, "big", "big@bin.dsu")
        Dim joined = IO.Path.Combine(m_dir, "big", "big.bin")

        ListTests.Drop(f, dsu)
        Dim mask As Char
        ' The answers are, in order: a wrong password with OK, its refusal, then the password
        ' window again, cancelled. No file is written and the .dsu stays listed.
        Using driver As New DialogDriver(DialogDriver.Press(Of frmPassword)(Sub(p)
                                                                               mask = p.txtPassword.PasswordChar
                                                                               p.txtPassword.Text = "xx"
                                                                           End Sub, Function(p) p.cmdOK), DialogDriver.Dismiss, DialogDriver.Act(Of frmPassword)(Sub(p) p.cmdCancel.PerformClick()))
            f.ファイル結合UToolStripMenuItem.PerformClick()
            Assert.Equal({"パスワード入力", "パスワード入力", "パスワード入力"}, driver.Captions)
        End Using
        Assert.Equal("*"c, mask)
        Assert.False(IO.File.Exists(joined))
        Assert.Equal(1, f.ListView1.Items.Count)

        'closing the dialog, as its window's close does, stops too
        Using New DialogDriver(DialogDriver.Dismiss)
            f.btnUnion.PerformClick()
        End Using
        Assert.False(IO.File.Exists(joined))

        Using New DialogDriver(DialogDriver.Answer(Of frmPassword)("pw123", Function(p) p.txtPassword, Function(p) p.cmdOK), ReadResult())
            f.btnUnion.PerformClick()
        End Using
        Assert.Equal(IO.File.ReadAllBytes(big), IO.File.ReadAllBytes(joined))
    End Sub

    <Fact>
    Public Sub AnExpiredDsuAndAMissingPartAreRefused()
        Dim f = StartTests.StartMain(ListTests.MakeFile(m_dir, "a.bin", 100000))
        ListTests.Drop(f, ListTests.MakeFile(m_dir, "b.bin", 100000))
        SplitInto(f, "2", 1)
        Dim dsu = IO.Path.Combine(m_dir, "a", "a@bin.dsu")
        Dim header = IO.File.ReadAllLines(dsu)
        ' Header line index 7 is replaced with yesterday's date, encrypted through EncryptString,
        ' which makes a's .dsu expired.
        header(7) = EncryptString(Format(Now.Date.AddDays(-1), "yyyy/MM/dd"), "lorrinor")
        IO.File.WriteAllLines(dsu, header)
        ' Deleting b's second part makes its join fail, and the log names the missing part.
        IO.File.Delete(IO.Path.Combine(m_dir, "b", "b@bin.002"))

        ' Both joins run in one pass, and each failure is logged on its own.
        ListTests.Drop(f, dsu, IO.Path.Combine(m_dir, "b", "b@bin.dsu"))
        Using New DialogDriver(ReadResult())
            f.btnUnion.PerformClick()
        End Using
        Assert.Contains("a@bin.dsu ---> 失敗", m_result)
        Assert.Contains("有効期限が過ぎていますので結合出来ません", m_result)
        Assert.False(IO.File.Exists(IO.Path.Combine(m_dir, "a", "a.bin")))
        Assert.Contains("b@bin.dsu ---> 失敗", m_result)
        Assert.Contains("b@bin.002", m_result)
    End Sub

    <Fact>
    Public Sub SplittingAndJoiningAgainReplaceTheOlderFiles()
        Dim file = IO.Path.Combine(m_dir, "r.bin")
        Dim f = StartTests.StartMain()
        ' The smaller second round splits and joins over the first round's folder, so the final
        ' compare shows that nothing of the 3,000,000-byte run remains.
        For Each size In {3000000, 1000000}
            ListTests.Drop(f, ListTests.MakeFile(m_dir, "r.bin", size))
            SplitInto(f, "2")
            ListTests.Drop(f, IO.Path.Combine(m_dir, "r", "r@bin.dsu"))
            Using New DialogDriver(ReadResult())
                f.btnUnion.PerformClick()
            End Using
        Next
        Assert.Equal(IO.File.ReadAllBytes(file), IO.File.ReadAllBytes(IO.Path.Combine(m_dir, "r", "r.bin")))
    End Sub

    <Fact>
    Public Sub ASplitPastPart999FailsAndLeavesNoFolder()
        ' 32,000,001 bytes over 1000 parts gives just over 32,000 per part, not below the part
        ' minimum. The failure therefore comes from the 999-part limit.
        Dim f = StartTests.StartMain(ListTests.MakeFile(m_dir, "h.bin", 32000001))
        SplitInto(f, "1000")
        Assert.Contains("h.bin ---> 失敗", m_result)
        Assert.Contains("分割ファイルが 999 を越えました。", m_result)
        Assert.False(IO.Directory.Exists(IO.Path.Combine(m_dir, "h")))
    End Sub

    <Fact>
    Public Sub SplitRefusesBadInputAndReportsATooSmallPart()
        Dim f = StartTests.StartMain(ListTests.MakeFile(m_dir, "s.txt", 10000))
        ' There are eight dialogs: four split windows with three refusals between them (missing
        ' folder, a count of 1, a password checked but empty), then the result log. The window
        ' keeps earlier values, so later steps set only what changes.
        Using driver As New DialogDriver(
                SplitWith(Sub(s)
                              s.optSaveFolder2.PerformClick()
                              s.txtFilePath.Text = IO.Path.Combine(m_dir, "nope")
                          End Sub), DialogDriver.Dismiss,
                SplitWith(Sub(s)
                              s.optSaveFolder1.PerformClick()
                              s.optSplitFileCnt.PerformClick()
                              s.txtFileCnt.Text = "1"
                          End Sub), DialogDriver.Dismiss,
                SplitWith(Sub(s)
                              s.txtFileCnt.Text = "3"
                              s.chkPassword.Checked = True
                          End Sub), DialogDriver.Dismiss,
                SplitWith(Sub(s) s.txtPassword.Text = "pw"), ReadResult())
            f.btnSplit.PerformClick()
            Assert.Equal(8, driver.Captions.Count)
        End Using
        Assert.Contains("s.txt ---> 失敗", m_result)
        ' 10,000 bytes in 3 parts is about 3,334 bytes each, under 32,000, so the file fails and
        ' no folder is left.
        Assert.Contains("分割サイズが 32000 未満です。", m_result)
        Assert.False(IO.Directory.Exists(IO.Path.Combine(m_dir, "s")))
    End Sub

End Class
