<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSKKVer
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblVerTitle As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblWeb As System.Windows.Forms.Label
    Friend WithEvents lblMail As System.Windows.Forms.Label
    Friend WithEvents linkWeb As System.Windows.Forms.LinkLabel
    Friend WithEvents linkMail As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSKKVer))
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblVerTitle = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.linkWeb = New System.Windows.Forms.LinkLabel
        Me.lblWeb = New System.Windows.Forms.Label
        Me.lblMail = New System.Windows.Forms.Label
        Me.linkMail = New System.Windows.Forms.LinkLabel
        Me.cmdOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(64, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(184, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Copyright(C) 2004 by Alrirel"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVerTitle
        '
        Me.lblVerTitle.Location = New System.Drawing.Point(64, 16)
        Me.lblVerTitle.Name = "lblVerTitle"
        Me.lblVerTitle.Size = New System.Drawing.Size(376, 16)
        Me.lblVerTitle.TabIndex = 3
        Me.lblVerTitle.Text = "lblVerTitle"
        Me.lblVerTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(16, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'linkWeb
        '
        Me.linkWeb.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.linkWeb.Location = New System.Drawing.Point(112, 72)
        Me.linkWeb.Name = "linkWeb"
        Me.linkWeb.Size = New System.Drawing.Size(328, 16)
        Me.linkWeb.TabIndex = 1
        Me.linkWeb.TabStop = True
        Me.linkWeb.Text = "http://www.homepage.example/"
        Me.linkWeb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblWeb
        '
        Me.lblWeb.Location = New System.Drawing.Point(64, 72)
        Me.lblWeb.Name = "lblWeb"
        Me.lblWeb.Size = New System.Drawing.Size(48, 16)
        Me.lblWeb.TabIndex = 5
        Me.lblWeb.Text = "Web"
        Me.lblWeb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMail
        '
        Me.lblMail.Location = New System.Drawing.Point(64, 96)
        Me.lblMail.Name = "lblMail"
        Me.lblMail.Size = New System.Drawing.Size(48, 16)
        Me.lblMail.TabIndex = 6
        Me.lblMail.Text = "E-Mail"
        Me.lblMail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'linkMail
        '
        Me.linkMail.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.linkMail.Location = New System.Drawing.Point(112, 96)
        Me.linkMail.Name = "linkMail"
        Me.linkMail.Size = New System.Drawing.Size(328, 16)
        Me.linkMail.TabIndex = 2
        Me.linkMail.TabStop = True
        Me.linkMail.Text = "author@mail.example"
        Me.linkMail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdOK
        '
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOK.Location = New System.Drawing.Point(192, 128)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Text = "OK"
        '
        'frmSKKVer
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(456, 160)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.linkMail)
        Me.Controls.Add(Me.lblMail)
        Me.Controls.Add(Me.lblWeb)
        Me.Controls.Add(Me.linkWeb)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblVerTitle)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSKKVer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "バージョン情報"
        Me.ResumeLayout(False)

    End Sub

End Class
