Imports System.IO
Imports SKKacho

''' <summary>
''' Putting this class in the "program folder" collection keeps xUnit from running it at the same
''' time as SettingsFormTests. Both classes delete and rewrite SKKacho.cfg and the .ini profiles in
''' the one program folder.
''' </summary>
<Collection("program folder")>
Public Class MainFormTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so Reset runs before every test. Each test
    ''' therefore starts with no cfg, no profile and no skk- work folder.
    ''' </summary>
    Public Sub New()
        ProgramFolder.Reset()
    End Sub

    <Fact>
    Public Sub FirstStartWritesDefaultsAndWarnsAboutTheMissingFolder()
        Dim seen As New List(Of String)
        ' With no cfg and no profile, the start writes a cfg that chooses デフォルト.ini and a profile
        ' that lists jpg. The two "OK" answers close the two messages the start raises, in the
        ' order they come.
        Using main = OpenMain(seen, "OK", "OK")
            Assert.Equal("PROCPRIO=Normal" & vbCrLf & "STARTINI=デフォルト.ini" & vbCrLf, Cfg())
            Assert.Contains("< EXTENSION START >" & vbCrLf & "jpg" & vbCrLf, File.ReadAllText(Path.Combine(AppDir, "デフォルト.ini")))
            Assert.Equal({"デフォルト"}, main.cmbSettei.Items.Cast(Of String)())
            Assert.Equal("デフォルト", main.cmbSettei.Text)
            Assert.Equal("スピード検索課長 - 指定拡張子以外検索 Ver 1.0", main.Text)
            ' A third dialog would add its own text and then "UNEXPECTED" to seen, giving four
            ' entries. A count of exactly 2 therefore proves no further dialog came.
            Assert.Equal(2, seen.Count)
            Assert.StartsWith("指定されているフォルダが見つかりません。", seen(0))
            Assert.StartsWith("検索対象のフォルダが１つも見つかりませんでした。", seen(1))
            Assert.False(main.mnuStart.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub StartWithAValidProfileEnablesStart()
        ' The work folder is both the move folder and the only search folder of pics.ini, and the
        ' cfg written with it chooses pics.
        Dim pics = NewFolder("a.jpg")
        WriteProfile("pics", pics, {pics}, {"jpg"})
        Dim seen As New List(Of String)
        Using main = OpenMain(seen)
            ' No answers are queued, so any dialog would appear in seen with "UNEXPECTED". An
            ' empty list shows that the start opened none.
            Assert.Empty(seen)
            Assert.True(main.Visible)
            Assert.True(main.mnuStart.Enabled)
        End Using
        ' A cfg without STARTINI starts with no profile chosen, until one is.
        File.WriteAllText(Path.Combine(AppDir, "SKKacho.cfg"), "PROCPRIO=Normal" & vbCrLf)
        Using main = OpenMain(seen)
            Assert.Empty(seen)
            Assert.Equal(-1, main.cmbSettei.SelectedIndex)
            ' Setting the combo's Text to an item's text selects that item, and the choice is
            ' written back to the cfg as STARTINI.
            main.cmbSettei.Text = "pics"
            Assert.Contains("STARTINI=pics.ini", Cfg())
        End Using
    End Sub

    <Fact>
    Public Sub SearchListsTheFilesWhoseExtensionIsListedInAnyCase()
        ' NewFolder writes each file's own name as its content, so a.jpg is 5 bytes and
        ' "sub/d.Jpg" is 9 bytes. Those are the sizes expected in the listed rows.
        Dim pics = NewFolder("a.jpg", "B.PNG", "c.txt", "noext", "sub/d.Jpg")
        WriteProfile("pics", pics, {pics}, {"JPG", "png"})
        Using main = OpenMain(Nothing)
            Assert.Equal({"完了しました。"}, Search(main))
            ' Listed sorts ordinally, so "B.PNG" (0x42) comes before "a.jpg" (0x61). The extension
            ' column holds the file's extension in lower case: d.Jpg gives jpg, although the
            ' profile says JPG.
            Assert.Equal({"B.PNG|png|5|" & pics, "a.jpg|jpg|5|" & pics, "d.Jpg|jpg|9|" & Path.Combine(pics, "sub")}, Listed(main))
            ' Three files match, while the file count includes all 5, c.txt, noext and the one in
            ' sub among them.
            Assert.Equal("3", main.StatusBarHitCnt.Text)
            Assert.Equal("5", main.StatusBarFileCnt.Text)
        End Using
    End Sub

    <Fact>
    Public Sub InvertedSearchListsTheOtherFilesAndDeletesEmptyFolders()
        ' Names that end in "/" become folders. Only keep holds a file (x.jpg); empty, parent and
        ' parent/child hold none.
        Dim pics = NewFolder("a.jpg", "c.txt", "noext", "empty/", "parent/child/", "keep/x.jpg")
        WriteProfile("pics", pics, {pics}, {"jpg"}, extedisp:="1", delefold:="1")
        Using main = OpenMain(Nothing)
            ' With EXTEDISP=1 the extension box offers only the single item 全て.
            Assert.Equal({"全て"}, main.cmbExtSel.Items.Cast(Of String)())
            Search(main)
            ' The listed rows are the files whose extension is not jpg. A file with no dot gets an
            ' empty extension column.
            Assert.Equal({"c.txt|txt|5|" & pics, "noext||5|" & pics}, Listed(main))
            Assert.Equal({"keep"}, Directory.GetDirectories(pics).Select(Function(d) Path.GetFileName(d)))
            ' The count is 3: empty, parent/child, and parent once its child is gone. keep
            ' survives because it holds x.jpg.
            Assert.Equal("3", main.StatusBarDelFolCnt.Text)
            Assert.Equal("削除フォルダ", main.StatusBarDelFollbl.Text)
        End Using
    End Sub

    <Fact>
    Public Sub StopEndsTheSearch()
        ' 300 folders make the search last long enough for the 1 ms timer. A WinForms timer ticks
        ' only while messages are pumped, so the stop can land only if the search lets the message
        ' loop run.
        Dim pics = NewFolder(Enumerable.Range(1, 300).Select(Function(i) "d" & i & "/f.jpg").ToArray())
        WriteProfile("pics", pics, {pics}, {"jpg"})
        Using main = OpenMain(Nothing)
            Dim stopper As New Timer With {.Interval = 1}
            AddHandler stopper.Tick, Sub()
                                         stopper.Stop()
                                         main.mnuStop.PerformClick()
                                     End Sub
            stopper.Start()
            Assert.Equal({"停止しました。"}, Search(main))
            ' At most 299 of the 300 files are listed, which shows the search ended early.
            Assert.InRange(main.DataTable1.Rows.Count, 0, 299)
            Assert.True(main.mnuStart.Enabled)
            Assert.False(main.mnuStop.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingAProfileRecordsItAndChecksItsFoldersAndExtensions()
        ' noext lists no extension, and nofolder lists only a missing folder. pics, written last
        ' and so chosen in the cfg, lists a missing folder and the real one.
        Dim pics = NewFolder("a.jpg")
        WriteProfile("noext", pics, {pics}, {})
        WriteProfile("nofolder", pics, {pics & "-gone"}, {"jpg"})
        WriteProfile("pics", pics, {pics & "-gone", pics}, {"jpg"})
        Dim seen As New List(Of String)
        ' The start shows one missing-folder message. Because one of pics' folders exists, Start
        ' is still enabled.
        Using main = OpenMain(seen, "OK")
            Assert.Equal(1, seen.Count)
            Assert.StartsWith("指定されているフォルダが見つかりません。", seen(0))
            Assert.True(main.mnuStart.Enabled)
            ' The first "OK" closes the missing-folder message, and the second closes the message
            ' that no folder was found at all, which is Seen(1).
            Using d As New Dialogs("OK", "OK")
                main.cmbSettei.Text = "nofolder"
                Assert.StartsWith("検索対象のフォルダが１つも見つかりませんでした。", d.Seen(1))
            End Using
            Assert.Contains("STARTINI=nofolder.ini", Cfg())
            Assert.False(main.mnuStart.Enabled)
            Using d As New Dialogs("OK")
                main.cmbSettei.Text = "noext"
                Assert.StartsWith("拡張子指定が１つもありません。", d.Seen.Single())
            End Using
            Assert.False(main.mnuStart.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub RowsAreCheckedByClickSpaceAndTheSelectAllButtons()
        Dim pics = NewFolder("a.jpg", "b.png", "c.JPG")
        WriteProfile("pics", pics, {pics}, {"JPG", "PNG"})
        Using main = OpenMain(Nothing)
            Search(main)
            Dim names = RowNames(main)
            ClickCell(main.DataGrid1, 1, 0)
            Assert.Equal({names(1)}, Checked(main))
            ClickCell(main.DataGrid1, 2, 1)
            Assert.Equal({names(1)}, Checked(main))
            main.DataGrid1.CurrentCell = New DataGridCell(2, 0)
            ' The space key acts on the current cell, row 2 of column 0, and checks that row as a
            ' click there would.
            RaiseOn(main.DataGrid1, "OnKeyPress", New KeyPressEventArgs(" "c))
            Assert.Equal({names(1), names(2)}.OrderBy(Function(x) x, StringComparer.Ordinal), Checked(main))
            Assert.True(main.mnuFileDelete.Enabled)

            main.cmbExtSel.Text = "全て"
            main.mnuSelAll.PerformClick()
            Assert.Equal({"a.jpg", "b.png", "c.JPG"}, Checked(main))
            ' a.jpg and c.JPG are both unchecked while JPG is chosen, so the extension box matches
            ' without regard to case. b.png is left checked.
            main.cmbExtSel.Text = "JPG"
            main.mnuSelNotAll.PerformClick()
            Assert.Equal({"b.png"}, Checked(main))
            main.cmbExtSel.Text = "全て"
            main.mnuSelNotAll.PerformClick()
            Assert.Empty(Checked(main))
            ' With no row checked, the delete item is disabled.
            Assert.False(main.mnuFileDelete.Enabled)
            main.cmbExtSel.Text = "PNG"
            main.mnuSelAll.PerformClick()
            Assert.Equal({"b.png"}, Checked(main))
        End Using
    End Sub

    <Fact>
    Public Sub MoveMovesTheCheckedFilesAndKeepsOneWhoseNameIsTaken()
        Dim pics = NewFolder("a.jpg", "b.jpg", "c.jpg")
        Dim dest = NewFolder()
        ' dest is a separate empty folder, set as the move folder.
        WriteProfile("pics", dest, {pics}, {"jpg"})
        Using main = OpenMain(Nothing)
            Search(main)
            Dim names = RowNames(main)
            ' A file is placed in dest under the first row's name, so moving that row finds the
            ' name taken.
            File.WriteAllText(Path.Combine(dest, names(0)), "")
            ' The first and the last row are checked, and the last row is left current.
            ClickCell(main.DataGrid1, 0, 0)
            ClickCell(main.DataGrid1, 2, 0)
            main.DataGrid1.Focus()
            ' "Yes" confirms the move. "OK" closes the message that follows, which includes
            ' 移動先フォルダ =.
            Using d As New Dialogs("Yes", "OK")
                main.mnuFileMove.PerformClick()
                Assert.Equal(2, d.Seen.Count)
                Assert.Contains("移動先フォルダ = ", d.Seen(1))
            End Using
            Assert.True(File.Exists(Path.Combine(dest, names(2))))
            Assert.Equal(2, Directory.GetFiles(pics).Length)
            ' Only names(2) moved. names(0) stays in pics and stays checked, and names(1) was
            ' never checked, so 2 files remain.
            Assert.Equal({names(0)}, Checked(main))
            ' The grid loses the focus, and the rows left are still checked by a click.
            main.cmbSettei.Focus()
            Assert.False(main.DataGrid1.Focused)
            ClickCell(main.DataGrid1, 1, 0)
            Assert.Equal({names(0), names(1)}.OrderBy(Function(x) x, StringComparer.Ordinal), Checked(main))

            ' Removing the blocking file lets the second move take both checked rows, which leaves
            ' the table and pics empty.
            File.Delete(Path.Combine(dest, names(0)))
            main.DataGrid1.Focus()
            Assert.True(main.DataGrid1.Focused)
            Using d As New Dialogs("Yes")
                main.mnuFileMove.PerformClick()
            End Using
            Assert.Equal(0, main.DataTable1.Rows.Count)
            Assert.Empty(Directory.GetFiles(pics))
            ' The grid, now empty, loses the focus without ending the program.
            main.cmbSettei.Focus()
            Assert.False(main.DataGrid1.Focused)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteDeletesTheCheckedFiles()
        Dim pics = NewFolder("a.jpg", "b.jpg", "d.jpg", "c.txt")
        WriteProfile("pics", pics, {pics}, {"jpg"})
        Using main = OpenMain(Nothing)
            Search(main)
            Dim names = RowNames(main)
            ClickCell(main.DataGrid1, 0, 1)
            ClickCell(main.DataGrid1, 1, 0)
            ClickCell(main.DataGrid1, 2, 0)
            ' The Delete key in the extension box is left to the box and deletes no file.
            main.cmbExtSel.Focus()
            Using d As New Dialogs("No")
                ' PreProcessMessage returns False because no shortcut took the key. The queued
                ' "No" stays unused, as the empty Seen shows.
                Assert.False(PressKey(main.cmbExtSel, Keys.Delete))
                Assert.Empty(d.Seen)
            End Using
            main.DataGrid1.Focus()
            Using d As New Dialogs("Yes")
                main.mnuFileDelete.PerformClick()
            End Using
            ' Both checked rows are deleted. The unchecked names(0) and the unlisted c.txt remain,
            ' which makes 2 files.
            Assert.Equal(1, main.DataTable1.Rows.Count)
            Assert.True(File.Exists(Path.Combine(pics, names(0))))
            Assert.Equal(2, Directory.GetFiles(pics).Length)
            main.cmbSettei.Focus()
            Assert.False(main.DataGrid1.Focused)
            ClickCell(main.DataGrid1, 0, 0)
            Using d As New Dialogs("Yes")
                main.mnuFileDelete.PerformClick()
            End Using
            Assert.Equal(0, main.DataTable1.Rows.Count)
            Assert.Equal({"c.txt"}, Directory.GetFiles(pics).Select(Function(f) Path.GetFileName(f)))
        End Using
    End Sub

    <Fact>
    Public Sub PriorityItemsSetThePriorityAndRecordIt()
        Dim pics = NewFolder("a.jpg")
        WriteProfile("pics", pics, {pics}, {"jpg"})
        Using main = OpenMain(Nothing)
            Dim items = {main.mnuIdle, main.mnuBelowNormal, main.mnuAboveNormal, main.mnuNormal}
            Dim names = {"Idle", "BelowNormal", "AboveNormal", "Normal"}
            ' Each item sets the process priority and rewrites the cfg with PROCPRIO, keeping
            ' STARTINI. After each click, only the item just clicked is asserted as checked.
            For i = 0 To items.Length - 1
                items(i).PerformClick()
                Assert.Equal(names(i), Process.GetCurrentProcess().PriorityClass.ToString())
                Assert.Equal("PROCPRIO=" & names(i) & vbCrLf & "STARTINI=pics.ini" & vbCrLf, Cfg())
                Assert.True(items(i).Checked)
            Next
            ' High asks first. The "No" answer leaves the priority at Normal, set by the loop's
            ' last item, and leaves High unchecked.
            Using d As New Dialogs("No")
                main.mnuHigh.PerformClick()
                Assert.Single(d.Seen)
            End Using
            Assert.Equal(ProcessPriorityClass.Normal, Process.GetCurrentProcess().PriorityClass)
            Assert.False(main.mnuHigh.Checked)
            Using d As New Dialogs("Yes")
                main.mnuHigh.PerformClick()
            End Using
            Assert.Equal(ProcessPriorityClass.High, Process.GetCurrentProcess().PriorityClass)
            Assert.StartsWith("PROCPRIO=High", Cfg())
            ' Priority belongs to the whole test process, so it is set back to Normal before the
            ' next test runs.
            main.mnuNormal.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub SettingsReloadTheProfilesOnlyAfterOK()
        Dim pics = NewFolder("a.jpg")
        WriteProfile("pics", pics, {pics}, {"jpg"})
        Using main = OpenMain(Nothing)
            ' more.ini is added after the main window has loaded its list. The list changes only
            ' after the settings window closes with OK, and it comes back sorted with pics still
            ' chosen.
            File.Copy(Path.Combine(AppDir, "pics.ini"), Path.Combine(AppDir, "more.ini"))
            Using d As New Dialogs("キャンセル")
                main.mnuSettei.PerformClick()
            End Using
            Assert.Equal({"pics"}, main.cmbSettei.Items.Cast(Of String)())
            Using d As New Dialogs("OK")
                main.mnuSettei.PerformClick()
            End Using
            Assert.Equal({"more", "pics"}, main.cmbSettei.Items.Cast(Of String)())
            Assert.Equal("pics", main.cmbSettei.Text)
        End Using
    End Sub

End Class
