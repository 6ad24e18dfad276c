''' <summary>
''' A small always-on-top window previews the current wallpaper, scaled and centred below its menu.
''' Each menu item forwards to the matching context-menu command on the owner, so the window must be
''' shown with a frmMain owner. SetMonitor is called with an image path whenever the preview should
''' refresh.
''' </summary>
Public Class dlgMonitor

    Public Sub New()

        ' この呼び出しはデザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

        Me.ClientSize = New Size(Screen.PrimaryScreen.Bounds.Size.Width \ 5, Screen.PrimaryScreen.Bounds.Size.Height \ 5 + tsMenu.Height)
        ' X is the working width minus the window width, times the index: on a 1920-wide area with
        ' a 400-wide window, index 0 gives 0 and index 1 gives 1520. Y places the window at the
        ' bottom.
        Me.Location = New Point((Screen.GetWorkingArea(Me).Width - Me.Width) * Settings.Instance.MonitorLocationIndex, Screen.GetWorkingArea(Me).Height - Me.Size.Height)
        Me.TopMost = True

        Me.Text = "壁紙モニタ"

    End Sub


    Private Sub tsmiUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiUpdate.Click

        ' PerformClick reuses the owner's handler, so behaviour stays identical to the main
        ' context menu.
        CType(Me.Owner, frmMain).cmsUpdate.PerformClick()

    End Sub


    Private Sub tsmiSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSetup.Click

        CType(Me.Owner, frmMain).cmsSetup.PerformClick()

    End Sub


    Private Sub tsmiHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiHelp.Click

        CType(Me.Owner, frmMain).cmsHelp.PerformClick()

    End Sub


    Private Sub tsmiAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiAbout.Click

        CType(Me.Owner, frmMain).cmsAbout.PerformClick()

    End Sub


    Private Sub tsmiExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiExit.Click

        CType(Me.Owner, frmMain).cmsExit.PerformClick()

    End Sub

    Public Sub SetMonitor(ByVal strPath As String)

        ' Clearing first means a hidden window or a deleted file leaves an empty preview rather
        ' than a stale image.
        Me.pbWallpaper.Image = Nothing

        '表示されているならば,壁紙セットを行う
        If (Me.Visible = False) Then Exit Sub

        '既に消されていた場合
        If (IO.File.Exists(strPath) = False) Then Exit Sub

        Me.BackColor = Settings.Instance.BackgroundColor

        Me.pbWallpaper.Visible = False

        Me.pbWallpaper.Image = Image.FromFile(strPath)
        Me.pbWallpaper.Size = GetImageSize(Me.pbWallpaper.Image, New Size(Me.ClientSize.Width, Me.ClientSize.Height - Me.tsMenu.Height))
        ' Centring works within the area under the menu: with a 384-wide client and a 300-wide
        ' image, X is (384 - 300) \ 2 = 42.
        Me.pbWallpaper.Location = New Point((Me.ClientSize.Width - Me.pbWallpaper.Width) \ 2, (Me.ClientSize.Height - Me.tsMenu.Height - Me.pbWallpaper.Height) \ 2 + Me.tsMenu.Height)
        Me.pbWallpaper.Visible = True

    End Sub

End Class
