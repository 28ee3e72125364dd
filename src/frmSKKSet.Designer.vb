<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSKKSet
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents grpSettei As System.Windows.Forms.GroupBox
    Friend WithEvents grpSearchFolder As System.Windows.Forms.GroupBox
    Friend WithEvents lblSettei As System.Windows.Forms.Label
    Friend WithEvents cmbSettei As System.Windows.Forms.ComboBox
    Friend WithEvents cmdNewSettei As System.Windows.Forms.Button
    Friend WithEvents cmdRenSettei As System.Windows.Forms.Button
    Friend WithEvents cmdDelSettei As System.Windows.Forms.Button
    Friend WithEvents grpSearchExtention As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdMoveFolderOpen As System.Windows.Forms.Button
    Friend WithEvents cmdSearchExtentionDown As System.Windows.Forms.Button
    Friend WithEvents cmdSearchExtentionUp As System.Windows.Forms.Button
    Friend WithEvents cmdSearchExtentionDel As System.Windows.Forms.Button
    Friend WithEvents cmdSearchExtentionAdd As System.Windows.Forms.Button
    Friend WithEvents txtSearchExtention As System.Windows.Forms.TextBox
    Friend WithEvents lstSearchExtention As System.Windows.Forms.ListBox
    Friend WithEvents txtMoveFolder As System.Windows.Forms.TextBox
    Friend WithEvents lblMoveFolder As System.Windows.Forms.Label
    Friend WithEvents cmdSearchFolderOpen As System.Windows.Forms.Button
    Friend WithEvents cmdSearchFolderDown As System.Windows.Forms.Button
    Friend WithEvents cmdSearchFolderUp As System.Windows.Forms.Button
    Friend WithEvents cmdSearchFolderDel As System.Windows.Forms.Button
    Friend WithEvents cmdSearchFolderAdd As System.Windows.Forms.Button
    Friend WithEvents txtSearchFolder As System.Windows.Forms.TextBox
    Friend WithEvents lstSearchFolder As System.Windows.Forms.ListBox
    Friend WithEvents cmdCopySettei As System.Windows.Forms.Button
    Friend WithEvents chkKakuchoDisp As System.Windows.Forms.CheckBox
    Friend WithEvents cmdSearchFolderRep As System.Windows.Forms.Button
    Friend WithEvents cmdSearchExtentionRep As System.Windows.Forms.Button
    Friend WithEvents cmdUpdate As System.Windows.Forms.Button
    Friend WithEvents lblMsg1 As System.Windows.Forms.Label
    Friend WithEvents chkDelFol As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSKKSet))
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.grpSettei = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkDelFol = New System.Windows.Forms.CheckBox
        Me.lblMsg1 = New System.Windows.Forms.Label
        Me.cmdMoveFolderOpen = New System.Windows.Forms.Button
        Me.grpSearchExtention = New System.Windows.Forms.GroupBox
        Me.cmdSearchExtentionRep = New System.Windows.Forms.Button
        Me.chkKakuchoDisp = New System.Windows.Forms.CheckBox
        Me.cmdSearchExtentionDown = New System.Windows.Forms.Button
        Me.cmdSearchExtentionUp = New System.Windows.Forms.Button
        Me.cmdSearchExtentionDel = New System.Windows.Forms.Button
        Me.cmdSearchExtentionAdd = New System.Windows.Forms.Button
        Me.txtSearchExtention = New System.Windows.Forms.TextBox
        Me.lstSearchExtention = New System.Windows.Forms.ListBox
        Me.txtMoveFolder = New System.Windows.Forms.TextBox
        Me.lblMoveFolder = New System.Windows.Forms.Label
        Me.grpSearchFolder = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdSearchFolderRep = New System.Windows.Forms.Button
        Me.cmdSearchFolderOpen = New System.Windows.Forms.Button
        Me.cmdSearchFolderDown = New System.Windows.Forms.Button
        Me.cmdSearchFolderUp = New System.Windows.Forms.Button
        Me.cmdSearchFolderDel = New System.Windows.Forms.Button
        Me.cmdSearchFolderAdd = New System.Windows.Forms.Button
        Me.txtSearchFolder = New System.Windows.Forms.TextBox
        Me.lstSearchFolder = New System.Windows.Forms.ListBox
        Me.lblSettei = New System.Windows.Forms.Label
        Me.cmbSettei = New System.Windows.Forms.ComboBox
        Me.cmdNewSettei = New System.Windows.Forms.Button
        Me.cmdRenSettei = New System.Windows.Forms.Button
        Me.cmdDelSettei = New System.Windows.Forms.Button
        Me.cmdCopySettei = New System.Windows.Forms.Button
        Me.cmdUpdate = New System.Windows.Forms.Button
        Me.grpSettei.SuspendLayout()
        Me.grpSearchExtention.SuspendLayout()
        Me.grpSearchFolder.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOK.Location = New System.Drawing.Point(464, 360)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(88, 23)
        Me.cmdOK.TabIndex = 7
        Me.cmdOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCancel.Location = New System.Drawing.Point(560, 360)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(88, 23)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Text = "キャンセル"
        '
        'grpSettei
        '
        Me.grpSettei.Controls.Add(Me.Label2)
        Me.grpSettei.Controls.Add(Me.chkDelFol)
        Me.grpSettei.Controls.Add(Me.lblMsg1)
        Me.grpSettei.Controls.Add(Me.cmdMoveFolderOpen)
        Me.grpSettei.Controls.Add(Me.grpSearchExtention)
        Me.grpSettei.Controls.Add(Me.txtMoveFolder)
        Me.grpSettei.Controls.Add(Me.lblMoveFolder)
        Me.grpSettei.Controls.Add(Me.grpSearchFolder)
        Me.grpSettei.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.grpSettei.Location = New System.Drawing.Point(8, 56)
        Me.grpSettei.Name = "grpSettei"
        Me.grpSettei.Size = New System.Drawing.Size(736, 296)
        Me.grpSettei.TabIndex = 6
        Me.grpSettei.TabStop = False
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.SystemColors.InactiveCaption
        Me.Label2.Location = New System.Drawing.Point(16, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(216, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "ドラッグ＆ドロップできます"
        '
        'chkDelFol
        '
        Me.chkDelFol.Location = New System.Drawing.Point(16, 272)
        Me.chkDelFol.Name = "chkDelFol"
        Me.chkDelFol.Size = New System.Drawing.Size(416, 16)
        Me.chkDelFol.TabIndex = 7
        Me.chkDelFol.Text = "検索と同時に空のフォルダを削除する(パフォーマンスは大きく低下します)"
        '
        'lblMsg1
        '
        Me.lblMsg1.ForeColor = System.Drawing.SystemColors.InactiveCaption
        Me.lblMsg1.Location = New System.Drawing.Point(512, 16)
        Me.lblMsg1.Name = "lblMsg1"
        Me.lblMsg1.Size = New System.Drawing.Size(216, 24)
        Me.lblMsg1.TabIndex = 5
        Me.lblMsg1.Text = "拡張子は、ファイル数が多い順に設定するとパフォーマンスが向上します"
        '
        'cmdMoveFolderOpen
        '
        Me.cmdMoveFolderOpen.Image = CType(resources.GetObject("cmdMoveFolderOpen.Image"), System.Drawing.Image)
        Me.cmdMoveFolderOpen.Location = New System.Drawing.Point(392, 32)
        Me.cmdMoveFolderOpen.Name = "cmdMoveFolderOpen"
        Me.cmdMoveFolderOpen.Size = New System.Drawing.Size(24, 19)
        Me.cmdMoveFolderOpen.TabIndex = 2
        '
        'grpSearchExtention
        '
        Me.grpSearchExtention.Controls.Add(Me.cmdSearchExtentionRep)
        Me.grpSearchExtention.Controls.Add(Me.chkKakuchoDisp)
        Me.grpSearchExtention.Controls.Add(Me.cmdSearchExtentionDown)
        Me.grpSearchExtention.Controls.Add(Me.cmdSearchExtentionUp)
        Me.grpSearchExtention.Controls.Add(Me.cmdSearchExtentionDel)
        Me.grpSearchExtention.Controls.Add(Me.cmdSearchExtentionAdd)
        Me.grpSearchExtention.Controls.Add(Me.txtSearchExtention)
        Me.grpSearchExtention.Controls.Add(Me.lstSearchExtention)
        Me.grpSearchExtention.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.grpSearchExtention.Location = New System.Drawing.Point(520, 80)
        Me.grpSearchExtention.Name = "grpSearchExtention"
        Me.grpSearchExtention.Size = New System.Drawing.Size(208, 184)
        Me.grpSearchExtention.TabIndex = 6
        Me.grpSearchExtention.TabStop = False
        Me.grpSearchExtention.Text = "拡張子"
        '
        'cmdSearchExtentionRep
        '
        Me.cmdSearchExtentionRep.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSearchExtentionRep.Location = New System.Drawing.Point(120, 48)
        Me.cmdSearchExtentionRep.Name = "cmdSearchExtentionRep"
        Me.cmdSearchExtentionRep.TabIndex = 3
        Me.cmdSearchExtentionRep.Text = "変更"
        '
        'chkKakuchoDisp
        '
        Me.chkKakuchoDisp.Location = New System.Drawing.Point(8, 160)
        Me.chkKakuchoDisp.Name = "chkKakuchoDisp"
        Me.chkKakuchoDisp.Size = New System.Drawing.Size(184, 16)
        Me.chkKakuchoDisp.TabIndex = 7
        Me.chkKakuchoDisp.Text = "指定以外を表示対象にする"
        '
        'cmdSearchExtentionDown
        '
        Me.cmdSearchExtentionDown.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSearchExtentionDown.Location = New System.Drawing.Point(88, 104)
        Me.cmdSearchExtentionDown.Name = "cmdSearchExtentionDown"
        Me.cmdSearchExtentionDown.Size = New System.Drawing.Size(32, 23)
        Me.cmdSearchExtentionDown.TabIndex = 6
        Me.cmdSearchExtentionDown.Text = "↓"
        '
        'cmdSearchExtentionUp
        '
        Me.cmdSearchExtentionUp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSearchExtentionUp.Location = New System.Drawing.Point(88, 72)
        Me.cmdSearchExtentionUp.Name = "cmdSearchExtentionUp"
        Me.cmdSearchExtentionUp.Size = New System.Drawing.Size(32, 23)
        Me.cmdSearchExtentionUp.TabIndex = 5
        Me.cmdSearchExtentionUp.Text = "↑"
        '
        'cmdSearchExtentionDel
        '
        Me.cmdSearchExtentionDel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSearchExtentionDel.Location = New System.Drawing.Point(120, 128)
        Me.cmdSearchExtentionDel.Name = "cmdSearchExtentionDel"
        Me.cmdSearchExtentionDel.TabIndex = 4
        Me.cmdSearchExtentionDel.Text = "削除"
        '
        'cmdSearchExtentionAdd
        '
        Me.cmdSearchExtentionAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSearchExtentionAdd.Location = New System.Drawing.Point(120, 16)
        Me.cmdSearchExtentionAdd.Name = "cmdSearchExtentionAdd"
        Me.cmdSearchExtentionAdd.TabIndex = 1
        Me.cmdSearchExtentionAdd.Text = "追加"
        '
        'txtSearchExtention
        '
        Me.txtSearchExtention.Location = New System.Drawing.Point(8, 16)
        Me.txtSearchExtention.Name = "txtSearchExtention"
        Me.txtSearchExtention.Size = New System.Drawing.Size(80, 19)
        Me.txtSearchExtention.TabIndex = 0
        Me.txtSearchExtention.Text = ""
        '
        'lstSearchExtention
        '
        Me.lstSearchExtention.HorizontalScrollbar = True
        Me.lstSearchExtention.ItemHeight = 12
        Me.lstSearchExtention.Location = New System.Drawing.Point(8, 40)
        Me.lstSearchExtention.Name = "lstSearchExtention"
        Me.lstSearchExtention.Size = New System.Drawing.Size(80, 112)
        Me.lstSearchExtention.TabIndex = 2
        '
        'txtMoveFolder
        '
        Me.txtMoveFolder.AllowDrop = True
        Me.txtMoveFolder.Location = New System.Drawing.Point(16, 32)
        Me.txtMoveFolder.Name = "txtMoveFolder"
        Me.txtMoveFolder.Size = New System.Drawing.Size(376, 19)
        Me.txtMoveFolder.TabIndex = 1
        Me.txtMoveFolder.Text = ""
        '
        'lblMoveFolder
        '
        Me.lblMoveFolder.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblMoveFolder.Location = New System.Drawing.Point(16, 16)
        Me.lblMoveFolder.Name = "lblMoveFolder"
        Me.lblMoveFolder.Size = New System.Drawing.Size(200, 16)
        Me.lblMoveFolder.TabIndex = 0
        Me.lblMoveFolder.Text = "移動先フォルダ(省略可)"
        Me.lblMoveFolder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpSearchFolder
        '
        Me.grpSearchFolder.Controls.Add(Me.Label1)
        Me.grpSearchFolder.Controls.Add(Me.cmdSearchFolderRep)
        Me.grpSearchFolder.Controls.Add(Me.cmdSearchFolderOpen)
        Me.grpSearchFolder.Controls.Add(Me.cmdSearchFolderDown)
        Me.grpSearchFolder.Controls.Add(Me.cmdSearchFolderUp)
        Me.grpSearchFolder.Controls.Add(Me.cmdSearchFolderDel)
        Me.grpSearchFolder.Controls.Add(Me.cmdSearchFolderAdd)
        Me.grpSearchFolder.Controls.Add(Me.txtSearchFolder)
        Me.grpSearchFolder.Controls.Add(Me.lstSearchFolder)
        Me.grpSearchFolder.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.grpSearchFolder.Location = New System.Drawing.Point(8, 80)
        Me.grpSearchFolder.Name = "grpSearchFolder"
        Me.grpSearchFolder.Size = New System.Drawing.Size(504, 184)
        Me.grpSearchFolder.TabIndex = 4
        Me.grpSearchFolder.TabStop = False
        Me.grpSearchFolder.Text = "検索フォルダ(下位フォルダは自動検索)"
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.SystemColors.InactiveCaption
        Me.Label1.Location = New System.Drawing.Point(8, 152)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(216, 16)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "ドラッグ＆ドロップできます(複数可)"
        '
        'cmdSearchFolderRep
        '
        Me.cmdSearchFolderRep.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSearchFolderRep.Location = New System.Drawing.Point(416, 48)
        Me.cmdSearchFolderRep.Name = "cmdSearchFolderRep"
        Me.cmdSearchFolderRep.TabIndex = 4
        Me.cmdSearchFolderRep.Text = "変更"
        '
        'cmdSearchFolderOpen
        '
        Me.cmdSearchFolderOpen.Image = CType(resources.GetObject("cmdSearchFolderOpen.Image"), System.Drawing.Image)
        Me.cmdSearchFolderOpen.Location = New System.Drawing.Point(384, 16)
        Me.cmdSearchFolderOpen.Name = "cmdSearchFolderOpen"
        Me.cmdSearchFolderOpen.Size = New System.Drawing.Size(24, 19)
        Me.cmdSearchFolderOpen.TabIndex = 1
        '
        'cmdSearchFolderDown
        '
        Me.cmdSearchFolderDown.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSearchFolderDown.Location = New System.Drawing.Point(384, 104)
        Me.cmdSearchFolderDown.Name = "cmdSearchFolderDown"
        Me.cmdSearchFolderDown.Size = New System.Drawing.Size(32, 23)
        Me.cmdSearchFolderDown.TabIndex = 7
        Me.cmdSearchFolderDown.Text = "↓"
        '
        'cmdSearchFolderUp
        '
        Me.cmdSearchFolderUp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSearchFolderUp.Location = New System.Drawing.Point(384, 72)
        Me.cmdSearchFolderUp.Name = "cmdSearchFolderUp"
        Me.cmdSearchFolderUp.Size = New System.Drawing.Size(32, 23)
        Me.cmdSearchFolderUp.TabIndex = 6
        Me.cmdSearchFolderUp.Text = "↑"
        '
        'cmdSearchFolderDel
        '
        Me.cmdSearchFolderDel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSearchFolderDel.Location = New System.Drawing.Point(416, 128)
        Me.cmdSearchFolderDel.Name = "cmdSearchFolderDel"
        Me.cmdSearchFolderDel.TabIndex = 5
        Me.cmdSearchFolderDel.Text = "削除"
        '
        'cmdSearchFolderAdd
        '
        Me.cmdSearchFolderAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSearchFolderAdd.Location = New System.Drawing.Point(416, 16)
        Me.cmdSearchFolderAdd.Name = "cmdSearchFolderAdd"
        Me.cmdSearchFolderAdd.TabIndex = 2
        Me.cmdSearchFolderAdd.Text = "追加"
        '
        'txtSearchFolder
        '
        Me.txtSearchFolder.Location = New System.Drawing.Point(8, 16)
        Me.txtSearchFolder.Name = "txtSearchFolder"
        Me.txtSearchFolder.Size = New System.Drawing.Size(376, 19)
        Me.txtSearchFolder.TabIndex = 0
        Me.txtSearchFolder.Text = ""
        '
        'lstSearchFolder
        '
        Me.lstSearchFolder.AllowDrop = True
        Me.lstSearchFolder.HorizontalScrollbar = True
        Me.lstSearchFolder.ItemHeight = 12
        Me.lstSearchFolder.Location = New System.Drawing.Point(8, 40)
        Me.lstSearchFolder.Name = "lstSearchFolder"
        Me.lstSearchFolder.Size = New System.Drawing.Size(376, 112)
        Me.lstSearchFolder.TabIndex = 3
        '
        'lblSettei
        '
        Me.lblSettei.Location = New System.Drawing.Point(8, 8)
        Me.lblSettei.Name = "lblSettei"
        Me.lblSettei.Size = New System.Drawing.Size(64, 16)
        Me.lblSettei.TabIndex = 0
        Me.lblSettei.Text = "設定ファイル"
        Me.lblSettei.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbSettei
        '
        Me.cmbSettei.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSettei.Location = New System.Drawing.Point(8, 24)
        Me.cmbSettei.Name = "cmbSettei"
        Me.cmbSettei.Size = New System.Drawing.Size(192, 20)
        Me.cmbSettei.Sorted = True
        Me.cmbSettei.TabIndex = 1
        '
        'cmdNewSettei
        '
        Me.cmdNewSettei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdNewSettei.Location = New System.Drawing.Point(208, 24)
        Me.cmdNewSettei.Name = "cmdNewSettei"
        Me.cmdNewSettei.TabIndex = 2
        Me.cmdNewSettei.Text = "新規作成"
        '
        'cmdRenSettei
        '
        Me.cmdRenSettei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdRenSettei.Location = New System.Drawing.Point(288, 24)
        Me.cmdRenSettei.Name = "cmdRenSettei"
        Me.cmdRenSettei.TabIndex = 3
        Me.cmdRenSettei.Text = "名前の変更"
        '
        'cmdDelSettei
        '
        Me.cmdDelSettei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdDelSettei.Location = New System.Drawing.Point(448, 24)
        Me.cmdDelSettei.Name = "cmdDelSettei"
        Me.cmdDelSettei.TabIndex = 5
        Me.cmdDelSettei.Text = "削除"
        '
        'cmdCopySettei
        '
        Me.cmdCopySettei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCopySettei.Location = New System.Drawing.Point(368, 24)
        Me.cmdCopySettei.Name = "cmdCopySettei"
        Me.cmdCopySettei.TabIndex = 4
        Me.cmdCopySettei.Text = "複写作成"
        '
        'cmdUpdate
        '
        Me.cmdUpdate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdUpdate.Location = New System.Drawing.Point(656, 360)
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(88, 23)
        Me.cmdUpdate.TabIndex = 9
        Me.cmdUpdate.Text = "適用"
        '
        'frmSKKSet
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(754, 392)
        Me.Controls.Add(Me.cmbSettei)
        Me.Controls.Add(Me.cmdUpdate)
        Me.Controls.Add(Me.cmdCopySettei)
        Me.Controls.Add(Me.cmdDelSettei)
        Me.Controls.Add(Me.cmdRenSettei)
        Me.Controls.Add(Me.cmdNewSettei)
        Me.Controls.Add(Me.lblSettei)
        Me.Controls.Add(Me.grpSettei)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSKKSet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "設定"
        Me.grpSettei.ResumeLayout(False)
        Me.grpSearchExtention.ResumeLayout(False)
        Me.grpSearchFolder.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
