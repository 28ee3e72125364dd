Imports System.IO
Imports SKKacho

''' <summary>
''' This class is in the same collection as MainFormTests, so tests that rewrite the program folder
''' never overlap.
''' </summary>
<Collection("program folder")>
Public Class SettingsFormTests

    Private ReadOnly pics As String

    ''' <summary>
    ''' Each test gets a fresh program folder, a work folder holding a.jpg and b.txt, and a pics
    ''' profile that lists only jpg and is chosen in the cfg.
    ''' </summary>
    Public Sub New()
        ProgramFolder.Reset()
        pics = NewFolder("a.jpg", "b.txt")
        WriteProfile("pics", pics, {pics}, {"jpg"})
    End Sub

    ''' <summary>
    ''' Show opens the settings window without blocking, so a test can set its controls and press
    ''' its buttons directly.
    ''' </summary>
    Private Shared Function OpenSettings() As frmSKKSet
        Dim settings As New frmSKKSet
        settings.Show()
        Return settings
    End Function

    Private Shared Function Ini(ByVal name As String) As String
        Return File.ReadAllText(Path.Combine(AppDir, name & ".ini"))
    End Function

    Private Shared Function Items(ByVal list As ListBox) As String()
        Return list.Items.Cast(Of String)().ToArray()
    End Function

    ''' <summary>
    ''' Builds a FileDrop data object from the paths and hands it to OnDragDrop, as a real drop onto
    ''' the control would.
    ''' </summary>
    Private Shared Sub Drop(ByVal target As Control, ParamArray paths() As String)
        RaiseOn(target, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, paths), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
    End Sub

    <Fact>
    Public Sub ProfilesAreMadeRenamedCopiedAndDeleted()
        Using settings = OpenSettings()
            Assert.Equal("pics", settings.cmbSettei.Text)
            Using d As New Dialogs(" ")
                settings.cmdNewSettei.PerformClick()
            End Using
            ' "pics" is an existing profile, so a second message follows the InputBox. Its text is
            ' Seen(1), and "OK" closes it.
            Using d As New Dialogs("pics", "OK")
                settings.cmdNewSettei.PerformClick()
                Assert.StartsWith("既に存在するため、追加できません。", d.Seen(1))
            End Using
            Assert.Equal({"pics"}, settings.cmbSettei.Items.Cast(Of String)())

            Using d As New Dialogs("new")
                settings.cmdNewSettei.PerformClick()
            End Using
            ' A new profile is an empty .ini. It becomes the chosen profile, with the move folder
            ' editable and no search folder.
            Assert.Equal("", Ini("new"))
            Assert.Equal("new", settings.cmbSettei.Text)
            Assert.True(settings.txtMoveFolder.Enabled)
            Assert.Empty(settings.lstSearchFolder.Items)

            Using d As New Dialogs("renamed")
                settings.cmdRenSettei.PerformClick()
            End Using
            Assert.False(File.Exists(Path.Combine(AppDir, "new.ini")))
            Assert.Equal({"pics", "renamed"}, settings.cmbSettei.Items.Cast(Of String)())
            Assert.Equal("renamed", settings.cmbSettei.Text)

            ' Choosing pics and then typing into the move folder without applying shows that
            ' copying takes the saved pics.ini, not the unsaved edit.
            settings.cmbSettei.Text = "pics"
            settings.txtMoveFolder.Text = "unsaved"
            Using d As New Dialogs("copy")
                settings.cmdCopySettei.PerformClick()
            End Using
            Assert.Equal(Ini("pics"), Ini("copy"))
            Assert.Equal("copy", settings.cmbSettei.Text)

            ' After the chosen profile is deleted, none is chosen. The move folder is cleared and
            ' disabled, and OK is disabled.
            Using d As New Dialogs("Yes")
                settings.cmdDelSettei.PerformClick()
            End Using
            Assert.False(File.Exists(Path.Combine(AppDir, "copy.ini")))
            Assert.Equal({"pics", "renamed"}, settings.cmbSettei.Items.Cast(Of String)())
            Assert.Equal("", settings.txtMoveFolder.Text)
            Assert.False(settings.txtMoveFolder.Enabled)
            Assert.False(settings.cmdOK.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub SearchFoldersAreAddedReplacedMovedDeletedAndDropped()
        Dim more = NewFolder("b/", "c/", "d/", "e/")
        Dim b = Path.Combine(more, "b"), c = Path.Combine(more, "c"), d = Path.Combine(more, "d"), e = Path.Combine(more, "e")
        Using settings = OpenSettings()
            settings.txtSearchFolder.Text = b
            settings.cmdSearchFolderAdd.PerformClick()
            Assert.Equal({pics, b}, Items(settings.lstSearchFolder))
            Assert.True(settings.cmdUpdate.Enabled)
            Using dialogs As New Dialogs("OK")
                ' A folder that does not exist raises a message and is not added.
                settings.txtSearchFolder.Text = b & "-gone"
                settings.cmdSearchFolderAdd.PerformClick()
                Assert.StartsWith("指定されているフォルダが見つからないため、追加できません。", dialogs.Seen.Single())
            End Using
            ' b in upper case disables Add, so the duplicate check ignores case.
            settings.txtSearchFolder.Text = b.ToUpper()
            Assert.False(settings.cmdSearchFolderAdd.Enabled)

            settings.lstSearchFolder.SelectedIndex = 0
            Assert.False(settings.cmdSearchFolderUp.Enabled)
            ' Replace overwrites the selected item, here pics at index 0.
            settings.txtSearchFolder.Text = c
            settings.cmdSearchFolderRep.PerformClick()
            Assert.Equal({c, b}, Items(settings.lstSearchFolder))
            ' Down moves c to index 1, and the selection follows it there.
            settings.cmdSearchFolderDown.PerformClick()
            Assert.Equal({b, c}, Items(settings.lstSearchFolder))
            Assert.Equal(1, settings.lstSearchFolder.SelectedIndex)
            settings.cmdSearchFolderUp.PerformClick()
            Assert.Equal({c, b}, Items(settings.lstSearchFolder))
            ' After Up the list is {c, b}, so index 1 is b, and deleting it leaves {c}.
            settings.lstSearchFolder.SelectedIndex = 1
            settings.cmdSearchFolderDel.PerformClick()
            Assert.Equal({c}, Items(settings.lstSearchFolder))

            ' Dropped folders are added at the end, in the order they were dropped.
            Drop(settings.lstSearchFolder, d, e)
            Assert.Equal({c, d, e}, Items(settings.lstSearchFolder))
        End Using
    End Sub

    <Fact>
    Public Sub MoveFolderIsTypedOrDropped()
        Using settings = OpenSettings()
            Assert.Equal(pics, settings.txtMoveFolder.Text)
            settings.txtMoveFolder.Text = "typed"
            Assert.True(settings.cmdUpdate.Enabled)
            ' When two paths are dropped, only the first becomes the move folder.
            Drop(settings.txtMoveFolder, "/first", "/second")
            Assert.Equal("/first", settings.txtMoveFolder.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ExtensionsAndOptionsAreEditedAndApplied()
        Using settings = OpenSettings()
            settings.txtSearchExtention.Text = "gif"
            settings.cmdSearchExtentionAdd.PerformClick()
            Assert.Equal({"jpg", "gif"}, Items(settings.lstSearchExtention))
            settings.txtSearchExtention.Text = "GIF"
            ' GIF is already in the list as gif, so Add is disabled.
            Assert.False(settings.cmdSearchExtentionAdd.Enabled)
            settings.lstSearchExtention.SelectedIndex = 1
            settings.txtSearchExtention.Text = "bmp"
            settings.cmdSearchExtentionRep.PerformClick()
            Assert.Equal({"jpg", "bmp"}, Items(settings.lstSearchExtention))
            settings.cmdSearchExtentionUp.PerformClick()
            Assert.Equal({"bmp", "jpg"}, Items(settings.lstSearchExtention))
            settings.cmdSearchExtentionDown.PerformClick()
            Assert.Equal({"jpg", "bmp"}, Items(settings.lstSearchExtention))
            settings.lstSearchExtention.SelectedIndex = 0
            settings.cmdSearchExtentionDel.PerformClick()
            Assert.Equal({"bmp"}, Items(settings.lstSearchExtention))

            settings.chkKakuchoDisp.Checked = True
            settings.chkDelFol.Checked = True
            ' Update writes the whole profile in the same layout WriteProfile uses, with both
            ' options as 1 and bmp as the only extension. Afterwards Update is disabled.
            settings.cmdUpdate.PerformClick()
            Assert.Equal("MOVEFOLD=" & pics & vbCrLf & "EXTEDISP=1" & vbCrLf & "DELEFOLD=1" & vbCrLf &
                         "< FOLDER START >" & vbCrLf & pics & vbCrLf & "< FOLDER END >" & vbCrLf &
                         "< EXTENSION START >" & vbCrLf & "bmp" & vbCrLf & "< EXTENSION END >" & vbCrLf, Ini("pics"))
            Assert.False(settings.cmdUpdate.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ApplyOkAndCancelDecideWhatIsWrittenAndSearched()
        Using main = OpenMain(Nothing)
            Search(main)
            Assert.Equal({"a.jpg"}, RowNames(main))
            ' The cfg is rewritten with Idle and no STARTINI. Update then adds STARTINI=pics.ini
            ' and keeps PROCPRIO=Idle.
            File.WriteAllText(Path.Combine(AppDir, "SKKacho.cfg"), "PROCPRIO=Idle" & vbCrLf)

            Using settings = OpenSettings()
                settings.cmbSettei.SelectedItem = "pics"
                settings.lstSearchExtention.SelectedIndex = 0
                settings.txtSearchExtention.Text = "txt"
                settings.cmdSearchExtentionRep.PerformClick()
                settings.cmdUpdate.PerformClick()
                Assert.Equal("PROCPRIO=Idle" & vbCrLf & "STARTINI=pics.ini" & vbCrLf, Cfg())
                Assert.Contains("< EXTENSION START >" & vbCrLf & "txt" & vbCrLf, Ini("pics"))
            End Using
            ' Closing the main window's settings with OK reloads the profile, so the next search
            ' matches txt and lists b.txt.
            Using d As New Dialogs("OK")
                main.mnuSettei.PerformClick()
            End Using
            Search(main)
            Assert.Equal({"b.txt"}, RowNames(main))
        End Using

        Dim before = Ini("pics")
        Using settings = OpenSettings()
            settings.txtMoveFolder.Text = "cancelled"
            settings.cmdCancel.PerformClick()
            Assert.False(settings.bolfrmSKKSetOK)
        End Using
        Assert.Equal(before, Ini("pics"))
        Using settings = OpenSettings()
            settings.txtMoveFolder.Text = "kept"
            settings.cmdOK.PerformClick()
            Assert.True(settings.bolfrmSKKSetOK)
        End Using
        Assert.StartsWith("MOVEFOLD=kept" & vbCrLf, Ini("pics"))
    End Sub

    <Fact>
    Public Sub UnsavedEditsAreOfferedWhenTheProfileBoxIsEntered()
        Using settings = OpenSettings()
            settings.txtMoveFolder.Text = "edited"
            ' Entering the profile box with an unsaved edit asks about it. "Cancel" keeps the edit
            ' unapplied, "No" drops it and reloads the saved value, and "Yes" writes it.
            Using d As New Dialogs("Cancel")
                RaiseOn(settings.cmbSettei, "OnEnter", EventArgs.Empty)
                Assert.StartsWith("変更された箇所があります。", d.Seen.Single())
                Assert.EndsWith("変更を反映しますか？", d.Seen.Single())
            End Using
            Assert.Equal("edited", settings.txtMoveFolder.Text)
            Using d As New Dialogs("No")
                RaiseOn(settings.cmbSettei, "OnEnter", EventArgs.Empty)
            End Using
            Assert.Equal(pics, settings.txtMoveFolder.Text)
            Assert.StartsWith("MOVEFOLD=" & pics & vbCrLf, Ini("pics"))
            settings.txtMoveFolder.Text = "edited"
            Using d As New Dialogs("Yes")
                RaiseOn(settings.cmbSettei, "OnEnter", EventArgs.Empty)
            End Using
            Assert.StartsWith("MOVEFOLD=edited" & vbCrLf, Ini("pics"))
            ' No answers are queued, so any dialog would be recorded. With no edit left, entering
            ' the box asks nothing.
            Using d As New Dialogs()
                RaiseOn(settings.cmbSettei, "OnEnter", EventArgs.Empty)
                Assert.Empty(d.Seen)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub VersionDialogShowsTitleAndVersion()
        Using version As New frmSKKVer
            version.Show()
            Assert.Equal("スピード検索課長 - 指定拡張子以外検索 Version 1.0", version.lblVerTitle.Text)
        End Using
    End Sub

End Class
