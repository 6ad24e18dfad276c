<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgMonitor
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tsMenu = New System.Windows.Forms.ToolStrip
        Me.tsmiUpdate = New System.Windows.Forms.ToolStripButton
        Me.tsSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiSetup = New System.Windows.Forms.ToolStripButton
        Me.tsSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiHelp = New System.Windows.Forms.ToolStripButton
        Me.tsmiAbout = New System.Windows.Forms.ToolStripButton
        Me.tsmiExit = New System.Windows.Forms.ToolStripButton
        Me.pbWallpaper = New System.Windows.Forms.PictureBox
        Me.tsMenu.SuspendLayout()
        CType(Me.pbWallpaper, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tsMenu
        '
        Me.tsMenu.AllowMerge = False
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiUpdate, Me.tsSeparator1, Me.tsmiSetup, Me.tsSeparator2, Me.tsmiHelp, Me.tsmiAbout, Me.tsmiExit})
        Me.tsMenu.Location = New System.Drawing.Point(0, 0)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tsMenu.Size = New System.Drawing.Size(292, 25)
        Me.tsMenu.TabIndex = 0
        '
        'tsmiUpdate
        '
        Me.tsmiUpdate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsmiUpdate.Image = My.Resources.Resources.UpdateIcon
        Me.tsmiUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsmiUpdate.Name = "tsmiUpdate"
        Me.tsmiUpdate.Size = New System.Drawing.Size(23, 22)
        Me.tsmiUpdate.Text = "壁紙を更新(&U)"
        '
        'tsSeparator1
        '
        Me.tsSeparator1.Name = "tsSeparator1"
        Me.tsSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsmiSetup
        '
        Me.tsmiSetup.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsmiSetup.Image = My.Resources.Resources.SetupIcon
        Me.tsmiSetup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsmiSetup.Name = "tsmiSetup"
        Me.tsmiSetup.Size = New System.Drawing.Size(23, 22)
        Me.tsmiSetup.Text = "設定(&S)"
        '
        'tsSeparator2
        '
        Me.tsSeparator2.Name = "tsSeparator2"
        Me.tsSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsmiHelp
        '
        Me.tsmiHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsmiHelp.Image = My.Resources.Resources.HelpIcon
        Me.tsmiHelp.Name = "tsmiHelp"
        Me.tsmiHelp.Size = New System.Drawing.Size(23, 22)
        Me.tsmiHelp.Text = "ヘルプ(&H)"
        '
        'tsmiAbout
        '
        Me.tsmiAbout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsmiAbout.Image = My.Resources.Resources.InfomationIcon
        Me.tsmiAbout.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsmiAbout.Name = "tsmiAbout"
        Me.tsmiAbout.Size = New System.Drawing.Size(23, 22)
        Me.tsmiAbout.Text = "バージョン情報(&A)"
        '
        'tsmiExit
        '
        Me.tsmiExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsmiExit.Image = My.Resources.Resources.ExitIcon
        Me.tsmiExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsmiExit.Name = "tsmiExit"
        Me.tsmiExit.Size = New System.Drawing.Size(23, 22)
        Me.tsmiExit.Text = "終了(&E)"
        '
        'pbWallpaper
        '
        Me.pbWallpaper.BackColor = System.Drawing.Color.Gray
        Me.pbWallpaper.Location = New System.Drawing.Point(0, 24)
        Me.pbWallpaper.Name = "pbWallpaper"
        Me.pbWallpaper.Size = New System.Drawing.Size(296, 176)
        Me.pbWallpaper.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbWallpaper.TabIndex = 1
        Me.pbWallpaper.TabStop = False
        '
        'dlgMonitor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 200)
        Me.Controls.Add(Me.tsMenu)
        Me.Controls.Add(Me.pbWallpaper)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgMonitor"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        CType(Me.pbWallpaper, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents pbWallpaper As System.Windows.Forms.PictureBox
    Friend WithEvents tsmiUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiSetup As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmiAbout As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmiExit As System.Windows.Forms.ToolStripButton
End Class
