''' <summary>
''' Lets the user pick, create, rename, copy, delete and edit named settings profiles, each stored
''' as a .ini file in the application folder, and records the chosen one as the start profile in the
''' application's .cfg file. On load the combo box is filled from the .ini files, and the STARTINI
''' entry of the .cfg selects one. Selecting a profile runs DispSettei, which parses the file into
''' the controls and into the Save* snapshot fields. fncCheckValue compares the controls with that
''' snapshot whenever focus enters the profile combo or the new, rename and copy buttons, so unsaved
''' edits are saved, discarded or kept before switching. SetteiUpdate writes both files in the same
''' line format the parsers read. All line-based reading and writing uses file number 1, so each
''' FileOpen is closed before the next one opens.
''' </summary>
Public Class frmSKKSet
    ''' <summary>
    ''' Set True by cmdOK_Click after saving and False by cmdCancel_Click; closing the form any
    ''' other way does not touch it.
    ''' </summary>
    Public bolfrmSKKSetOK As Boolean
    ''' <summary>
    ''' Read from the PROCPRIO line of the .cfg on load and written back unchanged by SetteiUpdate,
    ''' because that routine rewrites the whole .cfg.
    ''' </summary>
    Public strProcessPriority As String
    ''' <summary>
    ''' Holds the start profile's file name with its .ini extension: read from STARTINI on load,
    ''' then replaced by the selected name plus .ini on every save.
    ''' </summary>
    Public strConfigFile As String
    Public strConfigFileName As String
    ''' <summary>
    ''' Line buffer shared by the .cfg parser in the Load handler and the .ini parser in DispSettei.
    ''' </summary>
    Public strData As String
    ''' <summary>
    ''' The Save* fields are the snapshot of the profile as last loaded by DispSettei; fncCheckValue
    ''' compares the controls with them to detect unsaved edits.
    ''' </summary>
    Public SavetxtMoveFolder As String
    Public SavechkKakuchoDisp As Boolean
    Public SavechkDelFol As Boolean
    ''' <summary>
    ''' These two arrays are used from index 1. DispSettei resets them to a single unused slot 0 and
    ''' grows them by one per entry, so the matching Cnt field equals the last used index. Example:
    ''' two folder lines give a length-3 array with entries at 1 and 2 and a count of 2.
    ''' </summary>
    Public SavelstSearchFolder() As String
    Public SavelstSearchExtention() As String
    Public SavelstSearchFolderCnt As Int64
    Public SavelstSearchExtentionCnt As Int64

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmSKKSet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strFileDat As String
        ' Every .ini file in the application folder counts as a profile; only the file names reach
        ' the combo box.
        Dim strFileName() As String = IO.Directory.GetFiles(frmSKKMain.GetAppPath(), "*.ini")
        cmbSettei.BeginUpdate()
        cmbSettei.Items.Clear()

        For Each strFileDat In strFileName
            ' Drops the last four characters, the ".ini" extension: "work.ini" (8 characters)
            ' becomes "work". Saving and the file operations add ".ini" back to the combo text to
            ' rebuild the path.
            cmbSettei.Items.Add(Microsoft.VisualBasic.Left(IO.Path.GetFileName(strFileDat), Len(IO.Path.GetFileName(strFileDat)) - 4))
        Next strFileDat
        cmbSettei.EndUpdate()


        ' The .cfg is named after shareConstant.strExeName and holds the start profile and the
        ' process priority.
        FileOpen(1, frmSKKMain.GetAppPath() & "\" & shareConstant.strExeName & ".cfg", OpenMode.Input)

        Do While EOF(1) = False
            strData = LineInput(1)
            ' Lines starting with // are comments, and blank lines are skipped. Any other line
            ' without a known key is ignored.
            If Microsoft.VisualBasic.Left(strData, 2) <> "//" Then
                If Trim(strData) <> "" Then
                    If Microsoft.VisualBasic.Left(strData, 9) = "PROCPRIO=" Then
                        ' Mid from position 10 takes everything after the nine-character key, so
                        ' "STARTINI= a.ini " yields "a.ini" after Trim. If a key repeats, the last
                        ' line wins.
                        strProcessPriority = Trim(Mid(strData, 10, Len(strData) - 9))
                    ElseIf Microsoft.VisualBasic.Left(strData, 9) = "STARTINI=" Then
                        strConfigFile = Trim(Mid(strData, 10, Len(strData) - 9))
                    End If
                End If
            End If
        Loop

        FileClose(1)

        ' Strips ".ini" so the name matches the combo entries, which are stored without the
        ' extension. A cfg without STARTINI names no profile.
        strConfigFileName = Microsoft.VisualBasic.Left(strConfigFile, Math.Max(Len(strConfigFile) - 4, 0))

        ' Selecting the entry raises SelectedIndexChanged, which loads the profile through
        ' DispSettei. When no entry matches, SetcmbSetteiSelect calls DispSettei with an empty
        ' name, which clears the controls and, since nothing is selected, disables OK, rename,
        ' copy and delete.
        Call SetcmbSetteiSelect(strConfigFileName)

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' SetteiUpdate does nothing when no profile is selected, so OK then closes without writing
        ' either file.
        Call SetteiUpdate()
        bolfrmSKKSetOK = True
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        bolfrmSKKSetOK = False
        Me.Close()
    End Sub

    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        Call SetteiUpdate()
        ' Reloading from disk refreshes the Save* snapshot, so fncCheckValue sees no pending
        ' change, and it disables cmdUpdate again.
        DispSettei(cmbSettei.Text)
    End Sub

    ''' <summary>
    ''' Writes the selected profile's .ini and makes it the start profile in the .cfg. Both files
    ''' are opened for Output, which replaces their whole contents, so every setting must be written
    ''' each time.
    ''' </summary>
    Private Sub SetteiUpdate()
        If cmbSettei.SelectedIndex >= 0 Then

            ' The combo text has no extension. ".ini" is added here, matching how the Load handler
            ' stripped it.
            strConfigFile = cmbSettei.Text & ".ini"

            FileOpen(1, frmSKKMain.GetAppPath() & "\" & shareConstant.strExeName & ".cfg", OpenMode.Output)
            ' The .cfg holds only these two keys, so the priority read on load must be written
            ' back or it would be lost.
            Print(1, "PROCPRIO=" & strProcessPriority & vbCrLf)
            Print(1, "STARTINI=" & strConfigFile & vbCrLf)
            FileClose(1)

            Dim i As Int64
            ' The key lines and block markers below are exactly what DispSettei parses; changing a
            ' key or marker here needs the same change there.
            FileOpen(1, frmSKKMain.GetAppPath() & "\" & strConfigFile, OpenMode.Output)
            Print(1, "MOVEFOLD=" & Trim(txtMoveFolder.Text) & vbCrLf)
            ' Checkboxes are stored as 1 or 0; DispSettei treats only 1 as checked.
            If chkKakuchoDisp.Checked = True Then
                Print(1, "EXTEDISP=1" & vbCrLf)
            Else
                Print(1, "EXTEDISP=0" & vbCrLf)
            End If
            If chkDelFol.Checked = True Then
                Print(1, "DELEFOLD=1" & vbCrLf)
            Else
                Print(1, "DELEFOLD=0" & vbCrLf)
            End If

            ' Folders go between the FOLDER markers one per line, in the list's current order, so
            ' reordering with Up and Down is saved.
            Print(1, "< FOLDER START >" & vbCrLf)
            i = 0
            ' Do Until with an equality test ends at once for an empty list, which leaves an empty
            ' block between the markers.
            Do Until i = lstSearchFolder.Items.Count
                Print(1, lstSearchFolder.Items(i) & vbCrLf)
                i = i + 1
            Loop

            Print(1, "< FOLDER END >" & vbCrLf)
            Print(1, "< EXTENSION START >" & vbCrLf)
            i = 0
            Do Until i = lstSearchExtention.Items.Count
                Print(1, lstSearchExtention.Items(i) & vbCrLf)
                i = i + 1
            Loop

            Print(1, "< EXTENSION END >" & vbCrLf)
            FileClose(1)

        End If
    End Sub

    ''' <summary>
    ''' Creates an empty .ini for a new profile. InputBox returns an empty string on cancel, so
    ''' cancelling and entering only spaces both do nothing.
    ''' </summary>
    Private Sub cmdNewSettei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewSettei.Click
        Dim strNewSettei As String = Trim(InputBox("新しい名前を入力して下さい。", "新規作成", ""))
        If strNewSettei <> "" Then
            ' An existing file of that name is never overwritten; the user gets an error instead.
            If Not System.IO.File.Exists(frmSKKMain.GetAppPath() & "\" & strNewSettei & ".ini") Then
                FileOpen(1, frmSKKMain.GetAppPath() & "\" & strNewSettei & ".ini", OpenMode.Output)
                FileClose(1)
                ' The new entry goes at the end of the combo. Selecting it loads the empty file,
                ' so the editors come up enabled and blank.
                cmbSettei.Items.Add(strNewSettei)
                Call SetcmbSetteiSelect(strNewSettei)
            Else
                MsgBox("既に存在するため、追加できません。" & vbCrLf & vbCrLf & "名前 = " & strNewSettei, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "エラー")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Renames the selected profile's file. The dialog starts with the current name.
    ''' </summary>
    Private Sub cmdRenSettei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRenSettei.Click
        If cmbSettei.SelectedIndex >= 0 Then
            Dim strNewSettei As String = Trim(InputBox("変更する名前を入力して下さい。", "名前の変更", cmbSettei.Text))
            If strNewSettei <> "" Then
                ' Keeping the old name is rejected as well, since that file already exists.
                If Not System.IO.File.Exists(frmSKKMain.GetAppPath() & "\" & strNewSettei & ".ini") Then
                    ' The file is moved before the combo changes, so a move that throws leaves the
                    ' list as it was.
                    System.IO.File.Move(frmSKKMain.GetAppPath() & "\" & cmbSettei.Text & ".ini", frmSKKMain.GetAppPath() & "\" & strNewSettei & ".ini")
                    ' The old entry is removed and the new one appended, so the renamed profile
                    ' sits at the end of the list until the form is reopened and the list is
                    ' rebuilt from the folder.
                    cmbSettei.Items.RemoveAt(cmbSettei.SelectedIndex)
                    cmbSettei.Items.Add(strNewSettei)
                    Call SetcmbSetteiSelect(strNewSettei)
                Else
                    MsgBox("既に存在するため、変更できません。" & vbCrLf & vbCrLf & "名前 = " & strNewSettei, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "エラー")
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Duplicates the selected profile's file under a new name and selects the copy.
    ''' </summary>
    Private Sub cmdCopySettei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopySettei.Click
        If cmbSettei.SelectedIndex >= 0 Then
            Dim strNewSettei As String = Trim(InputBox("複写先の名前を入力して下さい。", "複写作成", cmbSettei.Text))
            If strNewSettei <> "" Then
                If Not System.IO.File.Exists(frmSKKMain.GetAppPath() & "\" & strNewSettei & ".ini") Then
                    ' File.Copy copies the file as it is on disk, so edits still on screen reach
                    ' the copy only if they were saved first; entering this button already offered
                    ' that through UpdateCansel.
                    System.IO.File.Copy(frmSKKMain.GetAppPath() & "\" & cmbSettei.Text & ".ini", frmSKKMain.GetAppPath() & "\" & strNewSettei & ".ini")
                    cmbSettei.Items.Add(strNewSettei)
                    Call SetcmbSetteiSelect(strNewSettei)
                Else
                    MsgBox("既に存在するため、複写作成できません。" & vbCrLf & vbCrLf & "名前 = " & strNewSettei, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "エラー")
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected profile's file after a Yes/No confirmation; No leaves everything as it
    ''' is.
    ''' </summary>
    Private Sub cmdDelSettei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelSettei.Click
        If cmbSettei.SelectedIndex >= 0 Then
            Dim Ret As MsgBoxResult

            Ret = MsgBox("削除します。" & vbCrLf & vbCrLf & "よろしいですか？", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "情報")
            Select Case Ret
                Case vbYes
                    System.IO.File.Delete(frmSKKMain.GetAppPath() & "\" & cmbSettei.Text & ".ini")
                    cmbSettei.Items.RemoveAt(cmbSettei.SelectedIndex)
                    ' With the entry gone, an empty name is looked up. When it matches no entry,
                    ' DispSettei clears the editors and disables the profile buttons if nothing is
                    ' selected.
                    Call SetcmbSetteiSelect("")
                    cmbSettei.Focus()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Fires both on the user's choice and when code sets SelectedIndex. A cleared selection (-1)
    ''' does not reload.
    ''' </summary>
    Private Sub cmbSettei_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSettei.SelectedIndexChanged
        If cmbSettei.SelectedIndex >= 0 Then
            DispSettei(cmbSettei.Text)
        End If
    End Sub

    ''' <summary>
    ''' Loads the named profile into the controls and into the Save* snapshot. Every control and
    ''' snapshot field is reset first, so a missing file leaves the form blank with the editing
    ''' controls disabled.
    ''' </summary>
    Private Sub DispSettei(ByVal strFileName As String)
        Dim bolExtend As Boolean
        Dim bolFolder As Boolean
        grpSettei.Text = strFileName
        lstSearchFolder.BeginUpdate()
        lstSearchExtention.BeginUpdate()
        txtMoveFolder.Text = ""
        chkKakuchoDisp.Checked = False
        chkDelFol.Checked = False
        txtSearchFolder.Text = ""
        lstSearchFolder.Items.Clear()
        txtSearchExtention.Text = ""
        lstSearchExtention.Items.Clear()
        SavetxtMoveFolder = ""
        SavechkKakuchoDisp = False
        SavechkDelFol = False
        SavelstSearchFolderCnt = 0
        SavelstSearchExtentionCnt = 0
        ' ReDim to (0) makes one-slot arrays whose slot 0 stays unused; entries start at index 1.
        ReDim SavelstSearchFolder(0)
        ReDim SavelstSearchExtention(0)

        ' An empty file still exists, so a freshly created profile gets enabled, blank controls.
        If System.IO.File.Exists(frmSKKMain.GetAppPath() & "\" & strFileName & ".ini") Then
            FileOpen(1, frmSKKMain.GetAppPath() & "\" & strFileName & ".ini", OpenMode.Input)

            Do While EOF(1) = False
                strData = LineInput(1)
                ' Key lines are tested before the block markers and list lines, so a line starting
                ' with a known key is read as that key even inside a FOLDER or EXTENSION block.
                If Microsoft.VisualBasic.Left(strData, 2) <> "//" Then
                    If Trim(strData) <> "" Then
                        If Microsoft.VisualBasic.Left(strData, 9) = "MOVEFOLD=" Then
                            txtMoveFolder.Text = Trim(Mid(strData, 10, Len(strData) - 9))
                            SavetxtMoveFolder = Trim(Mid(strData, 10, Len(strData) - 9))
                        ElseIf Microsoft.VisualBasic.Left(strData, 9) = "EXTEDISP=" Then
                            ' Only a value of exactly 1 after trimming checks the box. A value of
                            ' 0, a blank value or anything else leaves it unchecked from the reset
                            ' above.
                            If Trim(Mid(strData, 10, Len(strData) - 9)) = "1" Then
                                chkKakuchoDisp.Checked = True
                                SavechkKakuchoDisp = True
                            End If
                        ElseIf Microsoft.VisualBasic.Left(strData, 9) = "DELEFOLD=" Then
                            If Trim(Mid(strData, 10, Len(strData) - 9)) = "1" Then
                                chkDelFol.Checked = True
                                SavechkDelFol = True
                            End If

                        ElseIf Trim(strData) = "< FOLDER START >" Then
                            ' Markers are matched after Trim, so surrounding spaces are allowed.
                            ' Each flag stays set until its END marker, and a START without an END
                            ' keeps collecting lines to the end of the file.
                            bolFolder = True
                        ElseIf Trim(strData) = "< FOLDER END >" Then
                            bolFolder = False
                        ElseIf Trim(strData) = "< EXTENSION START >" Then
                            bolExtend = True
                        ElseIf Trim(strData) = "< EXTENSION END >" Then
                            bolExtend = False
                        ElseIf bolFolder = True Then
                            ' Folder lines are fully trimmed, the same as the add handler stores
                            ' them. If both blocks are open at once, the folder test comes first
                            ' and wins.
                            lstSearchFolder.Items.Add(Trim(strData))
                            SavelstSearchFolderCnt = SavelstSearchFolderCnt + 1
                            ' ReDim Preserve grows the array to the new count and keeps earlier
                            ' entries, so the third folder lands at index 3.
                            ReDim Preserve SavelstSearchFolder(SavelstSearchFolderCnt)
                            SavelstSearchFolder(SavelstSearchFolderCnt) = Trim(strData)
                        ElseIf bolExtend = True Then
                            ' Extensions are only right-trimmed, matching the add and replace
                            ' handlers. Leading spaces in an extension line are kept and take part
                            ' in comparisons.
                            lstSearchExtention.Items.Add(RTrim(strData))
                            SavelstSearchExtentionCnt = SavelstSearchExtentionCnt + 1
                            ReDim Preserve SavelstSearchExtention(SavelstSearchExtentionCnt)
                            SavelstSearchExtention(SavelstSearchExtentionCnt) = RTrim(strData)
                        End If
                    End If
                End If
            Loop
            FileClose(1)
            txtMoveFolder.Enabled = True
            chkKakuchoDisp.Enabled = True
            cmdMoveFolderOpen.Enabled = True
            txtSearchFolder.Enabled = True
            cmdSearchFolderOpen.Enabled = True
            lstSearchFolder.Enabled = True
            txtSearchExtention.Enabled = True
            lstSearchExtention.Enabled = True
        Else
            txtMoveFolder.Enabled = False
            chkKakuchoDisp.Enabled = False
            cmdMoveFolderOpen.Enabled = False
            txtSearchFolder.Enabled = False
            cmdSearchFolderOpen.Enabled = False
            lstSearchFolder.Enabled = False
            txtSearchExtention.Enabled = False
            lstSearchExtention.Enabled = False
        End If
        lstSearchFolder.EndUpdate()
        lstSearchExtention.EndUpdate()
        ' The profile buttons follow the combo selection, not whether the file exists.
        If cmbSettei.SelectedIndex >= 0 Then
            cmdOK.Enabled = True
            cmdRenSettei.Enabled = True
            cmdCopySettei.Enabled = True
            cmdDelSettei.Enabled = True
        Else
            cmdOK.Enabled = False
            cmdRenSettei.Enabled = False
            cmdCopySettei.Enabled = False
            cmdDelSettei.Enabled = False
        End If
        ' Done last because the resets above fire TextChanged and CheckedChanged handlers that can
        ' enable cmdUpdate and the add buttons. These lines undo that, so a freshly loaded profile
        ' shows no pending change, and the item buttons stay off until a list entry is selected.
        cmdSearchFolderAdd.Enabled = False
        cmdSearchExtentionAdd.Enabled = False


        cmdSearchFolderRep.Enabled = False
        cmdSearchFolderDel.Enabled = False
        cmdSearchFolderUp.Enabled = False
        cmdSearchFolderDown.Enabled = False
        cmdSearchExtentionRep.Enabled = False
        cmdSearchExtentionDel.Enabled = False
        cmdSearchExtentionUp.Enabled = False
        cmdSearchExtentionDown.Enabled = False
        cmdUpdate.Enabled = False

    End Sub

    ''' <summary>
    ''' Selects the first combo entry whose text equals the name; setting SelectedIndex raises
    ''' SelectedIndexChanged, which loads it. When nothing matches, DispSettei is called with an
    ''' empty name so the form still resets.
    ''' </summary>
    Private Sub SetcmbSetteiSelect(ByVal strSetteiName As String)
        Dim i As Int64
        Dim bolExist As Boolean
        i = 0
        bolExist = False
        Do Until i = cmbSettei.Items.Count
            If cmbSettei.Items(i) = strSetteiName Then
                cmbSettei.SelectedIndex = i
                bolExist = True
                Exit Do
            End If
            i = i + 1
        Loop
        If bolExist = False Then
            DispSettei("")
        End If
    End Sub

    ''' <summary>
    ''' Compares the controls with the Save* snapshot and, if anything differs, asks whether to
    ''' save. Returns False only when the user cancels. Yes and No both reload the profile from
    ''' disk, so the snapshot and the controls agree again.
    ''' </summary>
    Private Function fncCheckValue() As Boolean
        Dim bolChanged As Boolean = False
        ' The move folder is compared trimmed, as it is saved; the checkboxes compare directly.
        If SavetxtMoveFolder <> Trim(txtMoveFolder.Text) Then
            bolChanged = True
        ElseIf SavechkKakuchoDisp <> chkKakuchoDisp.Checked Then
            bolChanged = True
        ElseIf SavechkDelFol <> chkDelFol.Checked Then
            bolChanged = True
        ElseIf SavelstSearchFolderCnt <> lstSearchFolder.Items.Count Then
            bolChanged = True
        Else

            ' The counts match, so entries are compared by position; snapshot index i + 1 pairs
            ' with list index i because the arrays start at 1. Example: saved C:\A then C:\B, list
            ' reordered to C:\B then C:\A. Both counts are 2, but entry 1 "C:\A" differs from item
            ' 0 "C:\B", so the reorder counts as an edit.
            Dim i As Int64
            i = 0
            Do Until i = lstSearchFolder.Items.Count
                If SavelstSearchFolder(i + 1) <> lstSearchFolder.Items(i) Then
                    bolChanged = True
                    Exit Do
                End If
                i = i + 1
            Loop
            ' Extensions are examined only when the folders showed no change, since one difference
            ' is enough.
            If bolChanged = False Then
                If SavelstSearchExtentionCnt <> lstSearchExtention.Items.Count Then
                    bolChanged = True
                Else
                    i = 0
                    Do Until i = lstSearchExtention.Items.Count
                        If SavelstSearchExtention(i + 1) <> lstSearchExtention.Items(i) Then
                            bolChanged = True
                            Exit Do
                        End If
                        i = i + 1
                    Loop
                End If

            End If


        End If

        If bolChanged = True Then
            Dim Ret As MsgBoxResult
            ' Yes saves and then reloads; No reloads and discards the edits. Cancel, or closing
            ' the box, returns False and leaves the edits on screen.
            Ret = MsgBox("変更された箇所があります。" & vbCrLf & vbCrLf & "変更を反映しますか？", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Exclamation, "情報")
            Select Case Ret
                Case vbYes
                    Call SetteiUpdate()
                    DispSettei(cmbSettei.Text)
                Case vbNo
                    DispSettei(cmbSettei.Text)
                Case Else
                    Return False
            End Select
        End If
        Return True

    End Function

    ''' <summary>
    ''' Opens the folder picker at the current text. Only OK replaces the text, which raises
    ''' TextChanged and enables cmdUpdate.
    ''' </summary>
    Private Sub cmdMoveFolderOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveFolderOpen.Click
        FolderBrowserDialog1.SelectedPath = Trim(txtMoveFolder.Text)
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            txtMoveFolder.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' A folder picked here is added at once through the add handler, with the same duplicate and
    ''' existence checks.
    ''' </summary>
    Private Sub cmdSearchFolderOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearchFolderOpen.Click
        FolderBrowserDialog1.SelectedPath = Trim(txtSearchFolder.Text)
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            txtSearchFolder.Text = FolderBrowserDialog1.SelectedPath
            Call cmdSearchFolderAdd_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Adds the trimmed folder text to the list after a case-insensitive duplicate check and a
    ''' check that the directory exists. Example: with C:\Data already listed, typing c:\data is
    ''' refused as already set.
    ''' </summary>
    Private Sub cmdSearchFolderAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearchFolderAdd.Click
        Dim i As Int64
        Dim bolExist As Boolean
        bolExist = False
        i = 0
        Do Until i = lstSearchFolder.Items.Count
            If StrConv(lstSearchFolder.Items(i), VbStrConv.Lowercase) = StrConv(Trim(txtSearchFolder.Text), VbStrConv.Lowercase) Then
                bolExist = True
                Exit Do
            End If
            i = i + 1
        Loop
        If bolExist = True Then
            MsgBox("既に設定されています。" & vbCrLf & vbCrLf & "フォルダ = " & txtSearchFolder.Text, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "エラー")
        Else
            ' Only existing directories are added. On success cmdUpdate is enabled and the box is
            ' cleared for the next entry.
            If IO.Directory.Exists(Trim(txtSearchFolder.Text)) Then
                cmdUpdate.Enabled = True
                lstSearchFolder.Items.Add(Trim(txtSearchFolder.Text))
                txtSearchFolder.Text = ""
            Else
                MsgBox("指定されているフォルダが見つからないため、追加できません。" & vbCrLf & vbCrLf & "フォルダ = " & txtSearchFolder.Text, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "エラー")
            End If
        End If
        txtSearchFolder.Focus()
    End Sub

    ''' <summary>
    ''' Adds the right-trimmed extension text with the same case-insensitive duplicate check. There
    ''' is no existence test, and empty text is ignored without a message.
    ''' </summary>
    Private Sub cmdSearchExtentionAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearchExtentionAdd.Click
        Dim i As Int64
        Dim bolExist As Boolean
        bolExist = False
        i = 0
        Do Until i = lstSearchExtention.Items.Count
            If StrConv(lstSearchExtention.Items(i), VbStrConv.Lowercase) = StrConv(RTrim(txtSearchExtention.Text), VbStrConv.Lowercase) Then
                bolExist = True
                Exit Do
            End If
            i = i + 1
        Loop
        If bolExist = True Then
            MsgBox("既に設定されています。" & vbCrLf & vbCrLf & "拡張子 = " & txtSearchExtention.Text, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "エラー")
        Else
            If RTrim(txtSearchExtention.Text) <> "" Then
                cmdUpdate.Enabled = True
                lstSearchExtention.Items.Add(RTrim(txtSearchExtention.Text))
                txtSearchExtention.Text = ""
            End If
        End If
        txtSearchExtention.Focus()
    End Sub

    ''' <summary>
    ''' Replaces the selected folder entry with the box text. The duplicate check includes the
    ''' selected entry itself, so replacing an entry with the same path in a different case is
    ''' refused.
    ''' </summary>
    Private Sub cmdSearchFolderRep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearchFolderRep.Click
        Dim i As Int64
        Dim bolExist As Boolean
        bolExist = False
        i = 0
        Do Until i = lstSearchFolder.Items.Count
            If StrConv(lstSearchFolder.Items(i), VbStrConv.Lowercase) = StrConv(Trim(txtSearchFolder.Text), VbStrConv.Lowercase) Then
                bolExist = True
                Exit Do
            End If
            i = i + 1
        Loop
        If bolExist = True Then
            MsgBox("既に設定されています。" & vbCrLf & vbCrLf & "フォルダ = " & txtSearchFolder.Text, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "エラー")
        Else
            If IO.Directory.Exists(Trim(txtSearchFolder.Text)) Then
                cmdUpdate.Enabled = True
                ' Assigning into Items keeps the entry's position, so the folder order is
                ' unchanged.
                lstSearchFolder.Items(lstSearchFolder.SelectedIndex) = Trim(txtSearchFolder.Text)
                txtSearchFolder.Text = ""
            Else
                MsgBox("指定されているフォルダが見つからないため、追加できません。" & vbCrLf & vbCrLf & "フォルダ = " & txtSearchFolder.Text, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "エラー")
            End If
        End If
        txtSearchFolder.Focus()
    End Sub

    ''' <summary>
    ''' Extension counterpart of the folder replace, using RTrim and no existence test.
    ''' </summary>
    Private Sub cmdSearchExtentionRep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearchExtentionRep.Click
        Dim i As Int64
        Dim bolExist As Boolean
        bolExist = False
        i = 0
        Do Until i = lstSearchExtention.Items.Count
            If StrConv(lstSearchExtention.Items(i), VbStrConv.Lowercase) = StrConv(RTrim(txtSearchExtention.Text), VbStrConv.Lowercase) Then
                bolExist = True
                Exit Do
            End If
            i = i + 1
        Loop
        If bolExist = True Then
            MsgBox("既に設定されています。" & vbCrLf & vbCrLf & "拡張子 = " & txtSearchExtention.Text, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "エラー")
        Else
            If RTrim(txtSearchExtention.Text) <> "" Then
                cmdUpdate.Enabled = True
                lstSearchExtention.Items(lstSearchExtention.SelectedIndex) = RTrim(txtSearchExtention.Text)
                txtSearchExtention.Text = ""
            End If
        End If
        txtSearchExtention.Focus()
    End Sub

    ''' <summary>
    ''' After the removal nothing is selected, so the per-item buttons are disabled and the box is
    ''' cleared by hand.
    ''' </summary>
    Private Sub cmdSearchFolderDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearchFolderDel.Click
        If lstSearchFolder.SelectedIndex >= 0 Then
            cmdUpdate.Enabled = True
            lstSearchFolder.Items.RemoveAt(lstSearchFolder.SelectedIndex)
            cmdSearchFolderRep.Enabled = False
            cmdSearchFolderDel.Enabled = False
            cmdSearchFolderUp.Enabled = False
            cmdSearchFolderDown.Enabled = False
            txtSearchFolder.Text = ""
        End If
    End Sub

    Private Sub cmdSearchExtentionDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearchExtentionDel.Click
        If lstSearchExtention.SelectedIndex >= 0 Then
            cmdUpdate.Enabled = True
            lstSearchExtention.Items.RemoveAt(lstSearchExtention.SelectedIndex)
            cmdSearchExtentionRep.Enabled = False
            cmdSearchExtentionDel.Enabled = False
            cmdSearchExtentionUp.Enabled = False
            cmdSearchExtentionDown.Enabled = False
            txtSearchExtention.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Copies the selected entry into the text box and sets Up and Down by position: with three
    ''' entries, index 0 disables Up and index 2 disables Down. The copied text matches an entry, so
    ''' the TextChanged handler leaves Add and Replace disabled until the text is edited.
    ''' </summary>
    Private Sub lstSearchFolder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSearchFolder.SelectedIndexChanged
        If lstSearchFolder.SelectedIndex >= 0 Then
            txtSearchFolder.Text = lstSearchFolder.SelectedItem
            cmdSearchFolderDel.Enabled = True
            If lstSearchFolder.SelectedIndex = 0 Then
                cmdSearchFolderUp.Enabled = False
            Else
                cmdSearchFolderUp.Enabled = True
            End If
            If lstSearchFolder.SelectedIndex = (lstSearchFolder.Items.Count - 1) Then
                cmdSearchFolderDown.Enabled = False
            Else
                cmdSearchFolderDown.Enabled = True
            End If
        End If
        txtSearchFolder.Focus()
    End Sub

    ''' <summary>
    ''' Same as the folder version, except that focus moves to the box only when an entry is
    ''' selected.
    ''' </summary>
    Private Sub lstSearchExtention_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSearchExtention.SelectedIndexChanged
        If lstSearchExtention.SelectedIndex >= 0 Then
            txtSearchExtention.Text = lstSearchExtention.SelectedItem
            cmdSearchExtentionDel.Enabled = True
            If lstSearchExtention.SelectedIndex = 0 Then
                cmdSearchExtentionUp.Enabled = False
            Else
                cmdSearchExtentionUp.Enabled = True
            End If
            If lstSearchExtention.SelectedIndex = (lstSearchExtention.Items.Count - 1) Then
                cmdSearchExtentionDown.Enabled = False
            Else
                cmdSearchExtentionDown.Enabled = True
            End If
            txtSearchExtention.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected folder one place up by removing it and reinserting it one index lower.
    ''' The index and text are saved first because RemoveAt changes the selection. Example: index 2
    ''' is removed, reinserted at 1 and reselected, which reruns SelectedIndexChanged to update the
    ''' buttons.
    ''' </summary>
    Private Sub cmdSearchFolderUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearchFolderUp.Click
        If lstSearchFolder.SelectedIndex >= 0 Then
            If lstSearchFolder.SelectedIndex > 0 Then
                Dim lngListIndex As Int64 = lstSearchFolder.SelectedIndex
                Dim strDat As String = lstSearchFolder.SelectedItem
                lstSearchFolder.Items.RemoveAt(lstSearchFolder.SelectedIndex)
                lstSearchFolder.Items.Insert(lngListIndex - 1, strDat)
                lstSearchFolder.SelectedIndex = lngListIndex - 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Extension version of the move up, with the same save-remove-insert-reselect steps.
    ''' </summary>
    Private Sub cmdSearchExtentionUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearchExtentionUp.Click
        If lstSearchExtention.SelectedIndex >= 0 Then
            If lstSearchExtention.SelectedIndex > 0 Then
                Dim lngListIndex As Int64 = lstSearchExtention.SelectedIndex
                Dim strDat As String = lstSearchExtention.SelectedItem
                lstSearchExtention.Items.RemoveAt(lstSearchExtention.SelectedIndex)
                lstSearchExtention.Items.Insert(lngListIndex - 1, strDat)
                lstSearchExtention.SelectedIndex = lngListIndex - 1
            End If
        End If
    End Sub
    ''' <summary>
    ''' Moves the selected folder one place down. The guard stops at the last entry, so with three
    ''' entries only indexes 0 and 1 can move.
    ''' </summary>
    Private Sub cmdSearchFolderDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearchFolderDown.Click
        If lstSearchFolder.SelectedIndex >= 0 Then
            If lstSearchFolder.SelectedIndex < (lstSearchFolder.Items.Count - 1) Then
                Dim lngListIndex As Int64 = lstSearchFolder.SelectedIndex
                Dim strDat As String = lstSearchFolder.SelectedItem
                lstSearchFolder.Items.RemoveAt(lstSearchFolder.SelectedIndex)
                lstSearchFolder.Items.Insert(lngListIndex + 1, strDat)
                lstSearchFolder.SelectedIndex = lngListIndex + 1
            End If
        End If
    End Sub

    Private Sub cmdSearchExtentionDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearchExtentionDown.Click
        If lstSearchExtention.SelectedIndex >= 0 Then
            If lstSearchExtention.SelectedIndex < (lstSearchExtention.Items.Count - 1) Then
                Dim lngListIndex As Int64 = lstSearchExtention.SelectedIndex
                Dim strDat As String = lstSearchExtention.SelectedItem
                lstSearchExtention.Items.RemoveAt(lstSearchExtention.SelectedIndex)
                lstSearchExtention.Items.Insert(lngListIndex + 1, strDat)
                lstSearchExtention.SelectedIndex = lngListIndex + 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps Add and Replace in step with the typed folder. Both are off for empty text or text
    ''' already listed (compared case-insensitively); otherwise Add is on, and Replace is on only
    ''' while a list entry is selected.
    ''' </summary>
    Private Sub txtSearchFolder_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchFolder.TextChanged
        Dim txtValue As String = Trim(txtSearchFolder.Text)
        If txtValue = "" Then
            cmdSearchFolderAdd.Enabled = False
            cmdSearchFolderRep.Enabled = False
        Else
            Dim bolExist As Boolean
            Dim i As Int64
            bolExist = False
            i = 0
            Do Until i = lstSearchFolder.Items.Count
                If StrConv(lstSearchFolder.Items(i), VbStrConv.Lowercase) = StrConv(txtValue, VbStrConv.Lowercase) Then
                    bolExist = True
                    Exit Do
                End If
                i = i + 1
            Loop
            If bolExist = True Then
                cmdSearchFolderAdd.Enabled = False
                cmdSearchFolderRep.Enabled = False
            Else
                cmdSearchFolderAdd.Enabled = True
                If lstSearchFolder.SelectedIndex >= 0 Then
                    cmdSearchFolderRep.Enabled = True
                Else
                    cmdSearchFolderRep.Enabled = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule for extensions, using RTrim so leading spaces count as part of the value.
    ''' </summary>
    Private Sub txtSearchExtention_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchExtention.TextChanged
        Dim txtValue As String = RTrim(txtSearchExtention.Text)
        If txtValue = "" Then
            cmdSearchExtentionAdd.Enabled = False
            cmdSearchExtentionRep.Enabled = False
        Else
            Dim bolExist As Boolean
            Dim i As Int64
            bolExist = False
            i = 0
            Do Until i = lstSearchExtention.Items.Count
                If StrConv(lstSearchExtention.Items(i), VbStrConv.Lowercase) = StrConv(txtValue, VbStrConv.Lowercase) Then
                    bolExist = True
                    Exit Do
                End If
                i = i + 1
            Loop
            If bolExist = True Then
                cmdSearchExtentionAdd.Enabled = False
                cmdSearchExtentionRep.Enabled = False
            Else
                cmdSearchExtentionAdd.Enabled = True
                If lstSearchExtention.SelectedIndex >= 0 Then
                    cmdSearchExtentionRep.Enabled = True
                Else
                    cmdSearchExtentionRep.Enabled = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Entering the profile combo or the new, rename and copy buttons first checks for unsaved
    ''' edits through UpdateCansel.
    ''' </summary>
    Private Sub cmbSettei_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSettei.Enter
        UpdateCansel()
    End Sub

    Private Sub cmdNewSettei_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNewSettei.Enter
        UpdateCansel()
    End Sub

    Private Sub cmdRenSettei_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRenSettei.Enter
        UpdateCansel()
    End Sub

    Private Sub cmdCopySettei_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCopySettei.Enter
        UpdateCansel()
    End Sub

    ''' <summary>
    ''' When the user cancels in fncCheckValue, focus is moved back into the editing area, away from
    ''' the control being entered.
    ''' </summary>
    Private Sub UpdateCansel()
        If fncCheckValue() = False Then
            txtMoveFolder.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Any change to the move folder or to either checkbox, including the resets in DispSettei,
    ''' enables Update; DispSettei disables it again at its end.
    ''' </summary>
    Private Sub txtMoveFolder_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMoveFolder.TextChanged
        cmdUpdate.Enabled = True
    End Sub

    Private Sub chkDelFol_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDelFol.CheckedChanged
        cmdUpdate.Enabled = True
    End Sub

    Private Sub chkKakuchoDisp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkKakuchoDisp.CheckedChanged
        cmdUpdate.Enabled = True
    End Sub

    ''' <summary>
    ''' Only file-drop data is accepted, shown as a copy.
    ''' </summary>
    Private Sub txtMoveFolder_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtMoveFolder.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub txtMoveFolder_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtMoveFolder.DragDrop
        ' Only the first dropped path is used, and it is not checked for being a folder.
        txtMoveFolder.Text = e.Data.GetData(DataFormats.FileDrop)(0)
    End Sub

    Private Sub lstSearchFolder_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstSearchFolder.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub lstSearchFolder_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstSearchFolder.DragDrop
        ' Every dropped path goes through the normal add path, so several folders can be dropped
        ' at once and the duplicate and existence checks still apply.
        For Each strDrop As String In e.Data.GetData(DataFormats.FileDrop)
            ' Setting the box text is how the add handler receives each path.
            txtSearchFolder.Text = strDrop
            Call cmdSearchFolderAdd_Click(sender, e)
        Next
    End Sub
End Class
