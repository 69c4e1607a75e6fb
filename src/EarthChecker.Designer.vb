<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EarthChecker
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EarthChecker))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.TaskMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.設定SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.アカウント設定AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.地球儀を閉じるCToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.今すぐチェックRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.受信メール一覧表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.終了XToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PicMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.地球儀を閉じるCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.受信メール一覧表示PToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.終了XToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoveTimer = New System.Windows.Forms.Timer(Me.components)
        Me.VisibleTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TaskMenu.SuspendLayout()
        Me.PicMenu.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.TaskMenu
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'TaskMenu
        '
        Me.TaskMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.設定SToolStripMenuItem, Me.アカウント設定AToolStripMenuItem, Me.地球儀を閉じるCToolStripMenuItem1, Me.今すぐチェックRToolStripMenuItem, Me.受信メール一覧表示ToolStripMenuItem, Me.ToolStripMenuItem1, Me.終了XToolStripMenuItem})
        Me.TaskMenu.Name = "TaskMenu"
        Me.TaskMenu.Size = New System.Drawing.Size(186, 164)
        Me.TaskMenu.Text = "TaskMenu"
        '
        '設定SToolStripMenuItem
        '
        Me.設定SToolStripMenuItem.Image = My.Resources.Resources.Control_Panel_3
        Me.設定SToolStripMenuItem.Name = "設定SToolStripMenuItem"
        Me.設定SToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.設定SToolStripMenuItem.Text = "設定(&S)"
        '
        'アカウント設定AToolStripMenuItem
        '
        Me.アカウント設定AToolStripMenuItem.Image = My.Resources.Resources.user
        Me.アカウント設定AToolStripMenuItem.Name = "アカウント設定AToolStripMenuItem"
        Me.アカウント設定AToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.アカウント設定AToolStripMenuItem.Text = "アカウント設定(&A)"
        '
        '地球儀を閉じるCToolStripMenuItem1
        '
        Me.地球儀を閉じるCToolStripMenuItem1.Image = My.Resources.Resources.world_add
        Me.地球儀を閉じるCToolStripMenuItem1.Name = "地球儀を閉じるCToolStripMenuItem1"
        Me.地球儀を閉じるCToolStripMenuItem1.Size = New System.Drawing.Size(185, 22)
        Me.地球儀を閉じるCToolStripMenuItem1.Text = "地球儀を閉じる(&C)"
        '
        '今すぐチェックRToolStripMenuItem
        '
        Me.今すぐチェックRToolStripMenuItem.Image = My.Resources.Resources.email_go
        Me.今すぐチェックRToolStripMenuItem.Name = "今すぐチェックRToolStripMenuItem"
        Me.今すぐチェックRToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.今すぐチェックRToolStripMenuItem.Text = "今すぐチェック(&R)"
        '
        '受信メール一覧表示ToolStripMenuItem
        '
        Me.受信メール一覧表示ToolStripMenuItem.Image = My.Resources.Resources.table_multiple
        Me.受信メール一覧表示ToolStripMenuItem.Name = "受信メール一覧表示ToolStripMenuItem"
        Me.受信メール一覧表示ToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.受信メール一覧表示ToolStripMenuItem.Text = "受信メール一覧表示(&P)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(182, 6)
        '
        '終了XToolStripMenuItem
        '
        Me.終了XToolStripMenuItem.Image = My.Resources.Resources._16_em_cross
        Me.終了XToolStripMenuItem.Name = "終了XToolStripMenuItem"
        Me.終了XToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.終了XToolStripMenuItem.Text = "終了(&X)"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Burn.ico")
        Me.ImageList1.Images.SetKeyName(1, "globe_m.ico")
        Me.ImageList1.Images.SetKeyName(2, "globe_n.ico")
        '
        'Timer2
        '
        '
        'ToolTip1
        '
        '
        'PicMenu
        '
        Me.PicMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.地球儀を閉じるCToolStripMenuItem, Me.受信メール一覧表示PToolStripMenuItem, Me.ToolStripMenuItem2, Me.終了XToolStripMenuItem1})
        Me.PicMenu.Name = "PicMenu"
        Me.PicMenu.Size = New System.Drawing.Size(186, 76)
        '
        '地球儀を閉じるCToolStripMenuItem
        '
        Me.地球儀を閉じるCToolStripMenuItem.Image = My.Resources.Resources.world_delete
        Me.地球儀を閉じるCToolStripMenuItem.Name = "地球儀を閉じるCToolStripMenuItem"
        Me.地球儀を閉じるCToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.地球儀を閉じるCToolStripMenuItem.Text = "地球儀を閉じる(&C)"
        '
        '受信メール一覧表示PToolStripMenuItem
        '
        Me.受信メール一覧表示PToolStripMenuItem.Image = My.Resources.Resources.table_multiple
        Me.受信メール一覧表示PToolStripMenuItem.Name = "受信メール一覧表示PToolStripMenuItem"
        Me.受信メール一覧表示PToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.受信メール一覧表示PToolStripMenuItem.Text = "受信メール一覧表示(&P)"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(182, 6)
        '
        '終了XToolStripMenuItem1
        '
        Me.終了XToolStripMenuItem1.Image = My.Resources.Resources._16_em_cross
        Me.終了XToolStripMenuItem1.Name = "終了XToolStripMenuItem1"
        Me.終了XToolStripMenuItem1.Size = New System.Drawing.Size(185, 22)
        Me.終了XToolStripMenuItem1.Text = "終了(&X)"
        '
        'MoveTimer
        '
        Me.MoveTimer.Interval = 1000
        '
        'VisibleTimer
        '
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(151, 148)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "受信中..."
        '
        'PictureBox1
        '
        Me.PictureBox1.ContextMenuStrip = Me.PicMenu
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(181, 181)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'EarthChecker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(212, 209)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "EarthChecker"
        Me.ShowInTaskbar = False
        Me.Text = "EarthChecker"
        Me.TaskMenu.ResumeLayout(False)
        Me.PicMenu.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents TaskMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 終了XToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 今すぐチェックRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 設定SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents 受信メール一覧表示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PicMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 受信メール一覧表示PToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 終了XToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 地球儀を閉じるCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 地球儀を閉じるCToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents アカウント設定AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveTimer As System.Windows.Forms.Timer
    Friend WithEvents VisibleTimer As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
