<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cmsNotice = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsNotice.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmsNotice
        '
        Me.cmsNotice.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsUpdate, Me.cmsSeparator1, Me.cmsSetup, Me.cmsSeparator2, Me.cmsHelp, Me.cmsAbout, Me.cmsExit})
        Me.cmsNotice.Name = "cmsNotice"
        Me.cmsNotice.Size = New System.Drawing.Size(156, 126)
        '
        'cmsUpdate
        '
        Me.cmsUpdate.Image = My.Resources.Resources.UpdateIcon
        Me.cmsUpdate.Name = "cmsUpdate"
        Me.cmsUpdate.Size = New System.Drawing.Size(155, 22)
        Me.cmsUpdate.Text = "壁紙を更新(&U)"
        '
        'cmsSeparator1
        '
        Me.cmsSeparator1.Name = "cmsSeparator1"
        Me.cmsSeparator1.Size = New System.Drawing.Size(152, 6)
        '
        'cmsSetup
        '
        Me.cmsSetup.Image = My.Resources.Resources.SetupIcon
        Me.cmsSetup.Name = "cmsSetup"
        Me.cmsSetup.Size = New System.Drawing.Size(155, 22)
        Me.cmsSetup.Text = "設定(&S)..."
        '
        'cmsSeparator2
        '
        Me.cmsSeparator2.Name = "cmsSeparator2"
        Me.cmsSeparator2.Size = New System.Drawing.Size(152, 6)
        '
        'cmsHelp
        '
        Me.cmsHelp.Image = My.Resources.Resources.HelpIcon
        Me.cmsHelp.Name = "cmsHelp"
        Me.cmsHelp.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.cmsHelp.Size = New System.Drawing.Size(155, 22)
        Me.cmsHelp.Text = "ヘルプ(&H)"
        '
        'cmsAbout
        '
        Me.cmsAbout.Image = My.Resources.Resources.InfomationIcon
        Me.cmsAbout.Name = "cmsAbout"
        Me.cmsAbout.Size = New System.Drawing.Size(155, 22)
        Me.cmsAbout.Text = "バージョン情報(&A)"
        '
        'cmsExit
        '
        Me.cmsExit.Image = My.Resources.Resources.ExitIcon
        Me.cmsExit.Name = "cmsExit"
        Me.cmsExit.Size = New System.Drawing.Size(155, 22)
        Me.cmsExit.Text = "終了(&X)"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(210, 161)
        Me.Name = "frmMain"
        Me.Text = "壁CHAN"
        Me.cmsNotice.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmsNotice As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmsHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsSeparator2 As System.Windows.Forms.ToolStripSeparator

End Class
