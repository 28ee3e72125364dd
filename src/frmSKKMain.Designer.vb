Partial Class frmSKKMain
	Inherits System.Windows.Forms.Form

	'Form がコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer

	Friend WithEvents DataGridTextBoxColumn3 As System.Windows.Forms.DataGridTextBoxColumn
	Friend WithEvents cmdOpenFile As System.Windows.Forms.ToolBarButton
	Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
	Friend WithEvents cmdStart As System.Windows.Forms.ToolBarButton
	Friend WithEvents cmdStop As System.Windows.Forms.ToolBarButton
	Friend WithEvents DataSet1 As System.Data.DataSet
	Friend WithEvents DataTable1 As System.Data.DataTable
	Friend WithEvents DataColumn1 As System.Data.DataColumn
	Friend WithEvents DataColumn2 As System.Data.DataColumn
	Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
	Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
	Friend WithEvents DataColumn3 As System.Data.DataColumn
	Friend WithEvents DataColumn4 As System.Data.DataColumn
	Friend WithEvents DataGridBoolColumn1 As System.Windows.Forms.DataGridBoolColumn
	Friend WithEvents cmdSettei As System.Windows.Forms.Button
	Friend WithEvents DataGridTextBoxColumn1 As System.Windows.Forms.DataGridTextBoxColumn
	Friend WithEvents DataColumn5 As System.Data.DataColumn
	Friend WithEvents mnuOpenFile As System.Windows.Forms.MenuItem
	Friend WithEvents DataColumn6 As System.Data.DataColumn
	Friend WithEvents DataGridTextBoxColumn5 As System.Windows.Forms.DataGridTextBoxColumn
	Friend WithEvents DataGridTextBoxColumn6 As System.Windows.Forms.DataGridTextBoxColumn
	Friend WithEvents DataGridTextBoxColumn4 As System.Windows.Forms.DataGridTextBoxColumn
	Friend WithEvents DataColumn7 As System.Data.DataColumn
	Friend WithEvents DataGridTextBoxColumn2 As System.Windows.Forms.DataGridTextBoxColumn
	Friend WithEvents DataView1 As System.Data.DataView
	Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
	Friend WithEvents mnuFileMenu As System.Windows.Forms.MenuItem
	Friend WithEvents cmdToolSpace1 As System.Windows.Forms.ToolBarButton
	Friend WithEvents mnuEnd As System.Windows.Forms.MenuItem
	Friend WithEvents mnuRunMenu As System.Windows.Forms.MenuItem
	Friend WithEvents mnuHelpMenu As System.Windows.Forms.MenuItem
	Friend WithEvents mnuReadme As System.Windows.Forms.MenuItem
	Friend WithEvents mnuVer As System.Windows.Forms.MenuItem
	Friend WithEvents mnuStart As System.Windows.Forms.MenuItem
	Friend WithEvents mnuStop As System.Windows.Forms.MenuItem
	Friend WithEvents mnuMentMenu As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuSelAll As System.Windows.Forms.MenuItem
	Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
	Friend WithEvents mnuSelNotAll As System.Windows.Forms.MenuItem
	Friend WithEvents mnuFileMove As System.Windows.Forms.MenuItem
	Friend WithEvents mnuFileDelete As System.Windows.Forms.MenuItem
	Friend WithEvents cmdSelAll As System.Windows.Forms.Button
	Friend WithEvents cmdSelNotAll As System.Windows.Forms.Button
	Friend WithEvents cmdSep1 As System.Windows.Forms.ToolBarButton
	Friend WithEvents cmdSep2 As System.Windows.Forms.ToolBarButton
	Friend WithEvents cmdSep3 As System.Windows.Forms.ToolBarButton
	Friend WithEvents mnuOpenFolder As System.Windows.Forms.MenuItem
	Friend WithEvents cmdOpenFolder As System.Windows.Forms.ToolBarButton
	Friend WithEvents mnuTool As System.Windows.Forms.MenuItem
	Friend WithEvents mnuSettei As System.Windows.Forms.MenuItem
	Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
	Friend WithEvents cmdFileMove As System.Windows.Forms.ToolBarButton
	Friend WithEvents cmdFileDelete As System.Windows.Forms.ToolBarButton
	Friend WithEvents cmdSpace1 As System.Windows.Forms.ToolBarButton
	Friend WithEvents cmdSep4 As System.Windows.Forms.ToolBarButton
	Friend WithEvents cmdSep5 As System.Windows.Forms.ToolBarButton
	Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
	Friend WithEvents StatusBarHitCnt As System.Windows.Forms.StatusBarPanel
	Friend WithEvents StatusBarFileCnt As System.Windows.Forms.StatusBarPanel
	Friend WithEvents StatusBarMsg As System.Windows.Forms.StatusBarPanel
	Friend WithEvents mnuYuusen As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuIdle As System.Windows.Forms.MenuItem
	Friend WithEvents cmbSettei As System.Windows.Forms.ComboBox
	Friend WithEvents mnuNormal As System.Windows.Forms.MenuItem
	Friend WithEvents mnuHigh As System.Windows.Forms.MenuItem
	Friend WithEvents StatusBarHitlbl As System.Windows.Forms.StatusBarPanel
	Friend WithEvents StatusBarFilelbl As System.Windows.Forms.StatusBarPanel
	Friend WithEvents StatusBarSpace1 As System.Windows.Forms.StatusBarPanel
	Friend WithEvents StatusBarDelFollbl As System.Windows.Forms.StatusBarPanel
	Friend WithEvents StatusBarDelFolCnt As System.Windows.Forms.StatusBarPanel
	Friend WithEvents cmbExtSel As System.Windows.Forms.ComboBox
	Friend WithEvents cmdSep6 As System.Windows.Forms.ToolBarButton
	Friend WithEvents cmdSep7 As System.Windows.Forms.ToolBarButton
	Friend WithEvents mnuAboveNormal As System.Windows.Forms.MenuItem
	Friend WithEvents mnuMoveFolder As System.Windows.Forms.MenuItem
	Friend WithEvents cmdSpace13 As System.Windows.Forms.ToolBarButton
	Friend WithEvents mnuBelowNormal As System.Windows.Forms.MenuItem
	Friend WithEvents StatusBarFolder As System.Windows.Forms.StatusBarPanel
	Friend WithEvents ListView1 As System.Windows.Forms.ListView
	Friend WithEvents cmdMoveFolder As System.Windows.Forms.ToolBarButton
	Friend WithEvents cmdSpace2 As System.Windows.Forms.ToolBarButton
	Friend WithEvents cmdSpace3 As System.Windows.Forms.ToolBarButton
	Friend WithEvents cmdSpace4 As System.Windows.Forms.ToolBarButton
	Friend WithEvents cmdSpace5 As System.Windows.Forms.ToolBarButton
	Friend WithEvents cmdSpace6 As System.Windows.Forms.ToolBarButton
	Friend WithEvents cmdSpace7 As System.Windows.Forms.ToolBarButton
	Friend WithEvents cmdSpace8 As System.Windows.Forms.ToolBarButton
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents cmdSpace9 As System.Windows.Forms.ToolBarButton
	Friend WithEvents cmdSpace12 As System.Windows.Forms.ToolBarButton
	Friend WithEvents cmdSpace10 As System.Windows.Forms.ToolBarButton
	Friend WithEvents cmdSpace11 As System.Windows.Forms.ToolBarButton
	Friend WithEvents cmdSpace14 As System.Windows.Forms.ToolBarButton

	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSKKMain))
		Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"チェックを移動"}, 7, System.Drawing.Color.Empty, System.Drawing.SystemColors.Window, Nothing)
		Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
		Me.ToolBar2 = New System.Windows.Forms.ToolBar()
		Me.cmdStart = New System.Windows.Forms.ToolBarButton()
		Me.cmdStop = New System.Windows.Forms.ToolBarButton()
		Me.cmdSep1 = New System.Windows.Forms.ToolBarButton()
		Me.cmdOpenFolder = New System.Windows.Forms.ToolBarButton()
		Me.cmdOpenFile = New System.Windows.Forms.ToolBarButton()
		Me.cmdMoveFolder = New System.Windows.Forms.ToolBarButton()
		Me.cmdSep2 = New System.Windows.Forms.ToolBarButton()
		Me.cmdFileMove = New System.Windows.Forms.ToolBarButton()
		Me.cmdSep3 = New System.Windows.Forms.ToolBarButton()
		Me.cmdSpace1 = New System.Windows.Forms.ToolBarButton()
		Me.cmdSep4 = New System.Windows.Forms.ToolBarButton()
		Me.cmdFileDelete = New System.Windows.Forms.ToolBarButton()
		Me.cmdSep5 = New System.Windows.Forms.ToolBarButton()
		Me.cmdSpace2 = New System.Windows.Forms.ToolBarButton()
		Me.cmdSep6 = New System.Windows.Forms.ToolBarButton()
		Me.cmdSpace3 = New System.Windows.Forms.ToolBarButton()
		Me.cmdSpace4 = New System.Windows.Forms.ToolBarButton()
		Me.cmdSpace5 = New System.Windows.Forms.ToolBarButton()
		Me.cmdSpace6 = New System.Windows.Forms.ToolBarButton()
		Me.cmdSpace7 = New System.Windows.Forms.ToolBarButton()
		Me.cmdSpace8 = New System.Windows.Forms.ToolBarButton()
		Me.cmdSpace9 = New System.Windows.Forms.ToolBarButton()
		Me.cmdSpace10 = New System.Windows.Forms.ToolBarButton()
		Me.cmdSpace11 = New System.Windows.Forms.ToolBarButton()
		Me.cmdSpace12 = New System.Windows.Forms.ToolBarButton()
		Me.cmdSpace13 = New System.Windows.Forms.ToolBarButton()
		Me.cmdSpace14 = New System.Windows.Forms.ToolBarButton()
		Me.cmdSep7 = New System.Windows.Forms.ToolBarButton()
		Me.DataSet1 = New System.Data.DataSet()
		Me.DataTable1 = New System.Data.DataTable()
		Me.DataColumn1 = New System.Data.DataColumn()
		Me.DataColumn2 = New System.Data.DataColumn()
		Me.DataColumn3 = New System.Data.DataColumn()
		Me.DataColumn4 = New System.Data.DataColumn()
		Me.DataColumn5 = New System.Data.DataColumn()
		Me.DataColumn6 = New System.Data.DataColumn()
		Me.DataColumn7 = New System.Data.DataColumn()
		Me.DataGrid1 = New System.Windows.Forms.DataGrid()
		Me.DataView1 = New System.Data.DataView()
		Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle()
		Me.DataGridBoolColumn1 = New System.Windows.Forms.DataGridBoolColumn()
		Me.DataGridTextBoxColumn1 = New System.Windows.Forms.DataGridTextBoxColumn()
		Me.DataGridTextBoxColumn2 = New System.Windows.Forms.DataGridTextBoxColumn()
		Me.DataGridTextBoxColumn3 = New System.Windows.Forms.DataGridTextBoxColumn()
		Me.DataGridTextBoxColumn4 = New System.Windows.Forms.DataGridTextBoxColumn()
		Me.DataGridTextBoxColumn5 = New System.Windows.Forms.DataGridTextBoxColumn()
		Me.DataGridTextBoxColumn6 = New System.Windows.Forms.DataGridTextBoxColumn()
		Me.MainMenu1 = New System.Windows.Forms.MainMenu()
		Me.mnuFileMenu = New System.Windows.Forms.MenuItem()
		Me.mnuEnd = New System.Windows.Forms.MenuItem()
		Me.mnuMentMenu = New System.Windows.Forms.MenuItem()
		Me.mnuSelAll = New System.Windows.Forms.MenuItem()
		Me.mnuSelNotAll = New System.Windows.Forms.MenuItem()
		Me.MenuItem5 = New System.Windows.Forms.MenuItem()
		Me.mnuOpenFolder = New System.Windows.Forms.MenuItem()
		Me.mnuOpenFile = New System.Windows.Forms.MenuItem()
		Me.mnuMoveFolder = New System.Windows.Forms.MenuItem()
		Me.MenuItem2 = New System.Windows.Forms.MenuItem()
		Me.mnuFileMove = New System.Windows.Forms.MenuItem()
		Me.MenuItem3 = New System.Windows.Forms.MenuItem()
		Me.mnuFileDelete = New System.Windows.Forms.MenuItem()
		Me.mnuRunMenu = New System.Windows.Forms.MenuItem()
		Me.mnuStart = New System.Windows.Forms.MenuItem()
		Me.mnuStop = New System.Windows.Forms.MenuItem()
		Me.mnuTool = New System.Windows.Forms.MenuItem()
		Me.mnuSettei = New System.Windows.Forms.MenuItem()
		Me.MenuItem1 = New System.Windows.Forms.MenuItem()
		Me.mnuYuusen = New System.Windows.Forms.MenuItem()
		Me.mnuHigh = New System.Windows.Forms.MenuItem()
		Me.mnuAboveNormal = New System.Windows.Forms.MenuItem()
		Me.mnuNormal = New System.Windows.Forms.MenuItem()
		Me.mnuBelowNormal = New System.Windows.Forms.MenuItem()
		Me.mnuIdle = New System.Windows.Forms.MenuItem()
		Me.mnuHelpMenu = New System.Windows.Forms.MenuItem()
		Me.mnuReadme = New System.Windows.Forms.MenuItem()
		Me.mnuVer = New System.Windows.Forms.MenuItem()
		Me.cmdSelAll = New System.Windows.Forms.Button()
		Me.cmdSelNotAll = New System.Windows.Forms.Button()
		Me.StatusBar1 = New System.Windows.Forms.StatusBar()
		Me.StatusBarMsg = New System.Windows.Forms.StatusBarPanel()
		Me.StatusBarFolder = New System.Windows.Forms.StatusBarPanel()
		Me.StatusBarDelFollbl = New System.Windows.Forms.StatusBarPanel()
		Me.StatusBarDelFolCnt = New System.Windows.Forms.StatusBarPanel()
		Me.StatusBarHitlbl = New System.Windows.Forms.StatusBarPanel()
		Me.StatusBarHitCnt = New System.Windows.Forms.StatusBarPanel()
		Me.StatusBarFilelbl = New System.Windows.Forms.StatusBarPanel()
		Me.StatusBarFileCnt = New System.Windows.Forms.StatusBarPanel()
		Me.StatusBarSpace1 = New System.Windows.Forms.StatusBarPanel()
		Me.cmbExtSel = New System.Windows.Forms.ComboBox()
		Me.ListView1 = New System.Windows.Forms.ListView()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.cmbSettei = New System.Windows.Forms.ComboBox()
		Me.ToolBar1 = New System.Windows.Forms.ToolBar()
		Me.cmdToolSpace1 = New System.Windows.Forms.ToolBarButton()
		Me.cmdSettei = New System.Windows.Forms.Button()
		CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.DataView1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.StatusBarMsg, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.StatusBarFolder, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.StatusBarDelFollbl, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.StatusBarDelFolCnt, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.StatusBarHitlbl, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.StatusBarHitCnt, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.StatusBarFilelbl, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.StatusBarFileCnt, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.StatusBarSpace1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'ImageList1
		'
		Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
		Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
		'
		'ToolBar2
		'
		Me.ToolBar2.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
		Me.ToolBar2.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.cmdStart, Me.cmdStop, Me.cmdSep1, Me.cmdOpenFolder, Me.cmdOpenFile, Me.cmdMoveFolder, Me.cmdSep2, Me.cmdFileMove, Me.cmdSep3, Me.cmdSpace1, Me.cmdSep4, Me.cmdFileDelete, Me.cmdSep5, Me.cmdSpace2, Me.cmdSep6, Me.cmdSpace3, Me.cmdSpace4, Me.cmdSpace5, Me.cmdSpace6, Me.cmdSpace7, Me.cmdSpace8, Me.cmdSpace9, Me.cmdSpace10, Me.cmdSpace11, Me.cmdSpace12, Me.cmdSpace13, Me.cmdSpace14, Me.cmdSep7})
		Me.ToolBar2.DropDownArrows = True
		Me.ToolBar2.ImageList = Me.ImageList1
		Me.ToolBar2.Location = New System.Drawing.Point(0, 28)
		Me.ToolBar2.Name = "ToolBar2"
		Me.ToolBar2.ShowToolTips = True
		Me.ToolBar2.Size = New System.Drawing.Size(900, 28)
		Me.ToolBar2.TabIndex = 2
		Me.ToolBar2.TabStop = True
		'
		'cmdStart
		'
		Me.cmdStart.ImageIndex = 0
		Me.cmdStart.ToolTipText = "開始"
		'
		'cmdStop
		'
		Me.cmdStop.ImageIndex = 1
		Me.cmdStop.ToolTipText = "終了"
		'
		'cmdSep1
		'
		Me.cmdSep1.Enabled = False
		Me.cmdSep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'cmdOpenFolder
		'
		Me.cmdOpenFolder.ImageIndex = 2
		Me.cmdOpenFolder.ToolTipText = "フォルダを開く"
		'
		'cmdOpenFile
		'
		Me.cmdOpenFile.ImageIndex = 3
		Me.cmdOpenFile.ToolTipText = "ファイルを開く"
		'
		'cmdMoveFolder
		'
		Me.cmdMoveFolder.ImageIndex = 4
		Me.cmdMoveFolder.ToolTipText = "移動先フォルダを開く"
		'
		'cmdSep2
		'
		Me.cmdSep2.Enabled = False
		Me.cmdSep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'cmdFileMove
		'
		Me.cmdFileMove.ImageIndex = 5
		Me.cmdFileMove.ToolTipText = "チェックを移動"
		'
		'cmdSep3
		'
		Me.cmdSep3.Enabled = False
		Me.cmdSep3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'cmdSpace1
		'
		Me.cmdSpace1.Enabled = False
		'
		'cmdSep4
		'
		Me.cmdSep4.Enabled = False
		Me.cmdSep4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'cmdFileDelete
		'
		Me.cmdFileDelete.ImageIndex = 6
		Me.cmdFileDelete.ToolTipText = "チェックを削除"
		'
		'cmdSep5
		'
		Me.cmdSep5.Enabled = False
		Me.cmdSep5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'cmdSpace2
		'
		Me.cmdSpace2.Enabled = False
		'
		'cmdSep6
		'
		Me.cmdSep6.Enabled = False
		Me.cmdSep6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'cmdSpace3
		'
		Me.cmdSpace3.Enabled = False
		'
		'cmdSpace4
		'
		Me.cmdSpace4.Enabled = False
		'
		'cmdSpace5
		'
		Me.cmdSpace5.Enabled = False
		'
		'cmdSpace6
		'
		Me.cmdSpace6.Enabled = False
		'
		'cmdSpace7
		'
		Me.cmdSpace7.Enabled = False
		'
		'cmdSpace8
		'
		Me.cmdSpace8.Enabled = False
		'
		'cmdSpace9
		'
		Me.cmdSpace9.Enabled = False
		'
		'cmdSpace10
		'
		Me.cmdSpace10.Enabled = False
		'
		'cmdSpace11
		'
		Me.cmdSpace11.Enabled = False
		'
		'cmdSpace12
		'
		Me.cmdSpace12.Enabled = False
		'
		'cmdSpace13
		'
		Me.cmdSpace13.Enabled = False
		'
		'cmdSpace14
		'
		Me.cmdSpace14.Enabled = False
		'
		'cmdSep7
		'
		Me.cmdSep7.Enabled = False
		Me.cmdSep7.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'DataSet1
		'
		Me.DataSet1.DataSetName = "NewDataSet"
		Me.DataSet1.Locale = New System.Globalization.CultureInfo("ja-JP")
		Me.DataSet1.Tables.AddRange(New System.Data.DataTable() {Me.DataTable1})
		'
		'DataTable1
		'
		Me.DataTable1.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3, Me.DataColumn4, Me.DataColumn5, Me.DataColumn6, Me.DataColumn7})
		Me.DataTable1.TableName = "Table1"
		'
		'DataColumn1
		'
		Me.DataColumn1.Caption = "Column1"
		Me.DataColumn1.ColumnName = "colbolCheck"
		Me.DataColumn1.DataType = GetType(Boolean)
		'
		'DataColumn2
		'
		Me.DataColumn2.Caption = "Column2"
		Me.DataColumn2.ColumnName = "colstrFileName"
		'
		'DataColumn3
		'
		Me.DataColumn3.Caption = "Column3"
		Me.DataColumn3.ColumnName = "colstrFileExt"
		'
		'DataColumn4
		'
		Me.DataColumn4.Caption = "Column4"
		Me.DataColumn4.ColumnName = "colstrFileSize"
		Me.DataColumn4.DataType = GetType(Long)
		'
		'DataColumn5
		'
		Me.DataColumn5.Caption = "Column5"
		Me.DataColumn5.ColumnName = "colstrDummy1"
		'
		'DataColumn6
		'
		Me.DataColumn6.Caption = "Column6"
		Me.DataColumn6.ColumnName = "colstrPathName"
		'
		'DataColumn7
		'
		Me.DataColumn7.Caption = "Column7"
		Me.DataColumn7.ColumnName = "colstrPathFileName"
		'
		'DataGrid1
		'
		Me.DataGrid1.BackgroundColor = System.Drawing.SystemColors.Window
		Me.DataGrid1.CaptionBackColor = System.Drawing.SystemColors.Control
		Me.DataGrid1.CaptionVisible = False
		Me.DataGrid1.DataMember = ""
		Me.DataGrid1.DataSource = Me.DataView1
		Me.DataGrid1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.DataGrid1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.DataGrid1.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
		Me.DataGrid1.HeaderFont = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
		Me.DataGrid1.Location = New System.Drawing.Point(0, 56)
		Me.DataGrid1.Name = "DataGrid1"
		Me.DataGrid1.ReadOnly = True
		Me.DataGrid1.RowHeadersVisible = False
		Me.DataGrid1.Size = New System.Drawing.Size(900, 343)
		Me.DataGrid1.TabIndex = 8
		Me.DataGrid1.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
		'
		'DataView1
		'
		Me.DataView1.AllowDelete = False
		Me.DataView1.AllowEdit = False
		Me.DataView1.AllowNew = False
		Me.DataView1.Table = Me.DataTable1
		'
		'DataGridTableStyle1
		'
		Me.DataGridTableStyle1.DataGrid = Me.DataGrid1
		Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.DataGridBoolColumn1, Me.DataGridTextBoxColumn1, Me.DataGridTextBoxColumn2, Me.DataGridTextBoxColumn3, Me.DataGridTextBoxColumn4, Me.DataGridTextBoxColumn5, Me.DataGridTextBoxColumn6})
		Me.DataGridTableStyle1.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
		Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
		Me.DataGridTableStyle1.MappingName = "Table1"
		Me.DataGridTableStyle1.ReadOnly = True
		Me.DataGridTableStyle1.RowHeadersVisible = False
		'
		'DataGridBoolColumn1
		'
		Me.DataGridBoolColumn1.AllowNull = False
		Me.DataGridBoolColumn1.FalseValue = False
		Me.DataGridBoolColumn1.HeaderText = "選択"
		Me.DataGridBoolColumn1.MappingName = "colbolCheck"
		Me.DataGridBoolColumn1.NullValue = CType(resources.GetObject("DataGridBoolColumn1.NullValue"), Object)
		Me.DataGridBoolColumn1.ReadOnly = True
		Me.DataGridBoolColumn1.TrueValue = True
		Me.DataGridBoolColumn1.Width = 48
		'
		'DataGridTextBoxColumn1
		'
		Me.DataGridTextBoxColumn1.Format = ""
		Me.DataGridTextBoxColumn1.FormatInfo = Nothing
		Me.DataGridTextBoxColumn1.HeaderText = "名前"
		Me.DataGridTextBoxColumn1.MappingName = "colstrFileName"
		Me.DataGridTextBoxColumn1.ReadOnly = True
		Me.DataGridTextBoxColumn1.Width = 180
		'
		'DataGridTextBoxColumn2
		'
		Me.DataGridTextBoxColumn2.Format = ""
		Me.DataGridTextBoxColumn2.FormatInfo = Nothing
		Me.DataGridTextBoxColumn2.HeaderText = "拡張子"
		Me.DataGridTextBoxColumn2.MappingName = "colstrFileExt"
		Me.DataGridTextBoxColumn2.ReadOnly = True
		Me.DataGridTextBoxColumn2.Width = 60
		'
		'DataGridTextBoxColumn3
		'
		Me.DataGridTextBoxColumn3.Alignment = System.Windows.Forms.HorizontalAlignment.Right
		Me.DataGridTextBoxColumn3.Format = "#,###,###,###,###,###,##0"
		Me.DataGridTextBoxColumn3.FormatInfo = Nothing
		Me.DataGridTextBoxColumn3.HeaderText = "サイズ"
		Me.DataGridTextBoxColumn3.MappingName = "colstrFileSize"
		Me.DataGridTextBoxColumn3.ReadOnly = True
		Me.DataGridTextBoxColumn3.Width = 96
		'
		'DataGridTextBoxColumn4
		'
		Me.DataGridTextBoxColumn4.Format = ""
		Me.DataGridTextBoxColumn4.FormatInfo = Nothing
		Me.DataGridTextBoxColumn4.HeaderText = "　"
		Me.DataGridTextBoxColumn4.MappingName = "colstrDummy1"
		Me.DataGridTextBoxColumn4.NullText = ""
		Me.DataGridTextBoxColumn4.ReadOnly = True
		Me.DataGridTextBoxColumn4.Width = 12
		'
		'DataGridTextBoxColumn5
		'
		Me.DataGridTextBoxColumn5.Format = ""
		Me.DataGridTextBoxColumn5.FormatInfo = Nothing
		Me.DataGridTextBoxColumn5.HeaderText = "パス"
		Me.DataGridTextBoxColumn5.MappingName = "colstrPathName"
		Me.DataGridTextBoxColumn5.ReadOnly = True
		Me.DataGridTextBoxColumn5.Width = 480
		'
		'DataGridTextBoxColumn6
		'
		Me.DataGridTextBoxColumn6.Format = ""
		Me.DataGridTextBoxColumn6.FormatInfo = Nothing
		Me.DataGridTextBoxColumn6.MappingName = "colstrPathFileName"
		Me.DataGridTextBoxColumn6.ReadOnly = True
		Me.DataGridTextBoxColumn6.Width = 0
		'
		'MainMenu1
		'
		Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileMenu, Me.mnuMentMenu, Me.mnuRunMenu, Me.mnuTool, Me.mnuHelpMenu})
		'
		'mnuFileMenu
		'
		Me.mnuFileMenu.Index = 0
		Me.mnuFileMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuEnd})
		Me.mnuFileMenu.Text = "ファイル(&F)"
		'
		'mnuEnd
		'
		Me.mnuEnd.Index = 0
		Me.mnuEnd.Text = "終了(&X)"
		'
		'mnuMentMenu
		'
		Me.mnuMentMenu.Index = 1
		Me.mnuMentMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSelAll, Me.mnuSelNotAll, Me.MenuItem5, Me.mnuOpenFolder, Me.mnuOpenFile, Me.mnuMoveFolder, Me.MenuItem2, Me.mnuFileMove, Me.MenuItem3, Me.mnuFileDelete})
		Me.mnuMentMenu.Text = "編集(&E)"
		'
		'mnuSelAll
		'
		Me.mnuSelAll.Index = 0
		Me.mnuSelAll.Shortcut = System.Windows.Forms.Shortcut.CtrlA
		Me.mnuSelAll.Text = "すべて選択(&A)"
		'
		'mnuSelNotAll
		'
		Me.mnuSelNotAll.Index = 1
		Me.mnuSelNotAll.Shortcut = System.Windows.Forms.Shortcut.CtrlZ
		Me.mnuSelNotAll.Text = "すべて解除(&Z)"
		'
		'MenuItem5
		'
		Me.MenuItem5.Index = 2
		Me.MenuItem5.Text = "-"
		'
		'mnuOpenFolder
		'
		Me.mnuOpenFolder.Index = 3
		Me.mnuOpenFolder.Shortcut = System.Windows.Forms.Shortcut.F9
		Me.mnuOpenFolder.Text = "フォルダを開く(&O)"
		'
		'mnuOpenFile
		'
		Me.mnuOpenFile.Index = 4
		Me.mnuOpenFile.Shortcut = System.Windows.Forms.Shortcut.F10
		Me.mnuOpenFile.Text = "ファイルを開く(&F)"
		'
		'mnuMoveFolder
		'
		Me.mnuMoveFolder.Index = 5
		Me.mnuMoveFolder.Shortcut = System.Windows.Forms.Shortcut.F11
		Me.mnuMoveFolder.Text = "移動先フォルダを開く(&M)"
		'
		'MenuItem2
		'
		Me.MenuItem2.Index = 6
		Me.MenuItem2.Text = "-"
		'
		'mnuFileMove
		'
		Me.mnuFileMove.Index = 7
		Me.mnuFileMove.Shortcut = System.Windows.Forms.Shortcut.F8
		Me.mnuFileMove.Text = "チェックを移動(&X)"
		'
		'MenuItem3
		'
		Me.MenuItem3.Index = 8
		Me.MenuItem3.Text = "-"
		'
		'mnuFileDelete
		'
		Me.mnuFileDelete.Index = 9
		Me.mnuFileDelete.Shortcut = System.Windows.Forms.Shortcut.Del
		Me.mnuFileDelete.Text = "チェックを削除(&D)"
		'
		'mnuRunMenu
		'
		Me.mnuRunMenu.Index = 2
		Me.mnuRunMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuStart, Me.mnuStop})
		Me.mnuRunMenu.Text = "実行(&R)"
		'
		'mnuStart
		'
		Me.mnuStart.Index = 0
		Me.mnuStart.Shortcut = System.Windows.Forms.Shortcut.F5
		Me.mnuStart.Text = "開始(&S)"
		'
		'mnuStop
		'
		Me.mnuStop.Index = 1
		Me.mnuStop.Shortcut = System.Windows.Forms.Shortcut.F6
		Me.mnuStop.Text = "停止(&E)"
		'
		'mnuTool
		'
		Me.mnuTool.Index = 3
		Me.mnuTool.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSettei, Me.MenuItem1, Me.mnuYuusen})
		Me.mnuTool.Text = "ツール(&T)"
		'
		'mnuSettei
		'
		Me.mnuSettei.Index = 0
		Me.mnuSettei.Shortcut = System.Windows.Forms.Shortcut.F12
		Me.mnuSettei.Text = "設定(&S)"
		'
		'MenuItem1
		'
		Me.MenuItem1.Index = 1
		Me.MenuItem1.Text = "-"
		'
		'mnuYuusen
		'
		Me.mnuYuusen.Index = 2
		Me.mnuYuusen.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHigh, Me.mnuAboveNormal, Me.mnuNormal, Me.mnuBelowNormal, Me.mnuIdle})
		Me.mnuYuusen.Text = "処理の優先度(&Y)"
		'
		'mnuHigh
		'
		Me.mnuHigh.Index = 0
		Me.mnuHigh.Text = "高(&H)"
		'
		'mnuAboveNormal
		'
		Me.mnuAboveNormal.Index = 1
		Me.mnuAboveNormal.Text = "通常以上(&A)"
		'
		'mnuNormal
		'
		Me.mnuNormal.Index = 2
		Me.mnuNormal.Text = "通常(&N)"
		'
		'mnuBelowNormal
		'
		Me.mnuBelowNormal.Index = 3
		Me.mnuBelowNormal.Text = "通常以下(&B)"
		'
		'mnuIdle
		'
		Me.mnuIdle.Index = 4
		Me.mnuIdle.Text = "低(&I)"
		'
		'mnuHelpMenu
		'
		Me.mnuHelpMenu.Index = 4
		Me.mnuHelpMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuReadme, Me.mnuVer})
		Me.mnuHelpMenu.Text = "ヘルプ(&H)"
		'
		'mnuReadme
		'
		Me.mnuReadme.Index = 0
		Me.mnuReadme.Text = "使用方法(&H)"
		'
		'mnuVer
		'
		Me.mnuVer.Index = 1
		Me.mnuVer.Text = "バージョン情報(&A)"
		'
		'cmdSelAll
		'
		Me.cmdSelAll.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdSelAll.Location = New System.Drawing.Point(344, 32)
		Me.cmdSelAll.Name = "cmdSelAll"
		Me.cmdSelAll.Size = New System.Drawing.Size(88, 23)
		Me.cmdSelAll.TabIndex = 4
		Me.cmdSelAll.Text = "すべて選択(&A)"
		'
		'cmdSelNotAll
		'
		Me.cmdSelNotAll.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdSelNotAll.Location = New System.Drawing.Point(436, 32)
		Me.cmdSelNotAll.Name = "cmdSelNotAll"
		Me.cmdSelNotAll.Size = New System.Drawing.Size(88, 23)
		Me.cmdSelNotAll.TabIndex = 5
		Me.cmdSelNotAll.Text = "すべて解除(&Z)"
		'
		'StatusBar1
		'
		Me.StatusBar1.Location = New System.Drawing.Point(0, 399)
		Me.StatusBar1.Name = "StatusBar1"
		Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarMsg, Me.StatusBarFolder, Me.StatusBarDelFollbl, Me.StatusBarDelFolCnt, Me.StatusBarHitlbl, Me.StatusBarHitCnt, Me.StatusBarFilelbl, Me.StatusBarFileCnt, Me.StatusBarSpace1})
		Me.StatusBar1.ShowPanels = True
		Me.StatusBar1.Size = New System.Drawing.Size(900, 22)
		Me.StatusBar1.TabIndex = 9
		Me.StatusBar1.Text = "StatusBar1"
		'
		'StatusBarMsg
		'
		Me.StatusBarMsg.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
		Me.StatusBarMsg.Width = 89
		'
		'StatusBarFolder
		'
		Me.StatusBarFolder.Width = 360
		'
		'StatusBarDelFollbl
		'
		Me.StatusBarDelFollbl.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
		Me.StatusBarDelFollbl.Text = "削除フォルダ"
		Me.StatusBarDelFollbl.Width = 65
		'
		'StatusBarDelFolCnt
		'
		Me.StatusBarDelFolCnt.Alignment = System.Windows.Forms.HorizontalAlignment.Right
		'
		'StatusBarHitlbl
		'
		Me.StatusBarHitlbl.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
		Me.StatusBarHitlbl.Text = "対象"
		Me.StatusBarHitlbl.Width = 30
		'
		'StatusBarHitCnt
		'
		Me.StatusBarHitCnt.Alignment = System.Windows.Forms.HorizontalAlignment.Right
		'
		'StatusBarFilelbl
		'
		Me.StatusBarFilelbl.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
		Me.StatusBarFilelbl.Text = "検索"
		Me.StatusBarFilelbl.Width = 30
		'
		'StatusBarFileCnt
		'
		Me.StatusBarFileCnt.Alignment = System.Windows.Forms.HorizontalAlignment.Right
		'
		'StatusBarSpace1
		'
		Me.StatusBarSpace1.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
		Me.StatusBarSpace1.Width = 10
		'
		'cmbExtSel
		'
		Me.cmbExtSel.Location = New System.Drawing.Point(244, 32)
		Me.cmbExtSel.Name = "cmbExtSel"
		Me.cmbExtSel.Size = New System.Drawing.Size(96, 20)
		Me.cmbExtSel.TabIndex = 3
		'
		'ListView1
		'
		Me.ListView1.BackColor = System.Drawing.SystemColors.Window
		Me.ListView1.CheckBoxes = True
		Me.ListView1.Cursor = System.Windows.Forms.Cursors.Hand
		ListViewItem1.Checked = True
		ListViewItem1.StateImageIndex = 1
		Me.ListView1.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1})
		Me.ListView1.Location = New System.Drawing.Point(536, 28)
		Me.ListView1.MultiSelect = False
		Me.ListView1.Name = "ListView1"
		Me.ListView1.Size = New System.Drawing.Size(116, 28)
		Me.ListView1.SmallImageList = Me.ImageList1
		Me.ListView1.TabIndex = 6
		Me.ListView1.View = System.Windows.Forms.View.SmallIcon
		'
		'Label2
		'
		Me.Label2.ForeColor = System.Drawing.SystemColors.InactiveCaption
		Me.Label2.Location = New System.Drawing.Point(656, 32)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(216, 24)
		Me.Label2.TabIndex = 7
		Me.Label2.Text = "←ここを移動先へドラッグ＆ドロップできます"
		'
		'cmbSettei
		'
		Me.cmbSettei.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbSettei.Location = New System.Drawing.Point(4, 4)
		Me.cmbSettei.Name = "cmbSettei"
		Me.cmbSettei.Size = New System.Drawing.Size(192, 20)
		Me.cmbSettei.Sorted = True
		Me.cmbSettei.TabIndex = 0
		'
		'ToolBar1
		'
		Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
		Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.cmdToolSpace1})
		Me.ToolBar1.DropDownArrows = True
		Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
		Me.ToolBar1.Name = "ToolBar1"
		Me.ToolBar1.ShowToolTips = True
		Me.ToolBar1.Size = New System.Drawing.Size(900, 28)
		Me.ToolBar1.TabIndex = 10
		'
		'cmdToolSpace1
		'
		Me.cmdToolSpace1.Enabled = False
		'
		'cmdSettei
		'
		Me.cmdSettei.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdSettei.Location = New System.Drawing.Point(196, 4)
		Me.cmdSettei.Name = "cmdSettei"
		Me.cmdSettei.Size = New System.Drawing.Size(52, 23)
		Me.cmdSettei.TabIndex = 1
		Me.cmdSettei.Text = "設定(&S)"
		'
		'frmSKKMain
		'
		Me.AllowDrop = True
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
		Me.ClientSize = New System.Drawing.Size(900, 421)
		Me.Controls.Add(Me.cmdSettei)
		Me.Controls.Add(Me.cmbSettei)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.ListView1)
		Me.Controls.Add(Me.DataGrid1)
		Me.Controls.Add(Me.cmbExtSel)
		Me.Controls.Add(Me.StatusBar1)
		Me.Controls.Add(Me.cmdSelNotAll)
		Me.Controls.Add(Me.cmdSelAll)
		Me.Controls.Add(Me.ToolBar2)
		Me.Controls.Add(Me.ToolBar1)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Menu = Me.MainMenu1
		Me.Name = "frmSKKMain"
		Me.Text = "スピード検索課長 - 指定拡張子以外検索"
		CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.DataView1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.StatusBarMsg, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.StatusBarFolder, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.StatusBarDelFollbl, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.StatusBarDelFolCnt, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.StatusBarHitlbl, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.StatusBarHitCnt, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.StatusBarFilelbl, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.StatusBarFileCnt, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.StatusBarSpace1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

End Class
