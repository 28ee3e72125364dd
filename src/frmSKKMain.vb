''' <summary>
''' Finds files in a profile's folders whose extension is, or in inverted mode is not, in its list,
''' shows them in a checkable grid, and moves, deletes, opens or drags the checked ones, optionally
''' removing empty folders. Load writes a default .cfg and profile when missing; InitSettei then
''' selects the .cfg's STARTINI profile, whose SelectedIndexChanged handler parses it into strFol,
''' strExt and the option flags. MainStart feeds strFol to the recursive GetAllFiles, which fills
''' DataTable1 and the counters while DoEvents lets Stop set bolStopKeyFlg, which is True whenever
''' no search runs. Priority and profile choices persist in the .cfg.
''' </summary>
Public Class frmSKKMain
#Region " Windows フォーム デザイナで生成されたコード "

	Public Sub New()
		MyBase.New()

		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()

		'InitializeComponent() 呼び出しの後で初期化処理を追加します

	End Sub

#End Region

	'------------------------------------------------------------------
	'【処理】	変数定義
	'【備考】	なし
	'------------------------------------------------------------------

	Public bolStopKeyFlg As String		'停止キーフラグ

	''' <summary>
	''' strConfigFile holds the selected profile's file name with its ".ini" ending, as written to
	''' the .cfg's STARTINI line; strConfigFileName is the same name with the last four characters
	''' dropped, the form listed in cmbSettei.
	''' </summary>
	Public strConfigFile As String		'Configファイル
	Public strConfigFileName As String		'Configファイル名

	''' <summary>
	''' Ends in a backslash whenever it is not empty, so SubFileMove can build a target path by
	''' plain concatenation with a file name.
	''' </summary>
	Public strMoveFolder As String		'移動先フォルダ
	''' <summary>
	''' When True, GetAllFiles inverts the extension test and lists files whose extension is not in
	''' strExt, and the extension combo then offers only its "全て" entry.
	''' </summary>
	Public bolKakuchoDisp As Boolean		'拡張子に合致を対象とする
	Public bolDeleteFolder As Boolean		'空のフォルダを削除する
	''' <summary>
	''' strFol and strExt are filled from index 1 up to lngFolCnt and lngExtCnt by ReDim Preserve,
	''' so index 0 is never used and every loop over them runs from 1; each strFol entry ends in a
	''' backslash, and each strExt entry is lowercase with a leading dot, such as ".jpg".
	''' </summary>
	Public strFol() As String			'検索対象フォルダ
	Public lngFolCnt As Long			'検索対象フォルダカウンタ
	Public strExt() As String			'検索対象拡張子
	Public lngExtCnt As Long			'検索対象拡張子カウンタ

	''' <summary>
	''' Reset by MainStart and raised by GetAllFiles as it walks: every file seen, every file
	''' listed, every empty folder deleted, and every folder step that fails with Err.Number 57; the
	''' last only feeds the error box at the end of MainStart.
	''' </summary>
	Public lngFileCnt As Long			'検索ファイルカウンタ
	Public lngHitCnt As Long			'対象ファイルカウンタ
	Public lngDelFolCnt As Long			'削除対象フォルダカウンタ
	Public lngErrDelCnt As Long			'フォルダ削除エラーカウンタ

	''' <summary>
	''' Set by DataGrid1_MouseDown only when the press lands on a cell, and by a space key press;
	''' DataGrid1_Click toggles a check only while it is True, so clicks on headers, resize bars or
	''' blank area never change a check.
	''' </summary>
	Public bolChkKey As Boolean

	''' <summary>
	''' Makes sure a .cfg and at least one profile exist before InitSettei runs, since InitSettei
	''' opens the .cfg without checking that it exists and needs an .ini to select.
	''' </summary>
	Private Sub frmSKKMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

		Dim strFile As String
		Dim strFolder() As String
		Dim bolFindFile As Boolean

		'フォームのタイトルセット
		Me.Text = strTitle & " Ver " & Configuration.ConfigurationSettings.AppSettings("Application Version")

		'------------------------------------------------------------------
		'ＩＮＩファイル未存在のためデフォルトＩＮＩファイル作成
		'------------------------------------------------------------------
		'コンフィグファイル
		If System.IO.File.Exists(GetAppPath() & "\" & strExeName & ".cfg") = False Then
			'ファイルが存在しない場合作成する。
			FileOpen(1, GetAppPath() & "\" & strExeName & ".cfg", OpenMode.Output)
			' A fresh .cfg sets normal priority and names the default profile that the block below
			' writes when no .ini is present.
			Print(1, "PROCPRIO=Normal" & vbCrLf)
			Print(1, "STARTINI=デフォルト.ini" & vbCrLf)
			FileClose(1)
		End If

		'デフォルトＩＮＩファイル
		strFolder = System.IO.Directory.GetFiles(GetAppPath(), "*.ini")
		' Only whether GetFiles returned any .ini matters; the loop stops at the first one, so any
		' existing profile, whatever its name, prevents the default from being written.
		bolFindFile = False
		For Each strFile In strFolder
			bolFindFile = True
			Exit For
		Next
		If bolFindFile = False Then
			'ファイルが存在しない場合作成する。
			'デフォルトＩＮＩファイル
			FileOpen(1, GetAppPath() & "\デフォルト.ini", OpenMode.Output)
			' The default profile shows the format the profile parser reads: key lines for the
			' move folder, inverted mode and empty-folder deletion (1 is on, anything else off),
			' then one folder per line and one extension without dot per line between the marker
			' lines.
			Print(1, "MOVEFOLD=C:\" & vbCrLf)
			Print(1, "EXTEDISP=0" & vbCrLf)
			Print(1, "DELEFOLD=0" & vbCrLf)
			Print(1, "" & vbCrLf)
			Print(1, "< FOLDER START >" & vbCrLf)
			Print(1, "C:\" & vbCrLf)
			Print(1, "< FOLDER END >" & vbCrLf)
			Print(1, "" & vbCrLf)
			Print(1, "< EXTENSION START >" & vbCrLf)
			Print(1, "jpg" & vbCrLf)
			Print(1, "jpeg" & vbCrLf)
			Print(1, "gif" & vbCrLf)
			Print(1, "bmp" & vbCrLf)
			Print(1, "png" & vbCrLf)
			Print(1, "< EXTENSION END >" & vbCrLf)
			FileClose(1)
		End If

		InitGridClear()			'データグリッド＆コントロール初期化

		' True marks that no search is running; DataGrid1_CurrentCellChanged and the row reset in
		' cmbSettei_SelectedIndexChanged both depend on that state.
		bolStopKeyFlg = True

		InitSettei()			'各設定の初期設定

	End Sub

	''' <summary>
	''' Runs a whole search synchronously on the UI thread: buttons are switched so only Stop is
	''' live, the grid and counters are cleared, each search folder is walked in turn, and the
	''' result is reported before InitSettei reloads the profile.
	''' </summary>
	Private Sub MainStart()

		' Clearing the flag is what lets the search run; MainStop, Abort in GetAllFiles or a fatal
		' error sets it back to True, and the loops here and in GetAllFiles check it after
		' DoEvents.
		bolStopKeyFlg = False

		StatusBarMsg.Text = "検索しています..."

		InitGridClear()			'データグリッド＆コントロール初期化

		cmdStart.Enabled = False
		mnuStart.Enabled = False
		cmdStop.Enabled = True
		mnuStop.Enabled = True
		mnuSettei.Enabled = False

		lngFileCnt = 0			'検索ファイルカウンタ
		lngHitCnt = 0			'対象ファイルカウンタ
		lngDelFolCnt = 0			'削除対象フォルダカウンタ
		lngErrDelCnt = 0			'フォルダ削除エラーカウンタ

		' The deleted-folder count is shown only when the profile enables empty-folder deletion;
		' cmbSettei_SelectedIndexChanged likewise blanks its label otherwise.
		If bolDeleteFolder = True Then
			StatusBarDelFolCnt.Text = Format(lngDelFolCnt, "###,###,##0")
		End If
		StatusBarHitCnt.Text = Format(lngHitCnt, "###,###,##0")
		StatusBarFileCnt.Text = Format(lngFileCnt, "###,###,##0")

		'-----------------------------------------------------------
		'検索処理
		'-----------------------------------------------------------
		Dim lngCntS As Long
		' Folders are searched in profile order from index 1; DoEvents before each lets a pending
		' Stop click run and set the flag before the next folder starts.
		For lngCntS = 1 To lngFolCnt
			'コントロールに処理をさせる（ＳｙｓｔｅｍＥｖｅｎｔｓを処理する）

			System.Windows.Forms.Application.DoEvents()
			If bolStopKeyFlg = True Then
				'停止が押された
				Exit For
			End If

			'-----------------------------------------------------------
			'検索処理
			'-----------------------------------------------------------
			Call GetAllFiles(strFol(lngCntS))
		Next

		'ステータスバークリア
		StatusBarMsg.Text = ""
		StatusBarFolder.Text = ""

		' The flag is still False here only if every folder was walked without a stop or a fatal
		' error, so an error that set it also ends with "停止しました。".
		If bolStopKeyFlg = True Then
			MsgBox("停止しました。", vbInformation, "情報")
		Else
			MsgBox("完了しました。", vbInformation, "情報")
		End If

		'フォルダエラー表示
		If lngErrDelCnt > 0 Then
			MsgBox("フォルダの削除にてアクセスが拒否されたフォルダがありました。" & vbCrLf & vbCrLf & _
				"件数 = " & lngErrDelCnt, vbCritical, "エラー")
		End If

		' InitSettei rereads the .cfg and reselects the profile; the profile handler, when it
		' runs, is what re-enables Start and the settings menu and disables Stop after a search,
		' and setting the flag afterwards returns the form to idle.
		Call InitSettei()

		bolStopKeyFlg = True

	End Sub

	''' <summary>
	''' Only sets the flag; the running search notices it at its next check, so it stops before the
	''' next subfolder rather than in the middle of a folder's file list.
	''' </summary>
	Private Sub MainStop()
		bolStopKeyFlg = True
	End Sub

	''' <summary>
	''' Returns the grid to its empty state: every action that needs a row or a check is disabled,
	''' the drag list is greyed, the table is cleared, and SetGridEmpty(True) is applied because the
	''' grid now has no row.
	''' </summary>
	Private Sub InitGridClear()

		cmdOpenFolder.Enabled = False
		mnuOpenFolder.Enabled = False
		cmdOpenFile.Enabled = False
		mnuOpenFile.Enabled = False
		cmdMoveFolder.Enabled = False
		mnuMoveFolder.Enabled = False
		cmdFileMove.Enabled = False
		mnuFileMove.Enabled = False
		cmdFileDelete.Enabled = False
		mnuFileDelete.Enabled = False
		cmbExtSel.Enabled = False
		cmdSelAll.Enabled = False
		mnuSelAll.Enabled = False
		cmdSelNotAll.Enabled = False
		mnuSelNotAll.Enabled = False
		ListView1.Items.Item(0).BackColor = SystemColors.Control
		ListView1.Enabled = False

		DataTable1.Clear()			'データグリッドをクリア
		Call SetGridEmpty(True)

	End Sub

	Private Sub SetGridEmpty(ByVal bolEmpty As Boolean)

		' Mono's DataGrid (not .NET's) fails while it has no row: its check column still edits a
		' row that is not there (row 0 from the start, or the last row removed), so ending that
		' edit when the grid loses focus throws IndexOutOfRangeException, and the current cell
		' that it moves to while the first row is being added throws the same way and then never
		' moves again. So while the grid is empty the check column edits no row and the current
		' cell stays where it is. Rows removed from under the current row, with other rows left,
		' leave the current cell and the check column's edit on a row that is gone, with the same
		' results; then the current cell moves to the last row left, as on .NET, and the check
		' column edits no row. On .NET these fields do not exist and nothing is set.
		Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
		If bolEmpty = True Then
			GetType(DataGridBoolColumn).GetField("editing_row", flags)?.SetValue(DataGridBoolColumn1, -1)
		ElseIf DataGrid1.CurrentRowIndex >= DataTable1.Rows.Count Then
			' Example: with five rows and the current row at index 4, removing rows 3 and 4 leaves
			' three; 4 >= 3, so the current cell is put on row 2 in the same column.
			GetType(DataGridBoolColumn).GetField("editing_row", flags)?.SetValue(DataGridBoolColumn1, -1)
			GetType(DataGrid).GetField("current_cell", flags)?.SetValue(DataGrid1, _
				New DataGridCell(DataTable1.Rows.Count - 1, DataGrid1.CurrentCell.ColumnNumber))
		End If
		' False lets the current cell move again once rows exist; True keeps it in place while the
		' grid is empty.
		GetType(DataGrid).GetField("setting_current_cell", flags)?.SetValue(DataGrid1, bolEmpty)

	End Sub

	''' <summary>
	''' Rebuilds the profile list and rereads the .cfg on every call, so it serves start-up, the
	''' reload after a search and the reload after the settings dialog; the selection at the end is
	''' what loads the profile itself.
	''' </summary>
	Private Sub InitSettei()

		Dim strFile As String
		Dim strFolder() As String

		strFolder = System.IO.Directory.GetFiles(GetAppPath(), "*.ini")

		cmbSettei.BeginUpdate()
		cmbSettei.Items.Clear()
		For Each strFile In strFolder
			' Each entry is the file name with its last four characters, the ".ini" ending,
			' dropped: "work.ini" gives "work".
			cmbSettei.Items.Add(Strings.Left(System.IO.Path.GetFileName(strFile), _
				Len(System.IO.Path.GetFileName(strFile)) - 4))
		Next
		cmbSettei.EndUpdate()

		Dim strLine As String

		FileOpen(1, GetAppPath() & "\" & strExeName & ".cfg", OpenMode.Input)
		While Not EOF(1)
			strLine = LineInput(1)
			' Lines starting with "//" and blank lines are skipped; a key must start the line
			' exactly, and its value is everything after the nine-character key, trimmed.
			If Strings.Left(strLine, 2) <> "//" And Trim(strLine) <> "" Then
				If Strings.Left(strLine, 9) = "PROCPRIO=" Then
					strLine = Trim(Mid(strLine, 10, Len(strLine) - 9))
					' An unknown PROCPRIO value matches no case, so the menu checks and the
					' process priority are left as they were.
					Select Case strLine
						Case "High"
							mnuHigh.Checked = True
							mnuAboveNormal.Checked = False
							mnuNormal.Checked = False
							mnuBelowNormal.Checked = False
							mnuIdle.Checked = False
							Process.GetCurrentProcess.PriorityClass = ProcessPriorityClass.High
						Case "AboveNormal"
							mnuHigh.Checked = False
							mnuAboveNormal.Checked = True
							mnuNormal.Checked = False
							mnuBelowNormal.Checked = False
							mnuIdle.Checked = False
							Process.GetCurrentProcess.PriorityClass = ProcessPriorityClass.AboveNormal
						Case "Normal"
							mnuHigh.Checked = False
							mnuAboveNormal.Checked = False
							mnuNormal.Checked = True
							mnuBelowNormal.Checked = False
							mnuIdle.Checked = False
							Process.GetCurrentProcess.PriorityClass = ProcessPriorityClass.Normal
						Case "BelowNormal"
							mnuHigh.Checked = False
							mnuAboveNormal.Checked = False
							mnuNormal.Checked = False
							mnuBelowNormal.Checked = True
							mnuIdle.Checked = False
							Process.GetCurrentProcess.PriorityClass = ProcessPriorityClass.BelowNormal
						Case "Idle"
							mnuHigh.Checked = False
							mnuAboveNormal.Checked = False
							mnuNormal.Checked = False
							mnuBelowNormal.Checked = False
							mnuIdle.Checked = True
							Process.GetCurrentProcess.PriorityClass = ProcessPriorityClass.Idle
					End Select
				ElseIf Strings.Left(strLine, 9) = "STARTINI=" Then
					strConfigFile = Trim(Mid(strLine, 10, Len(strLine) - 9))
				End If
			End If
		End While
		FileClose(1)

		' A cfg without STARTINI names no profile, and none is selected.
		strConfigFileName = Strings.Left(strConfigFile, Math.Max(Len(strConfigFile) - 4, 0))
		' SetcmbSetteiSelect matches this name exactly against the list built above.
		Call SetcmbSetteiSelect(strConfigFileName)

	End Sub

	''' <summary>
	''' Switches the extension filter and select-all/none controls by whether the table has any row,
	''' and passes the same state to SetGridEmpty so the grid guard follows the row count; it runs
	''' after rows are moved, deleted or dragged away and after a profile load.
	''' </summary>
	Private Sub CmdEnableData()

		'データグリッドコントロール制御

		If DataTable1.Rows.Count > 0 Then
			cmbExtSel.Enabled = True
			cmdSelAll.Enabled = True
			mnuSelAll.Enabled = True
			cmdSelNotAll.Enabled = True
			mnuSelNotAll.Enabled = True
			Call SetGridEmpty(False)
		Else
			cmbExtSel.Enabled = False
			cmdSelAll.Enabled = False
			mnuSelAll.Enabled = False
			cmdSelNotAll.Enabled = False
			mnuSelNotAll.Enabled = False
			Call SetGridEmpty(True)
		End If

	End Sub

	''' <summary>
	''' Decides the move, delete and drag controls from the checks: one checked row enables delete
	''' and the drag list, and move as well if strMoveFolder exists at that moment; with none
	''' checked all are disabled. Callers run it after any change to checks or rows.
	''' </summary>
	Private Sub CmdEnableCheck()

		'データグリッドチェックボックス状態により制御（ファイル移動、削除）

		Dim lngCnt As Long
		Dim lngGrdMAX As Long
		Dim bolFindFlg As Boolean

		lngGrdMAX = DataTable1.Rows.Count
		' Mono's grid is not redrawn when a check changes, and its check column keeps showing the
		' check that the current row had when the row was entered until that edit ends.
		If lngGrdMAX > 0 Then
			DataGrid1.EndEdit(DataGridBoolColumn1, DataGrid1.CurrentRowIndex, True)
		End If
		DataGrid1.Invalidate()
		bolFindFlg = False
		' The scan stops at the first checked row, since one is enough to enable the actions.
		For lngCnt = 0 To lngGrdMAX - 1
			If DataTable1.Rows.Item(lngCnt).Item("colbolCheck") = True Then
				If System.IO.Directory.Exists(strMoveFolder) = True Then
					cmdFileMove.Enabled = True
					mnuFileMove.Enabled = True
				Else
					cmdFileMove.Enabled = False
					mnuFileMove.Enabled = False
				End If
				cmdFileDelete.Enabled = True
				mnuFileDelete.Enabled = True
				ListView1.Items.Item(0).BackColor = SystemColors.Window
				ListView1.Enabled = True

				bolFindFlg = True
				Exit For
			End If
		Next
		If bolFindFlg = False Then
			cmdFileMove.Enabled = False
			mnuFileMove.Enabled = False
			cmdFileDelete.Enabled = False
			mnuFileDelete.Enabled = False
			ListView1.Items.Item(0).BackColor = SystemColors.Control
			ListView1.Enabled = False
		End If

	End Sub

	''' <summary>
	''' Depth-first walk of one folder: list its matching files, return early if a stop is pending,
	''' then recurse into each subfolder and, when deletion is on, remove this folder if it held no
	''' file and has no subfolder left. Errors are handled per phase, so a failed file listing that
	''' is not fatal skips only this folder's files and the walk still goes on to its subfolders.
	''' </summary>
	Private Sub GetAllFiles(ByVal folder As String)

		Dim file As String
		Dim dir As String
		Dim bolFindFile As Boolean
		Dim bolHitFlg As Boolean
		Dim strCntF As String
		Dim lngCntF As Long
		Dim dr As DataRow
		Dim objFileInfo As System.IO.FileInfo

		'チェックされたフォルダ内の指定拡張子ファイル検索
		bolFindFile = False
		' The Do loop runs once, ending at Exit Do, unless the retry branch renames the folder and
		' uses Continue Do to list it again; an error thrown by GetFiles itself comes before any
		' file is counted, so such a retry counts nothing twice.
		Do
			Try

				'ファイル検索
				For Each file In System.IO.Directory.GetFiles(folder)
					' Any file, matching or not, marks the folder as non-empty for the deletion
					' step below.
					bolFindFile = True

					lngFileCnt += 1

					' The extension is lowercased with its dot, so "Photo.JPG" gives ".jpg", which
					' equals the strExt entry built from a profile line "jpg"; a file without
					' extension gives "" and matches no entry.
					strCntF = StrConv(System.IO.Path.GetExtension(file), VbStrConv.Lowercase)

					bolHitFlg = False

					For lngCntF = 1 To lngExtCnt
						If strCntF = strExt(lngCntF) Then
							bolHitFlg = True
							Exit For
						End If
					Next

					'表示形式の設定処理
					If bolKakuchoDisp = True Then
						' In inverted mode the result flips: with strExt holding only ".jpg",
						' "a.txt" is listed and "a.jpg" is not.
						bolHitFlg = Not (bolHitFlg)
					End If

					If bolHitFlg = True Then

						lngHitCnt += 1

						dr = DataTable1.NewRow
						dr.Item("colbolCheck") = False
						dr.Item("colstrFileName") = System.IO.Path.GetFileName(file)
						If Len(strCntF) > 0 Then
							' Stored without the dot, ".jpg" becomes "jpg", the form that
							' mnuSelAll_Click and mnuSelNotAll_Click compare with the lowercased
							' combo text.
							dr.Item("colstrFileExt") = Mid(strCntF, 2, Len(strCntF) - 1)
						Else
							dr.Item("colstrFileExt") = ""
						End If

						'-----------------------------------------------
						'ファイルサイズ検索
						'-----------------------------------------------
						objFileInfo = New System.IO.FileInfo(file)
						dr.Item("colstrFileSize") = objFileInfo.Length

						dr.Item("colstrPathName") = System.IO.Path.GetDirectoryName(file)
						dr.Item("colstrPathFileName") = file

						DataTable1.Rows.Add(dr) 'データ追加
						' Each added row tells SetGridEmpty the grid is no longer empty before the
						' current row is moved to it; DataGrid1_CurrentCellChanged ignores these
						' moves because the flag is False during a search.
						Call SetGridEmpty(False)

						DataGrid1.CurrentRowIndex = DataTable1.Rows.Count - 1
					End If

				Next file

			Catch ex As Exception
				' In a Catch block Err holds the caught exception, so the branches test its VB
				' error numbers; with number 76, a folder name ending in a full-width space gets
				' the rename offer and any other folder stops the search.
				If Err.Number = 76 Then
					'ファイルエラーの場合

					If Strings.Right(folder, 1) = "　" Then
						' Abort stops the whole search, Retry renames the folder and lists it
						' again, and Ignore skips this folder's files but still goes on to the
						' subfolder step.
						Select Case MsgBox("""" & folder & """" & vbCrLf & vbCrLf & _
							"にてフォルダ名の最後に全角スペースがあるため、検索できません。" & vbCrLf & vbCrLf & _
							"全角スペースを取り除き、再試行しますか？", vbExclamation + vbAbortRetryIgnore, "警告")
							Case vbAbort
								bolStopKeyFlg = True
								Exit Try
							Case vbRetry

								Dim strNewFolder As String
								Dim lngCnt As Long
								Dim bolResult As Boolean
								bolResult = False
								' lngCnt is raised before first use, so the candidates are
								' RTrim(folder) followed by "(2)", "(3)" and so on, and the first
								' name used by neither a folder nor a file is taken.
								lngCnt = 1

								'リネームして再試行
								While bolResult = False
									lngCnt += 1
									strNewFolder = RTrim(folder) & "(" & lngCnt & ")"
									If System.IO.Directory.Exists(strNewFolder) = False And System.IO.File.Exists(strNewFolder) = False Then
										bolResult = True
									End If
								End While

								' If the trimmed name is free, the folder reaches it in two moves
								' by way of the numbered name; otherwise it keeps the numbered
								' name. Either way folder is updated, so the retry and the later
								' subfolder step use the new path.
								If System.IO.Directory.Exists(RTrim(folder)) = False And System.IO.File.Exists(RTrim(folder)) = False Then
									System.IO.Directory.Move(folder, strNewFolder)
									System.IO.Directory.Move(strNewFolder, RTrim(folder))
									folder = RTrim(folder)
								Else
									System.IO.Directory.Move(folder, strNewFolder)
									folder = strNewFolder
								End If

								MsgBox("""" & folder & """" & vbCrLf & vbCrLf & _
									"に変換しました。" & vbCrLf & vbCrLf, vbInformation, "情報")

								Continue Do
							Case vbIgnore
								Exit Try
						End Select
					Else
						bolStopKeyFlg = True
						MsgBox(ex.Message & vbCrLf & vbCrLf & _
							"フォルダ = " & folder, vbCritical, "エラー")
						Exit Try
					End If

				ElseIf Err.Number = 5 And _
					Mid(folder, 4, Len(folder) - 3) = "System Volume Information" Then
					'「System Volume Information」はアクセス禁止
					Exit Try
				Else
					' The check above takes Mid from the fourth character, which drops a
					' three-character drive root, so only "C:\System Volume Information" style
					' folders at a drive root are skipped silently; any other error ends the
					' search after a message.
					bolStopKeyFlg = True
					MsgBox(ex.Message & vbCrLf & vbCrLf & _
						"フォルダ = " & folder, vbCritical, "エラー")
					Exit Try
				End If
			End Try
			Exit Do
		Loop

		'停止が押されたかチェック
		If bolStopKeyFlg = True Then
			' A stop skips the subfolder walk and the deletion step, and only the counters are
			' refreshed here; MainStart clears the status text afterwards.
			If bolDeleteFolder = True Then
				StatusBarDelFolCnt.Text = Format(lngDelFolCnt, "###,###,##0")
			End If
			StatusBarHitCnt.Text = Format(lngHitCnt, "###,###,##0")
			StatusBarFileCnt.Text = Format(lngFileCnt, "###,###,##0")

			Exit Sub
		End If

		'ツリー内のサブフォルダ参照
		Try
			' DoEvents and the flag check come before each recursive call, so Stop takes effect
			' before the next subfolder at any depth.
			For Each dir In System.IO.Directory.GetDirectories(folder)
				'コントロールに処理をさせる（ＳｙｓｔｅｍＥｖｅｎｔｓを処理する）

				System.Windows.Forms.Application.DoEvents()

				'停止が押されたかチェック
				If bolStopKeyFlg = True Then
					Exit Try
				End If

				'再帰呼び出し
				Call GetAllFiles(dir)
			Next

			If bolDeleteFolder = True Then

				' Subfolders are listed again after the recursion, which may have deleted some;
				' the folder is removed only if it had no file at all and no subfolder remains, so
				' a tree of empty folders is removed bottom-up, the top search folder included.
				For Each dir In System.IO.Directory.GetDirectories(folder)
					bolFindFile = True
					Exit For
				Next

				If bolFindFile = False Then
					'ファイルもサブフォルダも含まれないので削除する
					System.IO.Directory.Delete(folder)
					lngDelFolCnt += 1
				End If
			End If

		Catch ex As Exception
			' Number 57 is only counted, for the box MainStart shows at the end, and the search
			' goes on; the Exit Try still skips this folder's remaining subfolders and its
			' deletion step.
			If Err.Number = 57 Then
				'デバイス I/O エラーの場合、エラーカウンタ
				lngErrDelCnt += 1
				Exit Try
			ElseIf Err.Number = 5 And _
				Mid(folder, 4, Len(folder) - 3) = "System Volume Information" Then
				'「System Volume Information」はアクセス禁止
				Exit Try
			Else
				bolStopKeyFlg = True
				MsgBox(ex.Message & vbCrLf & vbCrLf & _
					"フォルダ = " & folder, vbCritical, "エラー")
			End If
		End Try

		If bolDeleteFolder = True Then
			StatusBarDelFolCnt.Text = Format(lngDelFolCnt, "###,###,##0")
		End If
		StatusBarHitCnt.Text = Format(lngHitCnt, "###,###,##0")
		StatusBarFileCnt.Text = Format(lngFileCnt, "###,###,##0")
		' The status bar shows the folder whose whole subtree was just finished.
		StatusBarFolder.Text = folder

		'停止が押されたかチェック
		If bolStopKeyFlg = True Then
			Exit Sub
		End If

	End Sub

	''' <summary>
	''' Opens whatever grid column 5 of the current row holds through Process.Start; the open
	''' buttons are enabled by DataGrid1_CurrentCellChanged once a row has been entered while idle.
	''' </summary>
	Private Sub SubOpenFolder()

		'選択行からフォルダパス取得
		Dim strFolder As String
		Dim GridCell As DataGridCell
		Dim intRowNumber As Integer

		GridCell = DataGrid1.CurrentCell
		intRowNumber = GridCell.RowNumber
		strFolder = DataGrid1.Item(intRowNumber, 5)

		Process.Start(strFolder)

	End Sub

	''' <summary>
	''' Same as SubOpenFolder but with grid column 6 of the current row.
	''' </summary>
	Private Sub SubOpenFile()

		'選択行からファイルパス取得
		Dim strFile As String
		Dim GridCell As DataGridCell
		Dim intRowNumber As Integer

		GridCell = DataGrid1.CurrentCell
		intRowNumber = GridCell.RowNumber
		strFile = DataGrid1.Item(intRowNumber, 6)

		Process.Start(strFile)

	End Sub

	''' <summary>
	''' Its buttons are enabled only if this folder existed when the profile was loaded.
	''' </summary>
	Private Sub SubOpenMoveFolder()
		Process.Start(strMoveFolder)
	End Sub

	''' <summary>
	''' Moves every checked file into strMoveFolder after one confirmation; a file that fails gets
	''' its own error box and keeps its row and check, and the others continue.
	''' </summary>
	Private Sub SubFileMove()

		Dim lngCntS As Long
		Dim MsgResult As MsgBoxResult

		If System.IO.Directory.Exists(strMoveFolder) = False Then
			MsgBox("指定されているフォルダが見つかりません。" & vbCrLf & vbCrLf & _
				"フォルダ = " & strMoveFolder, vbCritical, "エラー")
			Exit Sub
		End If

		MsgResult = MsgBox("移動します。" & vbCrLf & vbCrLf & _
			"よろしいですか？", vbInformation Or vbYesNo, "情報")

		If MsgResult = MsgBoxResult.Yes Then
			' Walking from the last row backward keeps the indices of rows not yet visited valid
			' even when Delete removes a row from the collection at once.
			For lngCntS = DataTable1.Rows.Count To 1 Step -1
				If DataTable1.Rows.Item(lngCntS - 1).Item("colbolCheck") = True Then
					Try
						System.IO.File.Move(DataTable1.Rows.Item(lngCntS - 1).Item("colstrPathFileName"), _
							strMoveFolder & DataTable1.Rows.Item(lngCntS - 1).Item("colstrFileName"))
						DataTable1.Rows.Item(lngCntS - 1).Delete()
					Catch ex As Exception
						MsgBox(ex.Message & vbCrLf & vbCrLf & _
							"移動元フォルダ = " & DataTable1.Rows.Item(lngCntS - 1).Item("colstrPathFileName") & vbCrLf & vbCrLf & _
							"移動先フォルダ = " & strMoveFolder & DataTable1.Rows.Item(lngCntS - 1).Item("colstrFileName"), _
							vbCritical, "エラー")
					End Try
				End If
			Next

			' AcceptChanges drops rows marked deleted, after which the two refreshes recompute the
			' controls from the rows and checks that are left.
			DataTable1.AcceptChanges()

			Call CmdEnableData()
			Call CmdEnableCheck()
		End If

	End Sub

	''' <summary>
	''' Same flow as SubFileMove, but File.Delete removes each checked file outright; a file that
	''' fails keeps its row.
	''' </summary>
	Private Sub SubFileDelete()

		Dim lngCntS As Long
		Dim MsgResult As MsgBoxResult

		MsgResult = MsgBox("削除します。(ごみ箱には移動されません)" & vbCrLf & vbCrLf & _
			"よろしいですか？", vbInformation Or vbYesNo, "情報")

		If MsgResult = MsgBoxResult.Yes Then
			For lngCntS = DataTable1.Rows.Count To 1 Step -1
				If DataTable1.Rows.Item(lngCntS - 1).Item("colbolCheck") = True Then
					Try
						System.IO.File.Delete(DataTable1.Rows.Item(lngCntS - 1).Item("colstrPathFileName"))
						DataTable1.Rows.Item(lngCntS - 1).Delete()
					Catch ex As Exception
						MsgBox(ex.Message & vbCrLf & vbCrLf & _
							"削除ファイル = " & DataTable1.Rows.Item(lngCntS - 1).Item("colstrPathFileName"), _
							vbCritical, "エラー")
					End Try
				End If
			Next

			DataTable1.AcceptChanges()

			Call CmdEnableData()
			Call CmdEnableCheck()
		End If

	End Sub

	''' <summary>
	''' Rewrites the whole .cfg from current state: the checked priority menu, Normal when none of
	''' the others is checked, and strConfigFile; any other line the file held, comments included,
	''' is not kept.
	''' </summary>
	Private Sub SaveConfigFile()

		FileOpen(1, GetAppPath() & "\" & strExeName & ".cfg", OpenMode.Output)
		If mnuHigh.Checked = True Then
			Print(1, "PROCPRIO=High" & vbCrLf)
		ElseIf mnuAboveNormal.Checked = True Then
			Print(1, "PROCPRIO=AboveNormal" & vbCrLf)
		ElseIf mnuBelowNormal.Checked = True Then
			Print(1, "PROCPRIO=BelowNormal" & vbCrLf)
		ElseIf mnuIdle.Checked = True Then
			Print(1, "PROCPRIO=Idle" & vbCrLf)
		Else
			Print(1, "PROCPRIO=Normal" & vbCrLf)
		End If
		Print(1, "STARTINI=" & strConfigFile & vbCrLf)
		FileClose(1)

	End Sub

	''' <summary>
	''' Folder of the running assembly without a trailing backslash, so callers can always append
	''' "\name": an assembly at a drive root gives "C:" rather than "C:\".
	''' </summary>
	Public Shared Function GetAppPath() As String
		Dim fi As System.IO.FileInfo = _
			New System.IO.FileInfo(System.Reflection.Assembly.GetExecutingAssembly().Location)
		If Strings.Right(fi.DirectoryName, 1) = "\" Then
			GetAppPath = Strings.Left(fi.DirectoryName, Len(fi.DirectoryName) - 1)
		Else
			GetAppPath = fi.DirectoryName
		End If
	End Function

	''' <summary>
	''' End ends the process at once after the form is hidden and closed, so no code after it runs.
	''' </summary>
	Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
		Me.Hide()
		Me.Close()
		End
	End Sub

	Private Sub mnuStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStart.Click
		Call MainStart()
	End Sub

	Private Sub mnuStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStop.Click
		Call MainStop()
	End Sub

	''' <summary>
	''' Checks every row when the combo reads "全て", otherwise only rows whose stored extension
	''' equals the combo text lowercased: "JPG" selects rows holding "jpg".
	''' </summary>
	Private Sub mnuSelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelAll.Click

		Dim lngGrdMAX As Long
		Dim lngCntS As Long
		Dim strExtSel As String

		lngGrdMAX = DataTable1.Rows.Count
		If lngGrdMAX > 0 Then
			lngCntS = 0
			strExtSel = StrConv(RTrim(cmbExtSel.Text), VbStrConv.Lowercase)
			While lngCntS <> lngGrdMAX
				If Trim(cmbExtSel.Text) = "全て" Or DataTable1.Rows.Item(lngCntS).Item("colstrFileExt") = strExtSel Then
					DataTable1.Rows.Item(lngCntS).Item("colbolCheck") = True
				End If
				lngCntS += 1
			End While

			Call CmdEnableCheck()
		End If

	End Sub

	''' <summary>
	''' Mirror of mnuSelAll_Click that clears the same rows' checks.
	''' </summary>
	Private Sub mnuSelNotAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelNotAll.Click

		Dim lngGrdMAX As Long
		Dim lngCntS As Long
		Dim strExtSel As String

		lngGrdMAX = DataTable1.Rows.Count
		If lngGrdMAX > 0 Then
			lngCntS = 0
			strExtSel = StrConv(RTrim(cmbExtSel.Text), VbStrConv.Lowercase)
			While lngCntS <> lngGrdMAX
				If Trim(cmbExtSel.Text) = "全て" Or DataTable1.Rows.Item(lngCntS).Item("colstrFileExt") = strExtSel Then
					DataTable1.Rows.Item(lngCntS).Item("colbolCheck") = False
				End If
				lngCntS += 1
			End While

			Call CmdEnableCheck()
		End If

	End Sub

	Private Sub mnuOpenFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenFolder.Click
		Call SubOpenFolder()
	End Sub

	Private Sub mnuOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenFile.Click
		Call SubOpenFile()
	End Sub

	Private Sub mnuOpenMoveFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMoveFolder.Click
		Call SubOpenMoveFolder()
	End Sub

	Private Sub mnuFileMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileMove.Click
		Call SubFileMove()
	End Sub

	Private Sub mnuFileDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileDelete.Click
		Call SubFileDelete()
	End Sub

	Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
		' The Delete key in the extension box edits its text; elsewhere it is mnuFileDelete's shortcut.
		If keyData = Keys.Delete And cmbExtSel.ContainsFocus Then
			Return False
		End If
		Return MyBase.ProcessCmdKey(msg, keyData)
	End Function

	Private Sub mnuReadme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReadme.Click
		Process.Start(GetAppPath() & "\Readme.html")
	End Sub

	Private Sub mnuVer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVer.Click
		Dim frmSKKVer1 As New frmSKKVer
		frmSKKVer1.ShowDialog(Me)
	End Sub

	''' <summary>
	''' Runs before DataGrid1_Click and records in bolChkKey whether the press hit a cell; a press
	''' anywhere else also disables the open buttons until DataGrid1_CurrentCellChanged enables them
	''' again.
	''' </summary>
	Private Sub DataGrid1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGrid1.MouseDown

		Dim myGrid As DataGrid = CType(sender, DataGrid)
		Dim hti As DataGrid.HitTestInfo

		bolChkKey = False

		' HitTest メソッドを使用してヒット テスト情報を取得します。 
		hti = myGrid.HitTest(e.X, e.Y)

		' ヒット テスト情報を取得します。 
		Select Case hti.Type
			Case DataGrid.HitTestType.None
				cmdOpenFolder.Enabled = False
				mnuOpenFolder.Enabled = False
				cmdOpenFile.Enabled = False
				mnuOpenFile.Enabled = False
				Exit Sub
			Case DataGrid.HitTestType.Cell
				bolChkKey = True
			Case DataGrid.HitTestType.ColumnHeader
				cmdOpenFolder.Enabled = False
				mnuOpenFolder.Enabled = False
				cmdOpenFile.Enabled = False
				mnuOpenFile.Enabled = False
				Exit Sub
			Case DataGrid.HitTestType.RowHeader
				cmdOpenFolder.Enabled = False
				mnuOpenFolder.Enabled = False
				cmdOpenFile.Enabled = False
				mnuOpenFile.Enabled = False
				Exit Sub
			Case DataGrid.HitTestType.ColumnResize
				cmdOpenFolder.Enabled = False
				mnuOpenFolder.Enabled = False
				cmdOpenFile.Enabled = False
				mnuOpenFile.Enabled = False
				Exit Sub
			Case DataGrid.HitTestType.RowResize
				cmdOpenFolder.Enabled = False
				mnuOpenFolder.Enabled = False
				cmdOpenFile.Enabled = False
				mnuOpenFile.Enabled = False
				Exit Sub
			Case DataGrid.HitTestType.Caption
				cmdOpenFolder.Enabled = False
				mnuOpenFolder.Enabled = False
				cmdOpenFile.Enabled = False
				mnuOpenFile.Enabled = False
				Exit Sub
			Case DataGrid.HitTestType.ParentRows
				cmdOpenFolder.Enabled = False
				mnuOpenFolder.Enabled = False
				cmdOpenFile.Enabled = False
				mnuOpenFile.Enabled = False
				Exit Sub
		End Select

	End Sub

	Private Sub DataGrid1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DataGrid1.KeyPress
		' The space key goes through the same toggle as a click, with bolChkKey forced so the last
		' mouse press cannot block it.
		If e.KeyChar = " " Then
			bolChkKey = True
			Call DataGrid1_Click(sender, e)
		End If
	End Sub

	''' <summary>
	''' Toggles the check of the current row only when the current cell is in column 0, then
	''' refreshes the move, delete and drag controls and accepts the change in the table.
	''' </summary>
	Private Sub DataGrid1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.Click

		'選択行を保持

		If DataTable1.Rows.Count > 0 Then
			If bolChkKey = True Then
				Dim GridCell As DataGridCell
				Dim intColumnNumber As Integer
				Dim intRowNumber As Integer

				GridCell = DataGrid1.CurrentCell
				intColumnNumber = GridCell.ColumnNumber
				intRowNumber = GridCell.RowNumber

				If intColumnNumber = 0 Then
					If DataGrid1.Item(intRowNumber, 0) = False Then
						DataGrid1.Item(intRowNumber, 0) = True
					Else
						DataGrid1.Item(intRowNumber, 0) = False
					End If
					Call CmdEnableCheck()
					Call DataTable1.AcceptChanges()
				End If
			End If
		End If

	End Sub

	Private Sub cmdSettei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSettei.Click
		Call mnuSettei_Click(sender, e)
	End Sub

	Private Sub cmdSelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelAll.Click
		Call mnuSelAll_Click(sender, e)
	End Sub

	Private Sub cmdSelNotAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelNotAll.Click
		Call mnuSelNotAll_Click(sender, e)
	End Sub

	''' <summary>
	''' The profiles are reloaded only when the settings dialog reports OK; the flag is set first so
	''' the reload takes the idle path.
	''' </summary>
	Private Sub mnuSettei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSettei.Click

		Dim frmSKKSet1 As New frmSKKSet
		frmSKKSet1.ShowDialog(Me)

		If frmSKKSet1.bolfrmSKKSetOK = True Then
			bolStopKeyFlg = True
			Call InitSettei()
		End If

	End Sub

	''' <summary>
	''' Does nothing when High is already checked or the warning is declined; only an accepted
	''' change updates the menus, the priority and the .cfg.
	''' </summary>
	Private Sub mnuHigh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHigh.Click

		Dim MsgResult As MsgBoxResult

		'優先順位の変更
		If mnuHigh.Checked = False Then
			MsgResult = MsgBox("システム全体のレスポンスに影響がでるおそれがあります。" & vbCrLf & _
				"変更する場合は、十分注意して下さい。" & vbCrLf & vbCrLf & _
				"変更しますか？", vbExclamation + vbYesNo, "警告")
			If MsgResult = MsgBoxResult.Yes Then
				mnuHigh.Checked = True
				mnuAboveNormal.Checked = False
				mnuNormal.Checked = False
				mnuBelowNormal.Checked = False
				mnuIdle.Checked = False

				Process.GetCurrentProcess.PriorityClass = ProcessPriorityClass.High
				Call SaveConfigFile()
			End If
		End If

	End Sub

	''' <summary>
	''' If setting this priority or saving throws, an error box is shown and mnuNormal_Click sets
	''' the checks, the priority and the .cfg to Normal.
	''' </summary>
	Private Sub mnuAboveNormal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAboveNormal.Click

		'優先順位の変更
		mnuHigh.Checked = False
		mnuAboveNormal.Checked = True
		mnuNormal.Checked = False
		mnuBelowNormal.Checked = False
		mnuIdle.Checked = False

		Try
			Process.GetCurrentProcess.PriorityClass = ProcessPriorityClass.AboveNormal
			Call SaveConfigFile()
		Catch ex As Exception
			MsgBox("Windows 98 プラットフォームでは設定できません。", vbCritical, "エラー")
			Call mnuNormal_Click(sender, e)
		End Try

	End Sub

	''' <summary>
	''' Also the fallback of the AboveNormal and BelowNormal handlers, so it always writes the .cfg.
	''' </summary>
	Private Sub mnuNormal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNormal.Click

		'優先順位の変更
		mnuHigh.Checked = False
		mnuAboveNormal.Checked = False
		mnuNormal.Checked = True
		mnuBelowNormal.Checked = False
		mnuIdle.Checked = False

		Process.GetCurrentProcess.PriorityClass = ProcessPriorityClass.Normal
		Call SaveConfigFile()

	End Sub

	''' <summary>
	''' Same fallback to Normal as mnuAboveNormal_Click.
	''' </summary>
	Private Sub mnuBelowNormal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBelowNormal.Click

		'優先順位の変更
		mnuHigh.Checked = False
		mnuAboveNormal.Checked = False
		mnuNormal.Checked = False
		mnuBelowNormal.Checked = True
		mnuIdle.Checked = False

		Try
			Process.GetCurrentProcess.PriorityClass = ProcessPriorityClass.BelowNormal
			Call SaveConfigFile()
		Catch ex As Exception
			MsgBox("Windows 98 プラットフォームでは設定できません。", vbCritical, "エラー")
			Call mnuNormal_Click(sender, e)
		End Try

	End Sub

	Private Sub mnuIdle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIdle.Click

		'優先順位の変更
		mnuHigh.Checked = False
		mnuAboveNormal.Checked = False
		mnuNormal.Checked = False
		mnuBelowNormal.Checked = False
		mnuIdle.Checked = True

		Process.GetCurrentProcess.PriorityClass = ProcessPriorityClass.Idle
		Call SaveConfigFile()

	End Sub

	''' <summary>
	''' Acts only while no search runs, so the many row moves GetAllFiles makes do nothing; when
	''' idle, entering a row enables the open buttons and puts that row's grid column 2 text in
	''' cmbExtSel, so select-all and select-none then target that extension.
	''' </summary>
	Private Sub DataGrid1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.CurrentCellChanged

		'行移動（マウスクリック、カーソルキー移動）によりデータリストの拡張子をセットする
		If bolStopKeyFlg = True Then
			Dim GridCell As DataGridCell
			Dim intRowNumber As Integer

			GridCell = Me.DataGrid1.CurrentCell
			intRowNumber = GridCell.RowNumber

			cmdOpenFolder.Enabled = True
			mnuOpenFolder.Enabled = True
			cmdOpenFile.Enabled = True
			mnuOpenFile.Enabled = True

			cmbExtSel.Text = DataGrid1.Item(intRowNumber, 2)
		End If

	End Sub

	Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

	End Sub

	''' <summary>
	''' The button's position in ToolBar2 decides the action; a position with no case, such as 2,
	''' does nothing.
	''' </summary>
	Private Sub ToolBar2_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick

		Select Case Me.ToolBar2.Buttons.IndexOf(e.Button)
			Case 0
				Call MainStart()
			Case 1
				Call MainStop()
			Case 3
				Call SubOpenFolder()
			Case 4
				Call SubOpenFile()
			Case 5
				Call SubOpenMoveFolder()
			Case 7
				Call SubFileMove()
			Case 11
				Call SubFileDelete()
		End Select

	End Sub

	''' <summary>
	''' Setting SelectedIndex raises cmbSettei_SelectedIndexChanged when the index changes, which
	''' loads the profile; when no entry matches, the selection is left as it was.
	''' </summary>
	Private Sub SetcmbSetteiSelect(ByVal strSetteiName As String)

		Dim lngCnt As Long
		Dim bolFileCheck As Boolean

		lngCnt = 0
		bolFileCheck = False
		While lngCnt <> cmbSettei.Items.Count
			If cmbSettei.Items.Item(lngCnt) = strSetteiName Then
				cmbSettei.SelectedIndex = lngCnt
				bolFileCheck = True
				Exit While
			End If
			lngCnt = lngCnt + 1
		End While

		If bolFileCheck = False Then
			'ファイルが存在しない場合
		End If

	End Sub

	''' <summary>
	''' Loads the selected profile into the shared fields and sets the controls from it: Start only
	''' when the file exists and yields at least one existing folder and one extension, Stop off,
	''' and the move-folder buttons by whether that folder exists.
	''' </summary>
	Private Sub cmbSettei_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSettei.SelectedIndexChanged

		Dim bolFindFolder As Boolean		'フォルダ取得
		Dim bolFindExt As Boolean			'拡張子取得
		Dim strLine As String
		Dim lngCnt As Integer
		Dim bolChk As Boolean
		Dim strExtDisp() As String		'コンボボックス取得用

		If cmbSettei.SelectedIndex >= 0 Then

			' A new choice is written to the .cfg at once, so the next launch and later InitSettei
			' calls select it again.
			If strConfigFile <> cmbSettei.Text & ".ini" Then
				strConfigFile = cmbSettei.Text & ".ini"
				strConfigFileName = Strings.Left(strConfigFile, Len(strConfigFile) - 4)
				Call SaveConfigFile()
			End If

			bolChk = True

			If System.IO.File.Exists(GetAppPath() & "\" & strConfigFile) = False Then
				bolChk = False
				MsgBox("正しく設定されていません。" & vbCrLf & vbCrLf & _
					"設定 = " & strConfigFile, vbExclamation, "警告")
			Else

				bolFindFolder = False
				bolFindExt = False
				lngFolCnt = 0
				lngExtCnt = 0

				FileOpen(1, GetAppPath() & "\" & strConfigFile, OpenMode.Input)

				While Not EOF(1)
					strLine = LineInput(1)
					'コメントや空白行は読み飛ばし
					If Strings.Left(strLine, 2) <> "//" And Trim(strLine) <> "" Then
						If Strings.Left(strLine, 9) = "MOVEFOLD=" Then
							strLine = Trim(Mid(strLine, 10, Len(strLine) - 9))
							' An empty MOVEFOLD stays empty; any other value gets a trailing
							' backslash, so "D:\Move" becomes "D:\Move\".
							If strLine <> "" Then
								If Strings.Right(strLine, 1) <> "\" Then
									strLine = strLine & "\"
								End If
							End If
							strMoveFolder = strLine
						ElseIf Strings.Left(strLine, 9) = "EXTEDISP=" Then
							If Trim(Mid(strLine, 10, Len(strLine) - 9)) = "1" Then
								bolKakuchoDisp = True
							Else
								bolKakuchoDisp = False
							End If
						ElseIf Strings.Left(strLine, 9) = "DELEFOLD=" Then
							If Trim(Mid(strLine, 10, Len(strLine) - 9)) = "1" Then
								bolDeleteFolder = True
							Else
								bolDeleteFolder = False
							End If

							'検索フォルダ・拡張子の情報を取得する。
							'解析用フラグ変更
						ElseIf Trim(strLine) = "< FOLDER START >" Then
							' Marker lines are tested before the block contents, so a marker is
							' never taken as a folder or extension; lines outside any block that
							' match no key are ignored.
							bolFindFolder = True
						ElseIf Trim(strLine) = "< FOLDER END >" Then
							bolFindFolder = False
						ElseIf Trim(strLine) = "< EXTENSION START >" Then
							bolFindExt = True
						ElseIf Trim(strLine) = "< EXTENSION END >" Then
							bolFindExt = False

							'検索フォルダ・拡張子の情報を取得する。
							'各状態ごとの処理
						ElseIf bolFindFolder = True Then
							strLine = Trim(strLine)
							If Strings.Right(strLine, 1) <> "\" Then
								strLine = strLine & "\"
							End If
							' Each folder gets a trailing backslash and is checked now; a missing
							' one is reported and left out, and does not count toward lngFolCnt.
							If System.IO.Directory.Exists(strLine) = False Then
								'存在しない場合
								MsgBox("指定されているフォルダが見つかりません。" & vbCrLf & vbCrLf & _
									"検索対象から除外します。" & vbCrLf & vbCrLf & _
									"フォルダ = " & strLine, vbExclamation, "警告")
							Else
								lngFolCnt += 1
								ReDim Preserve strFol(lngFolCnt)
								strFol(lngFolCnt) = strLine
							End If
						ElseIf bolFindExt = True Then
							lngExtCnt += 1
							ReDim Preserve strExt(lngExtCnt)
							ReDim Preserve strExtDisp(lngExtCnt)
							' A line "JPG " becomes ".jpg" for matching and "JPG" for the combo,
							' since only trailing spaces are trimmed here.
							strExt(lngExtCnt) = "." & StrConv(RTrim(strLine), VbStrConv.Lowercase)
							strExtDisp(lngExtCnt) = RTrim(strLine)
						End If
					End If
				End While

				FileClose(1)

				' The folder check comes first, so a profile lacking both folders and extensions
				' reports only the missing folders.
				If lngFolCnt = 0 Then
					bolChk = False
					MsgBox("検索対象のフォルダが１つも見つかりませんでした。" & vbCrLf & vbCrLf & _
						"設定を確認して下さい。", vbExclamation, "警告")
				ElseIf lngExtCnt = 0 Then
					bolChk = False
					MsgBox("拡張子指定が１つもありません。" & vbCrLf & vbCrLf & _
						"設定を確認して下さい。", vbExclamation, "警告")
				End If

			End If

			If bolChk = False Then
				cmdStart.Enabled = False
				mnuStart.Enabled = False
			Else
				cmdStart.Enabled = True
				mnuStart.Enabled = True
			End If
			cmdStop.Enabled = False
			mnuStop.Enabled = False

			If System.IO.Directory.Exists(strMoveFolder) = False Then
				cmdMoveFolder.Enabled = False
				mnuMoveFolder.Enabled = False
			Else
				cmdMoveFolder.Enabled = True
				mnuMoveFolder.Enabled = True
			End If

			' DataGrid1_CurrentCellChanged only acts while bolStopKeyFlg is True. The flag is
			' cleared around this reset so that the handler skips its work, and then it is
			' restored. Without this, moving to row 0 of a just-reloaded grid would enable the
			' open buttons and overwrite cmbExtSel.
			If DataTable1.Rows.Count = 0 Then
				' An empty grid has no row 0 and is left as it is.
			ElseIf bolStopKeyFlg = True Then
				bolStopKeyFlg = False
				DataGrid1.CurrentRowIndex = 0
				bolStopKeyFlg = True
			Else
				DataGrid1.CurrentRowIndex = 0
			End If

			Call CmdEnableData()
			mnuSettei.Enabled = True

			' The deleted-folder label is blank unless deletion is on, matching MainStart, which
			' only then shows the count.
			If bolDeleteFolder = False Then
				StatusBarDelFollbl.Text = ""
			Else
				StatusBarDelFollbl.Text = "削除フォルダ"
			End If

			'検索拡張子コンボボックス
			cmbExtSel.BeginUpdate()
			cmbExtSel.Items.Clear()

			lngCnt = 0
			cmbExtSel.Items.Add("全て")
			' In inverted mode the listed files have none of strExt's extensions, so only "全て" is
			' offered; otherwise strExtDisp is read from index 1 to lngExtCnt.
			If bolKakuchoDisp = False Then
				While lngCnt <> lngExtCnt
					cmbExtSel.Items.Add(strExtDisp(lngCnt + 1))
					lngCnt += 1
				End While
			End If

			cmbExtSel.Text = "全て"
			cmbExtSel.EndUpdate()

		End If

	End Sub

	''' <summary>
	''' Drags the paths of all checked rows as a file drop that allows only Move; ListView1 is
	''' enabled by CmdEnableCheck only while at least one row is checked.
	''' </summary>
	Private Sub ListView1_ItemDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles ListView1.ItemDrag

		If e.Button = MouseButtons.Left Then

			Dim strCheckFile() As String		'ドラッグファイル設定

			'選択ファイルを取得
			Dim lngCntMAX As Long
			Dim lngCntS As Integer
			Dim lngCntD As Long
			lngCntMAX = DataTable1.Rows.Count
			lngCntS = 0
			lngCntD = 0
			While lngCntS <> lngCntMAX
				If DataTable1.Rows.Item(lngCntS).Item("colbolCheck") = True Then
					ReDim Preserve strCheckFile(lngCntD)
					strCheckFile(lngCntD) = DataTable1.Rows.Item(lngCntS).Item("colstrPathFileName")
					lngCntD += 1
				End If
				lngCntS += 1
			End While

			Try
				Dim dataObj As New DataObject(DataFormats.FileDrop, strCheckFile)
				Dim dragDropEffect As DragDropEffects = ListView1.DoDragDrop(dataObj, DragDropEffects.Move)

				' When DoDragDrop returns None, each checked row whose file no longer exists is
				' removed, walking backward as in SubFileMove, and the controls are refreshed;
				' files still present keep their rows and checks.
				If dragDropEffect = DragDropEffects.None Then
					'中止や失敗の場合

					lngCntS = lngCntMAX
					While lngCntS <> 0
						If DataTable1.Rows.Item(lngCntS - 1).Item("colbolCheck") = True Then
							Try
								If System.IO.File.Exists(DataTable1.Rows.Item(lngCntS - 1).Item("colstrPathFileName")) = False Then
									DataTable1.Rows.Item(lngCntS - 1).Delete()
								End If
							Catch ex As Exception
								MsgBox(ex.Message, vbCritical, "エラー")
							End Try
						End If
						lngCntS -= 1
					End While

					DataTable1.AcceptChanges()

					Call CmdEnableData()
					Call CmdEnableCheck()
				End If
			Catch ex As Exception
				MsgBox(ex.Message, vbCritical, "エラー")
			End Try
		End If

	End Sub

	Private Sub ListView1_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles ListView1.ItemCheck
		' Whatever the user clicks, the item stays checked.
		e.NewValue = CheckState.Checked
	End Sub

	Private Sub ListView1_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles ListView1.QueryContinueDrag
		' A drop while bit 2 of KeyState, the right mouse button, is set becomes a cancel, so a
		' drag with the right button also held never drops.
		If e.Action = DragAction.Drop Then
			If (e.KeyState And 2) = 2 Then
				e.Action = DragAction.Cancel
			End If
		End If
	End Sub

	Private Sub mnuRunMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRunMenu.Click

	End Sub

End Class
