<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSetup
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
        Me.tcSetup = New System.Windows.Forms.TabControl()
        Me.tpGeneral = New System.Windows.Forms.TabPage()
        Me.cbMonitorLocation = New System.Windows.Forms.ComboBox()
        Me.chkICOFile = New System.Windows.Forms.CheckBox()
        Me.lblTargetFile = New System.Windows.Forms.Label()
        Me.chkPNGFile = New System.Windows.Forms.CheckBox()
        Me.chkGIFFile = New System.Windows.Forms.CheckBox()
        Me.chkBMPFile = New System.Windows.Forms.CheckBox()
        Me.chkJPGFile = New System.Windows.Forms.CheckBox()
        Me.chkShowMonitor = New System.Windows.Forms.CheckBox()
        Me.chkStartupFlag = New System.Windows.Forms.CheckBox()
        Me.tpFolder = New System.Windows.Forms.TabPage()
        Me.chkSubFolder = New System.Windows.Forms.CheckBox()
        Me.lbFolder = New System.Windows.Forms.ListBox()
        Me.btnFolderDelete = New System.Windows.Forms.Button()
        Me.btnFolderAdd = New System.Windows.Forms.Button()
        Me.tpChange = New System.Windows.Forms.TabPage()
        Me.pnlAutoChange2 = New System.Windows.Forms.Panel()
        Me.btnTimeDelete = New System.Windows.Forms.Button()
        Me.btnTimeEdit = New System.Windows.Forms.Button()
        Me.btnTimeAdd = New System.Windows.Forms.Button()
        Me.lbTime = New System.Windows.Forms.ListBox()
        Me.pnlAutoChange1 = New System.Windows.Forms.Panel()
        Me.lblInterval2 = New System.Windows.Forms.Label()
        Me.udInterval = New System.Windows.Forms.NumericUpDown()
        Me.lblInterval1 = New System.Windows.Forms.Label()
        Me.cbAutoChange = New System.Windows.Forms.ComboBox()
        Me.lblAutoChange = New System.Windows.Forms.Label()
        Me.tpView = New System.Windows.Forms.TabPage()
        Me.lblWidePattern = New System.Windows.Forms.Label()
        Me.cbWidePattern = New System.Windows.Forms.ComboBox()
        Me.cbBackgroundColor = New System.Windows.Forms.ComboBox()
        Me.lblViewPattern = New System.Windows.Forms.Label()
        Me.lblOrder = New System.Windows.Forms.Label()
        Me.lblBackgroundColor = New System.Windows.Forms.Label()
        Me.cbViewPattern = New System.Windows.Forms.ComboBox()
        Me.cbOrder = New System.Windows.Forms.ComboBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.chkDeleteWallpaper = New System.Windows.Forms.CheckBox()
        Me.tcSetup.SuspendLayout()
        Me.tpGeneral.SuspendLayout()
        Me.tpFolder.SuspendLayout()
        Me.tpChange.SuspendLayout()
        Me.pnlAutoChange2.SuspendLayout()
        Me.pnlAutoChange1.SuspendLayout()
        CType(Me.udInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpView.SuspendLayout()
        Me.SuspendLayout()
        '
        'tcSetup
        '
        Me.tcSetup.Controls.Add(Me.tpGeneral)
        Me.tcSetup.Controls.Add(Me.tpFolder)
        Me.tcSetup.Controls.Add(Me.tpChange)
        Me.tcSetup.Controls.Add(Me.tpView)
        Me.tcSetup.Location = New System.Drawing.Point(16, 16)
        Me.tcSetup.Multiline = True
        Me.tcSetup.Name = "tcSetup"
        Me.tcSetup.SelectedIndex = 0
        Me.tcSetup.Size = New System.Drawing.Size(432, 280)
        Me.tcSetup.TabIndex = 4
        '
        'tpGeneral
        '
        Me.tpGeneral.Controls.Add(Me.chkDeleteWallpaper)
        Me.tpGeneral.Controls.Add(Me.cbMonitorLocation)
        Me.tpGeneral.Controls.Add(Me.chkICOFile)
        Me.tpGeneral.Controls.Add(Me.lblTargetFile)
        Me.tpGeneral.Controls.Add(Me.chkPNGFile)
        Me.tpGeneral.Controls.Add(Me.chkGIFFile)
        Me.tpGeneral.Controls.Add(Me.chkBMPFile)
        Me.tpGeneral.Controls.Add(Me.chkJPGFile)
        Me.tpGeneral.Controls.Add(Me.chkShowMonitor)
        Me.tpGeneral.Controls.Add(Me.chkStartupFlag)
        Me.tpGeneral.Location = New System.Drawing.Point(4, 21)
        Me.tpGeneral.Name = "tpGeneral"
        Me.tpGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tpGeneral.Size = New System.Drawing.Size(424, 255)
        Me.tpGeneral.TabIndex = 0
        Me.tpGeneral.Text = "全般"
        Me.tpGeneral.UseVisualStyleBackColor = True
        '
        'cbMonitorLocation
        '
        Me.cbMonitorLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMonitorLocation.Location = New System.Drawing.Point(200, 16)
        Me.cbMonitorLocation.Name = "cbMonitorLocation"
        Me.cbMonitorLocation.Size = New System.Drawing.Size(168, 20)
        Me.cbMonitorLocation.TabIndex = 9
        '
        'chkICOFile
        '
        Me.chkICOFile.AutoSize = True
        Me.chkICOFile.Location = New System.Drawing.Point(160, 136)
        Me.chkICOFile.Name = "chkICOFile"
        Me.chkICOFile.Size = New System.Drawing.Size(81, 16)
        Me.chkICOFile.TabIndex = 7
        Me.chkICOFile.Text = "ICO ファイル"
        Me.chkICOFile.UseVisualStyleBackColor = True
        '
        'lblTargetFile
        '
        Me.lblTargetFile.AutoSize = True
        Me.lblTargetFile.Location = New System.Drawing.Point(16, 88)
        Me.lblTargetFile.Name = "lblTargetFile"
        Me.lblTargetFile.Size = New System.Drawing.Size(63, 12)
        Me.lblTargetFile.TabIndex = 8
        Me.lblTargetFile.Text = "対象ファイル"
        '
        'chkPNGFile
        '
        Me.chkPNGFile.AutoSize = True
        Me.chkPNGFile.Location = New System.Drawing.Point(160, 112)
        Me.chkPNGFile.Name = "chkPNGFile"
        Me.chkPNGFile.Size = New System.Drawing.Size(85, 16)
        Me.chkPNGFile.TabIndex = 6
        Me.chkPNGFile.Text = "PNG ファイル"
        Me.chkPNGFile.UseVisualStyleBackColor = True
        '
        'chkGIFFile
        '
        Me.chkGIFFile.AutoSize = True
        Me.chkGIFFile.Location = New System.Drawing.Point(16, 160)
        Me.chkGIFFile.Name = "chkGIFFile"
        Me.chkGIFFile.Size = New System.Drawing.Size(80, 16)
        Me.chkGIFFile.TabIndex = 5
        Me.chkGIFFile.Text = "GIF ファイル"
        Me.chkGIFFile.UseVisualStyleBackColor = True
        '
        'chkBMPFile
        '
        Me.chkBMPFile.AutoSize = True
        Me.chkBMPFile.Location = New System.Drawing.Point(16, 136)
        Me.chkBMPFile.Name = "chkBMPFile"
        Me.chkBMPFile.Size = New System.Drawing.Size(86, 16)
        Me.chkBMPFile.TabIndex = 4
        Me.chkBMPFile.Text = "BMP ファイル"
        Me.chkBMPFile.UseVisualStyleBackColor = True
        '
        'chkJPGFile
        '
        Me.chkJPGFile.AutoSize = True
        Me.chkJPGFile.Location = New System.Drawing.Point(16, 112)
        Me.chkJPGFile.Name = "chkJPGFile"
        Me.chkJPGFile.Size = New System.Drawing.Size(121, 16)
        Me.chkJPGFile.TabIndex = 3
        Me.chkJPGFile.Text = "JPG(JPEG) ファイル"
        Me.chkJPGFile.UseVisualStyleBackColor = True
        '
        'chkShowMonitor
        '
        Me.chkShowMonitor.AutoSize = True
        Me.chkShowMonitor.Checked = True
        Me.chkShowMonitor.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowMonitor.Location = New System.Drawing.Point(16, 19)
        Me.chkShowMonitor.Name = "chkShowMonitor"
        Me.chkShowMonitor.Size = New System.Drawing.Size(171, 16)
        Me.chkShowMonitor.TabIndex = 1
        Me.chkShowMonitor.Text = "最前面に壁紙モニタを表示する"
        Me.chkShowMonitor.UseVisualStyleBackColor = True
        '
        'chkStartupFlag
        '
        Me.chkStartupFlag.AutoSize = True
        Me.chkStartupFlag.Location = New System.Drawing.Point(16, 51)
        Me.chkStartupFlag.Name = "chkStartupFlag"
        Me.chkStartupFlag.Size = New System.Drawing.Size(237, 16)
        Me.chkStartupFlag.TabIndex = 2
        Me.chkStartupFlag.Text = "スタートアップに登録し、PC起動時に起動する"
        Me.chkStartupFlag.UseVisualStyleBackColor = True
        '
        'tpFolder
        '
        Me.tpFolder.Controls.Add(Me.chkSubFolder)
        Me.tpFolder.Controls.Add(Me.lbFolder)
        Me.tpFolder.Controls.Add(Me.btnFolderDelete)
        Me.tpFolder.Controls.Add(Me.btnFolderAdd)
        Me.tpFolder.Location = New System.Drawing.Point(4, 21)
        Me.tpFolder.Name = "tpFolder"
        Me.tpFolder.Padding = New System.Windows.Forms.Padding(3)
        Me.tpFolder.Size = New System.Drawing.Size(424, 255)
        Me.tpFolder.TabIndex = 1
        Me.tpFolder.Text = "フォルダ"
        Me.tpFolder.UseVisualStyleBackColor = True
        '
        'chkSubFolder
        '
        Me.chkSubFolder.AutoSize = True
        Me.chkSubFolder.Location = New System.Drawing.Point(16, 224)
        Me.chkSubFolder.Name = "chkSubFolder"
        Me.chkSubFolder.Size = New System.Drawing.Size(195, 16)
        Me.chkSubFolder.TabIndex = 4
        Me.chkSubFolder.Text = "各フォルダのサブフォルダも対象とする"
        Me.chkSubFolder.UseVisualStyleBackColor = True
        '
        'lbFolder
        '
        Me.lbFolder.AllowDrop = True
        Me.lbFolder.FormattingEnabled = True
        Me.lbFolder.ItemHeight = 12
        Me.lbFolder.Location = New System.Drawing.Point(16, 16)
        Me.lbFolder.Name = "lbFolder"
        Me.lbFolder.Size = New System.Drawing.Size(392, 160)
        Me.lbFolder.TabIndex = 1
        '
        'btnFolderDelete
        '
        Me.btnFolderDelete.Location = New System.Drawing.Point(128, 184)
        Me.btnFolderDelete.Name = "btnFolderDelete"
        Me.btnFolderDelete.Size = New System.Drawing.Size(104, 24)
        Me.btnFolderDelete.TabIndex = 3
        Me.btnFolderDelete.Text = "削除(&D)"
        Me.btnFolderDelete.UseVisualStyleBackColor = True
        '
        'btnFolderAdd
        '
        Me.btnFolderAdd.Location = New System.Drawing.Point(16, 184)
        Me.btnFolderAdd.Name = "btnFolderAdd"
        Me.btnFolderAdd.Size = New System.Drawing.Size(104, 24)
        Me.btnFolderAdd.TabIndex = 2
        Me.btnFolderAdd.Text = "追加(&A)..."
        Me.btnFolderAdd.UseVisualStyleBackColor = True
        '
        'tpChange
        '
        Me.tpChange.Controls.Add(Me.pnlAutoChange2)
        Me.tpChange.Controls.Add(Me.pnlAutoChange1)
        Me.tpChange.Controls.Add(Me.cbAutoChange)
        Me.tpChange.Controls.Add(Me.lblAutoChange)
        Me.tpChange.Location = New System.Drawing.Point(4, 21)
        Me.tpChange.Name = "tpChange"
        Me.tpChange.Padding = New System.Windows.Forms.Padding(3)
        Me.tpChange.Size = New System.Drawing.Size(424, 255)
        Me.tpChange.TabIndex = 2
        Me.tpChange.Text = "自動変更"
        Me.tpChange.UseVisualStyleBackColor = True
        '
        'pnlAutoChange2
        '
        Me.pnlAutoChange2.Controls.Add(Me.btnTimeDelete)
        Me.pnlAutoChange2.Controls.Add(Me.btnTimeEdit)
        Me.pnlAutoChange2.Controls.Add(Me.btnTimeAdd)
        Me.pnlAutoChange2.Controls.Add(Me.lbTime)
        Me.pnlAutoChange2.Location = New System.Drawing.Point(112, 48)
        Me.pnlAutoChange2.Name = "pnlAutoChange2"
        Me.pnlAutoChange2.Size = New System.Drawing.Size(296, 88)
        Me.pnlAutoChange2.TabIndex = 3
        '
        'btnTimeDelete
        '
        Me.btnTimeDelete.Location = New System.Drawing.Point(192, 64)
        Me.btnTimeDelete.Name = "btnTimeDelete"
        Me.btnTimeDelete.Size = New System.Drawing.Size(104, 24)
        Me.btnTimeDelete.TabIndex = 6
        Me.btnTimeDelete.Text = "削除(&D)"
        Me.btnTimeDelete.UseVisualStyleBackColor = True
        '
        'btnTimeEdit
        '
        Me.btnTimeEdit.Location = New System.Drawing.Point(192, 32)
        Me.btnTimeEdit.Name = "btnTimeEdit"
        Me.btnTimeEdit.Size = New System.Drawing.Size(104, 24)
        Me.btnTimeEdit.TabIndex = 5
        Me.btnTimeEdit.Text = "編集(&E)..."
        Me.btnTimeEdit.UseVisualStyleBackColor = True
        '
        'btnTimeAdd
        '
        Me.btnTimeAdd.Location = New System.Drawing.Point(192, 0)
        Me.btnTimeAdd.Name = "btnTimeAdd"
        Me.btnTimeAdd.Size = New System.Drawing.Size(104, 24)
        Me.btnTimeAdd.TabIndex = 4
        Me.btnTimeAdd.Text = "追加(&A)..."
        Me.btnTimeAdd.UseVisualStyleBackColor = True
        '
        'lbTime
        '
        Me.lbTime.FormattingEnabled = True
        Me.lbTime.ItemHeight = 12
        Me.lbTime.Location = New System.Drawing.Point(0, 0)
        Me.lbTime.Name = "lbTime"
        Me.lbTime.Size = New System.Drawing.Size(176, 88)
        Me.lbTime.TabIndex = 3
        '
        'pnlAutoChange1
        '
        Me.pnlAutoChange1.Controls.Add(Me.lblInterval2)
        Me.pnlAutoChange1.Controls.Add(Me.udInterval)
        Me.pnlAutoChange1.Controls.Add(Me.lblInterval1)
        Me.pnlAutoChange1.Location = New System.Drawing.Point(112, 48)
        Me.pnlAutoChange1.Name = "pnlAutoChange1"
        Me.pnlAutoChange1.Size = New System.Drawing.Size(296, 32)
        Me.pnlAutoChange1.TabIndex = 2
        '
        'lblInterval2
        '
        Me.lblInterval2.AutoSize = True
        Me.lblInterval2.Location = New System.Drawing.Point(96, 8)
        Me.lblInterval2.Name = "lblInterval2"
        Me.lblInterval2.Size = New System.Drawing.Size(36, 12)
        Me.lblInterval2.TabIndex = 2
        Me.lblInterval2.Text = "分おき"
        '
        'udInterval
        '
        Me.udInterval.Location = New System.Drawing.Point(40, 4)
        Me.udInterval.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.udInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udInterval.Name = "udInterval"
        Me.udInterval.Size = New System.Drawing.Size(48, 19)
        Me.udInterval.TabIndex = 2
        Me.udInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.udInterval.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblInterval1
        '
        Me.lblInterval1.AutoSize = True
        Me.lblInterval1.Location = New System.Drawing.Point(0, 8)
        Me.lblInterval1.Name = "lblInterval1"
        Me.lblInterval1.Size = New System.Drawing.Size(29, 12)
        Me.lblInterval1.TabIndex = 0
        Me.lblInterval1.Text = "間隔"
        '
        'cbAutoChange
        '
        Me.cbAutoChange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAutoChange.FormattingEnabled = True
        Me.cbAutoChange.Location = New System.Drawing.Point(112, 16)
        Me.cbAutoChange.Name = "cbAutoChange"
        Me.cbAutoChange.Size = New System.Drawing.Size(296, 20)
        Me.cbAutoChange.TabIndex = 1
        '
        'lblAutoChange
        '
        Me.lblAutoChange.AutoSize = True
        Me.lblAutoChange.Location = New System.Drawing.Point(16, 20)
        Me.lblAutoChange.Name = "lblAutoChange"
        Me.lblAutoChange.Size = New System.Drawing.Size(87, 12)
        Me.lblAutoChange.TabIndex = 0
        Me.lblAutoChange.Text = "壁紙の自動変更"
        '
        'tpView
        '
        Me.tpView.Controls.Add(Me.lblWidePattern)
        Me.tpView.Controls.Add(Me.cbWidePattern)
        Me.tpView.Controls.Add(Me.cbBackgroundColor)
        Me.tpView.Controls.Add(Me.lblViewPattern)
        Me.tpView.Controls.Add(Me.lblOrder)
        Me.tpView.Controls.Add(Me.lblBackgroundColor)
        Me.tpView.Controls.Add(Me.cbViewPattern)
        Me.tpView.Controls.Add(Me.cbOrder)
        Me.tpView.Location = New System.Drawing.Point(4, 21)
        Me.tpView.Name = "tpView"
        Me.tpView.Padding = New System.Windows.Forms.Padding(3)
        Me.tpView.Size = New System.Drawing.Size(424, 255)
        Me.tpView.TabIndex = 3
        Me.tpView.Text = "表示"
        Me.tpView.UseVisualStyleBackColor = True
        '
        'lblWidePattern
        '
        Me.lblWidePattern.AutoSize = True
        Me.lblWidePattern.Location = New System.Drawing.Point(16, 52)
        Me.lblWidePattern.Name = "lblWidePattern"
        Me.lblWidePattern.Size = New System.Drawing.Size(68, 12)
        Me.lblWidePattern.TabIndex = 10
        Me.lblWidePattern.Text = "壁紙のサイズ"
        '
        'cbWidePattern
        '
        Me.cbWidePattern.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbWidePattern.FormattingEnabled = True
        Me.cbWidePattern.Location = New System.Drawing.Point(112, 48)
        Me.cbWidePattern.Name = "cbWidePattern"
        Me.cbWidePattern.Size = New System.Drawing.Size(296, 20)
        Me.cbWidePattern.TabIndex = 11
        '
        'cbBackgroundColor
        '
        Me.cbBackgroundColor.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbBackgroundColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBackgroundColor.FormattingEnabled = True
        Me.cbBackgroundColor.Location = New System.Drawing.Point(112, 112)
        Me.cbBackgroundColor.Name = "cbBackgroundColor"
        Me.cbBackgroundColor.Size = New System.Drawing.Size(296, 20)
        Me.cbBackgroundColor.TabIndex = 9
        '
        'lblViewPattern
        '
        Me.lblViewPattern.AutoSize = True
        Me.lblViewPattern.Location = New System.Drawing.Point(16, 20)
        Me.lblViewPattern.Name = "lblViewPattern"
        Me.lblViewPattern.Size = New System.Drawing.Size(87, 12)
        Me.lblViewPattern.TabIndex = 2
        Me.lblViewPattern.Text = "壁紙の表示位置"
        '
        'lblOrder
        '
        Me.lblOrder.AutoSize = True
        Me.lblOrder.Location = New System.Drawing.Point(16, 84)
        Me.lblOrder.Name = "lblOrder"
        Me.lblOrder.Size = New System.Drawing.Size(87, 12)
        Me.lblOrder.TabIndex = 4
        Me.lblOrder.Text = "壁紙の変更順序"
        '
        'lblBackgroundColor
        '
        Me.lblBackgroundColor.AutoSize = True
        Me.lblBackgroundColor.Location = New System.Drawing.Point(16, 116)
        Me.lblBackgroundColor.Name = "lblBackgroundColor"
        Me.lblBackgroundColor.Size = New System.Drawing.Size(75, 12)
        Me.lblBackgroundColor.TabIndex = 8
        Me.lblBackgroundColor.Text = "壁紙の背景色"
        '
        'cbViewPattern
        '
        Me.cbViewPattern.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbViewPattern.FormattingEnabled = True
        Me.cbViewPattern.Location = New System.Drawing.Point(112, 16)
        Me.cbViewPattern.Name = "cbViewPattern"
        Me.cbViewPattern.Size = New System.Drawing.Size(296, 20)
        Me.cbViewPattern.TabIndex = 7
        '
        'cbOrder
        '
        Me.cbOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbOrder.FormattingEnabled = True
        Me.cbOrder.Location = New System.Drawing.Point(112, 80)
        Me.cbOrder.Name = "cbOrder"
        Me.cbOrder.Size = New System.Drawing.Size(296, 20)
        Me.cbOrder.TabIndex = 8
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(264, 312)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(88, 24)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(360, 312)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(89, 24)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "キャンセル"
        '
        'chkDeleteWallpaper
        '
        Me.chkDeleteWallpaper.AutoSize = True
        Me.chkDeleteWallpaper.Location = New System.Drawing.Point(16, 224)
        Me.chkDeleteWallpaper.Name = "chkDeleteWallpaper"
        Me.chkDeleteWallpaper.Size = New System.Drawing.Size(180, 16)
        Me.chkDeleteWallpaper.TabIndex = 10
        Me.chkDeleteWallpaper.Text = "壁CHAN 終了時に壁紙をはがす"
        Me.chkDeleteWallpaper.UseVisualStyleBackColor = True
        '
        'dlgSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(462, 349)
        Me.Controls.Add(Me.tcSetup)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgSetup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "設定"
        Me.tcSetup.ResumeLayout(False)
        Me.tpGeneral.ResumeLayout(False)
        Me.tpGeneral.PerformLayout()
        Me.tpFolder.ResumeLayout(False)
        Me.tpFolder.PerformLayout()
        Me.tpChange.ResumeLayout(False)
        Me.tpChange.PerformLayout()
        Me.pnlAutoChange2.ResumeLayout(False)
        Me.pnlAutoChange1.ResumeLayout(False)
        Me.pnlAutoChange1.PerformLayout()
        CType(Me.udInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpView.ResumeLayout(False)
        Me.tpView.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tcSetup As System.Windows.Forms.TabControl
    Friend WithEvents tpFolder As System.Windows.Forms.TabPage
    Friend WithEvents btnFolderDelete As System.Windows.Forms.Button
    Friend WithEvents btnFolderAdd As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents tpGeneral As System.Windows.Forms.TabPage
    Friend WithEvents chkStartupFlag As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowMonitor As System.Windows.Forms.CheckBox
    Friend WithEvents chkSubFolder As System.Windows.Forms.CheckBox
    Friend WithEvents lbFolder As System.Windows.Forms.ListBox
    Friend WithEvents tpChange As System.Windows.Forms.TabPage
    Friend WithEvents cbAutoChange As System.Windows.Forms.ComboBox
    Friend WithEvents lblAutoChange As System.Windows.Forms.Label
    Friend WithEvents cbViewPattern As System.Windows.Forms.ComboBox
    Friend WithEvents lblViewPattern As System.Windows.Forms.Label
    Friend WithEvents cbOrder As System.Windows.Forms.ComboBox
    Friend WithEvents lblOrder As System.Windows.Forms.Label
    Friend WithEvents pnlAutoChange1 As System.Windows.Forms.Panel
    Friend WithEvents lblInterval2 As System.Windows.Forms.Label
    Friend WithEvents udInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblInterval1 As System.Windows.Forms.Label
    Friend WithEvents pnlAutoChange2 As System.Windows.Forms.Panel
    Friend WithEvents lbTime As System.Windows.Forms.ListBox
    Friend WithEvents btnTimeDelete As System.Windows.Forms.Button
    Friend WithEvents btnTimeEdit As System.Windows.Forms.Button
    Friend WithEvents btnTimeAdd As System.Windows.Forms.Button
    Friend WithEvents chkJPGFile As System.Windows.Forms.CheckBox
    Friend WithEvents lblTargetFile As System.Windows.Forms.Label
    Friend WithEvents chkPNGFile As System.Windows.Forms.CheckBox
    Friend WithEvents chkGIFFile As System.Windows.Forms.CheckBox
    Friend WithEvents chkBMPFile As System.Windows.Forms.CheckBox
    Friend WithEvents chkICOFile As System.Windows.Forms.CheckBox
    Friend WithEvents cbBackgroundColor As System.Windows.Forms.ComboBox
    Friend WithEvents lblBackgroundColor As System.Windows.Forms.Label
    Friend WithEvents tpView As System.Windows.Forms.TabPage
    Friend WithEvents lblWidePattern As System.Windows.Forms.Label
    Friend WithEvents cbWidePattern As System.Windows.Forms.ComboBox
    Friend WithEvents cbMonitorLocation As System.Windows.Forms.ComboBox
    Friend WithEvents chkDeleteWallpaper As System.Windows.Forms.CheckBox
End Class
