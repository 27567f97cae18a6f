''' <summary>
''' Drives the help, shop and version commands and checks what they show. Each fact starts the main
''' form through StartTests and answers its dialogs with a DialogDriver, and Dispose closes the main
''' form so the next fact starts fresh. The shop fact instead runs the program as its own process
''' and searches its standard error.
''' </summary>
Public Class HelpVersionTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        StartTests.CloseMain()
    End Sub

    <Fact>
    Public Sub HelpHandsOverTheChmAndSaysWhenItIsMissing()
        Dim f = StartTests.StartMain()
        Dim chm = GetAppPath() & "/lorrinor.chm"
        Using driver As New DialogDriver()
            f.ToolStripButton4.PerformClick()
            ' The help file is moved aside, not deleted, and the Finally puts it back even if the
            ' click throws.
            IO.File.Move(chm, chm & ".bak")
            Try
                f.ヘルプ目次HToolStripMenuItem.PerformClick()
            Finally
                IO.File.Move(chm & ".bak", chm)
            End Try
            ' Exactly one dialog, captioned with the program name, may appear, and it comes from
            ' the missing-file click.
            Assert.Equal({"lorrinor"}, driver.Captions)
        End Using
    End Sub

    <Fact>
    Public Sub ShopPageIsHandedToTheShell()
        Assert.Contains("ShellExecuteA: open http://www.filetools.example/shop/", TrialTests.RunProgram("alt+h w alt+f x"))
    End Sub

    <Fact>
    Public Sub VersionShowsTheStateAndAWrongKeyLeavesItUnlicensed()
        Dim f = StartTests.StartMain()
        Dim seen As New List(Of String)
        Using New DialogDriver(
                DialogDriver.Act(Of frmVersion)(Sub(v)
                                                    seen.AddRange({v.lblCopyright.Text, v.lblLicence.Text, CStr(v.cmdLicence.Enabled)})
                                                    ' OnLinkClicked is protected, so reflection raises
                                                    ' the first link's click as a user would. The next
                                                    ' line records whether the link then shows as
                                                    ' visited.
                                                    Dim click = GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                                                    click.Invoke(v.LinkLabel1, {New LinkLabelLinkClickedEventArgs(v.LinkLabel1.Links(0))})
                                                    seen.Add(CStr(v.LinkLabel1.LinkVisited))
                                                    v.cmdLicence.PerformClick()
                                                End Sub),
                DialogDriver.Act(Of frmLicence)(Sub(l)
                                                    l.txtLicence1.Text = "aaaaa"
                                                    Application.DoEvents()
                                                    seen.Add(l.ActiveControl.Name)
                                                    l.txtLicence2.Text = "bbbbb"
                                                    l.txtLicence3.Text = "ccccc"
                                                    l.txtLicence4.Text = "ddddd"
                                                    l.cmdOK.PerformClick()
                                                    ' After OK with a wrong key, the licence window must
                                                    ' still be visible. Cancel then closes it, and the
                                                    ' version window, on top again, counts as a new
                                                    ' dialog for the third step.
                                                    seen.Add(CStr(l.Visible))
                                                    l.cmdCancel.PerformClick()
                                                End Sub),
                DialogDriver.Act(Of frmVersion)(Sub(v)
                                                    seen.AddRange({v.lblLicence.Text, CStr(v.cmdLicence.Enabled)})
                                                    v.cmdEnd.PerformClick()
                                                End Sub))
            f.バージョン情報VToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal({"Copyright (C) 2002-" & Now.Year, "", "True", "True", "txtLicence2", "True", "", "True"}, seen)
        Assert.Equal(0, p_intLicenceFlg)
    End Sub

End Class
