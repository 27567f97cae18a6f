''' <summary>
''' Checks how the main form's file list is filled and emptied: from the command line, by dropping,
''' through the open dialog, and by delete, select-all, clear and rename. Each fact makes files in
''' the folder FolderTest creates, starts the main form, and compares list rows, the status text and
''' the window caption. MakeFile and Drop are also used by the settings and split-join tests.
''' </summary>
Public Class ListTests
    Inherits FolderTest

    ''' <summary>Makes a file of the given size in the test folder and gives its path.</summary>
    Friend Shared Function MakeFile(dir As String, name As String, size As Integer) As String
        Dim path = IO.Path.Combine(dir, name)
        ' The bound is size - 1, so the array holds exactly size bytes. Seeding Random with the
        ' size means equal sizes always give equal content.
        Dim data(size - 1) As Byte
        Call New Random(size).NextBytes(data)
        IO.File.WriteAllBytes(path, data)
        Return path
    End Function

    ''' <summary>Drops the files onto the list, as the desktop does.</summary>
    Friend Shared Sub Drop(f As frmMain, ParamArray files() As String)
        Dim data As New DataObject(DataFormats.FileDrop, files)
        Dim e As New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
        ' OnDragDrop is protected, so reflection runs the list's drop handling directly, with no
        ' real drag.
        GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.ListView1, {e})
    End Sub

    Private Shared Function Row(f As frmMain, index As Integer) As String()
        ' Returns every column's text of one row, the first column included, so a row can be
        ' compared as an array.
        Return f.ListView1.Items(index).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text).ToArray()
    End Function

    <Fact>
    Public Sub AddFilesFromTheCommandLineAndByDropping()
        Dim a = MakeFile(m_dir, "a.txt", 6)
        Dim f = StartTests.StartMain(a)
        Drop(f, MakeFile(m_dir, "big.bin", 3500000), MakeFile(m_dir, "b.dat", 1234))
        Using New DialogDriver(DialogDriver.OpenFile(MakeFile(m_dir, "README", 6)))
            f.btnFileOpen.PerformClick()
        End Using

        Assert.Equal({"a.txt", "a@txt.dsu", "6", "TXT ファイル", m_dir}, Row(f, 0))
        Assert.Equal({"big.bin", "big@bin.dsu", "3,500,000", "BIN ファイル", m_dir}, Row(f, 1))
        Assert.Equal("b@dat.dsu", Row(f, 2)(1))
        ' A name without an extension still gets the separator, giving README@.dsu.
        Assert.Equal("README@.dsu", Row(f, 3)(1))
        ' 3,501,246 = 6 + 3,500,000 + 1,234 + 6, the four listed sizes summed.
        Assert.Equal("4file(s) , 3,501,246bytes", f.toolFileCnt.Text)
        Assert.Equal("lorrinor -分割モード-", f.Text)
    End Sub

    <Fact>
    Public Sub DsuFileSwitchesToJoinModeAndShowsTheOriginalName()
        Dim f = StartTests.StartMain()
        Drop(f, MakeFile(m_dir, "a@txt.dsu", 100))

        Assert.Equal("lorrinor -結合モード-", f.Text)
        Assert.Equal("a.txt", Row(f, 0)(1))
    End Sub

    <Fact>
    Public Sub MixingKindsAndListedNamesAreRefused()
        Dim f = StartTests.StartMain(MakeFile(m_dir, "a.txt", 10))
        Using driver As New DialogDriver(DialogDriver.Dismiss)
            Drop(f, MakeFile(m_dir, "a@txt.dsu", 10))
            Drop(f, IO.Path.Combine(m_dir, "a.txt"))
            ' Both drops are refused, yet only one captured dialog appears, and it carries the
            ' main window's caption.
            Assert.Equal({"lorrinor -分割モード-"}, driver.Captions)
        End Using
        Assert.Equal(1, f.ListView1.Items.Count)

        f.btnClear.PerformClick()
        Drop(f, IO.Path.Combine(m_dir, "a@txt.dsu"))
        ' In join mode, the steps answer a refused a.txt drop, then the open dialog picking a.txt,
        ' then the refusal of that pick. The list keeps only the .dsu.
        Using driver As New DialogDriver(DialogDriver.Dismiss, DialogDriver.OpenFile(IO.Path.Combine(m_dir, "a.txt")), DialogDriver.Dismiss)
            Drop(f, IO.Path.Combine(m_dir, "a.txt"))
            f.開くOToolStripMenuItem.PerformClick()
            Assert.Equal(3, driver.Captions.Count)
        End Using
        Assert.Equal({"a@txt.dsu"}, f.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
    End Sub

    <Fact>
    Public Sub DeleteSelectAllAndClearKeepTheStatusBar()
        Dim f = StartTests.StartMain()
        Drop(f, MakeFile(m_dir, "a.txt", 1000), MakeFile(m_dir, "b.txt", 2000), MakeFile(m_dir, "c.txt", 3000))

        f.ListView1.Items(1).Selected = True
        f.btnDel.PerformClick()
        ' Removing b.txt leaves 1,000 + 3,000 = 4,000 bytes.
        Assert.Equal("2file(s) , 4,000bytes", f.toolFileCnt.Text)

        f.全て選択AToolStripMenuItem.PerformClick()
        Assert.Equal(2, f.ListView1.SelectedItems.Count)
        f.ListView1.Items(0).Selected = False
        f.削除ToolStripMenuItem.PerformClick()
        Assert.Equal("1file(s) , 1,000bytes", f.toolFileCnt.Text)

        f.全て選択ToolStripMenuItem.PerformClick()
        f.削除DToolStripMenuItem.PerformClick()
        ' An empty list shows an empty byte figure, not 0.
        Assert.Equal("0file(s) , bytes", f.toolFileCnt.Text)

        Drop(f, IO.Path.Combine(m_dir, "a.txt"))
        f.クリアCToolStripMenuItem.PerformClick()
        Assert.Equal(0, f.ListView1.Items.Count)
        Assert.Equal("0file(s) , bytes", f.toolFileCnt.Text)
    End Sub

    Private Shared Function RenameTo(name As String) As Action(Of Form)
        Return DialogDriver.Answer(Of frmReName)(name, Function(r) r.txtFileName, Function(r) r.cmdReName)
    End Function

    <Fact>
    Public Sub RenameChangesTheSaveNameAndRefusesAnEmptyOne()
        Dim f = StartTests.StartMain(MakeFile(m_dir, "a.txt", 10))
        f.ListView1.Items(0).Selected = True
        ' The empty name brings a refusal, which is dismissed. The rename window then returns and
        ' takes "new", and all three dialogs share its caption.
        Using driver As New DialogDriver(RenameTo(""), DialogDriver.Dismiss, RenameTo("new"))
            f.ToolStripButton1.PerformClick()
            Assert.Equal({"分割ファイル名の変更", "分割ファイル名の変更", "分割ファイル名の変更"}, driver.Captions)
        End Using
        Assert.Equal("new@txt.dsu", f.ListView1.Items(0).SubItems(1).Text)
    End Sub

End Class
