''' <summary>
''' Exercises the default-settings window: saved values must come back after a restart, and bad
''' input must be refused without writing the ini file. Dispose deletes that ini file after
''' FolderTest has closed the main form and removed the folder.
''' </summary>
Public Class SettingsTests
    Inherits FolderTest

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        IO.File.Delete(StartTests.IniPath())
    End Sub

    Private Shared Function SaveWith(setUp As Action(Of frmSetting)) As Action(Of Form)
        Return DialogDriver.Press(setUp, Function(s) s.cmdSetting)
    End Function

    <Fact>
    Public Sub SavedSettingsAreReadBackAtTheNextStart()
        Dim f = StartTests.StartMain()
        Using driver As New DialogDriver(SaveWith(Sub(s)
                                                      s.txtFilePath.Text = m_dir
                                                      s.cmbSFileSize.SelectedIndex = 4
                                                      s.txtFileCnt.Text = "4"
                                                      s.cmbExpirationDate.SelectedIndex = 4
                                                      s.chkPassword.Checked = True
                                                  End Sub), DialogDriver.Dismiss)
            f.toolSetting.PerformClick()
            ' The save is followed by one more dialog with the same caption, which the next step
            ' dismisses.
            Assert.Equal({"デフォルト設定", "デフォルト設定"}, driver.Captions)
        End Using
        StartTests.CloseMain()
        ' Closing the form leaves these program-wide values set, so they are cleared to prove the
        ' second start reads them from the file.
        p_strSavePath = Nothing
        p_intSplitFileSize = 0
        p_intSplitFileCnt = 0

        f = StartTests.StartMain()
        Dim shown As String() = Nothing
        Using New DialogDriver(DialogDriver.Act(Of frmSplit)(Sub(s)
                                                                 shown = {s.txtFilePath.Text, s.cmbSFileSize.Text, s.txtFileCnt.Text, s.cmbExpirationDate.Text, CStr(s.chkPassword.Checked)}
                                                                 s.cmdCancel.PerformClick()
                                                             End Sub))
            ListTests.Drop(f, ListTests.MakeFile(m_dir, "a.txt", 10))
            f.btnSplit.PerformClick()
        End Using
        ' The split window must show the saved choices: the fifth size entry, 3000000, and the
        ' fifth expiry entry, 7日.
        Assert.Equal({m_dir, "3000000", "4", "7日", "True"}, shown)
    End Sub

    <Fact>
    Public Sub AMissingFolderAndACountThatIsNoNumberAreRefused()
        Dim f = StartTests.StartMain()
        Using driver As New DialogDriver(
                SaveWith(Sub(s) s.txtFilePath.Text = IO.Path.Combine(m_dir, "nope")), DialogDriver.Dismiss,
                SaveWith(Sub(s)
                             s.txtFilePath.Text = m_dir
                             s.txtFileCnt.Text = "abc"
                         End Sub), DialogDriver.Dismiss,
                DialogDriver.Act(Of frmSetting)(Sub(s) s.cmdClose.PerformClick()))
            f.デフォルト設定SToolStripMenuItem.PerformClick()
            ' There are five dialogs: the settings window, a refusal, the window again, a second
            ' refusal, and the window once more, closed without saving.
            Assert.Equal(5, driver.Captions.Count)
        End Using
        Assert.False(IO.File.Exists(StartTests.IniPath()))
    End Sub

End Class
