' A hidden form in the notification area that rotates the desktop wallpaper from configured
' folders. Load prepares the settings, strFolderPath, the timer, dlgMoni and the tray icon. Shown
' checks the licence, may open setup, then applies the first wallpaper and the timer. Timer ticks,
' tray double-clicks and the Update item all lead to ChangeWallpaper, which picks a file, writes a
' scaled bitmap to the temp folder, applies it, previews it and saves CurrentFile. SetFolderPath
' rebuilds strFolderPath, and the pickers blank out folders that turn out to be missing or empty.
Option Explicit On
Option Strict On
Imports System.Security.Permissions

Public Class frmMain
    Private dlgMoni As dlgMonitor
    ''' <summary>
    ''' Nothing when no folder is configured; blanked entries stay Nothing until SetFolderPath
    ''' rebuilds the list.
    ''' </summary>
    Private strFolderPath() As String
    Private timer As New System.Timers.Timer
    ''' <summary>
    ''' False while a modal dialog opened from the tray menu is showing.
    ''' </summary>
    Private DialogFlag As Boolean = True

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        <SecurityPermission(SecurityAction.LinkDemand, Flags:=SecurityPermissionFlag.UnmanagedCode)> Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = &H80
            cp.Style = -1878458368
            cp.Height = 0
            cp.Width = 0
            Return cp
        End Get
    End Property

    Public Delegate Sub SetMonitorDelegate(ByVal strPath As String)

    Public Sub New()
        InitializeComponent()
        Me.WindowState = FormWindowState.Minimized
        Me.ShowInTaskbar = False
        Me.Hide()
        Me.Visible = False
    End Sub

    'Load & FormClosed
    Private Sub frmMain_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' A first run creates the data folder and writes default settings, so the load below
            ' finds a file.
            strDataPath = System.IO.Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), Application.CompanyName & "\" & Application.ProductName)
            '初期起動処理
            If Not System.IO.Directory.Exists(strDataPath) Then System.IO.Directory.CreateDirectory(strDataPath)
            If Not System.IO.File.Exists(Settings.GetSettingPath) Then Settings.SaveToBinaryFile()
            ' The SoftwareID held in memory before loading is compared with the one read from the
            ' file.
            Dim intSoftwareID = Settings.Instance.SoftwareID
            Settings.LoadFromBinaryFile()
            If intSoftwareID <> Settings.Instance.SoftwareID Then Settings.RenewSettings()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Application.Exit does not end this handler, so Exit Sub keeps the setup below from
            ' running.
            Application.Exit()
            Exit Sub
        End Try

        SetFolderPath()
        AddHandler timer.Elapsed, AddressOf TimerProcess
        ' ChangeWallpaper touches dlgMoni's controls, so each tick has to arrive on this form's
        ' thread.
        timer.SynchronizingObject = Me
        ' dlgMoni must exist before Shown, because ChangeWallpaper uses it without a null check.
        ResetdlgMonitor()

        'Noticeを作成
        Notice = New NotifyIcon
        Notice.Icon = My.Resources.NotifyIcon
        Notice.Text = My.Application.Info.ProductName
        Notice.ContextMenuStrip = cmsNotice
        Notice.Visible = True
        AddHandler Notice.MouseDoubleClick, AddressOf Notice_MouseDoubleClick
    End Sub

    Private Sub frmMain_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        If Not KeyCheck("U") Then
            '**************************************************
            Dim dlgLicence As New dlgLicenceKey
            ' Cancelling closes the form, and FormClosed disposes it, so the IsDisposed check ends
            ' startup.
            If dlgLicence.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then Me.Close()
            dlgLicence.Dispose()
            If Me.IsDisposed Then Exit Sub
            '*************************************************
        End If

        ' With no folders configured, setup opens through its menu item, which runs
        ' cmsSetup_Click.
        If strFolderPath Is Nothing Then cmsSetup.PerformClick()

        SystemColorChanger.SetBackgroundColor(Settings.Instance.BackgroundColor)
        ' AutoChangeIndex 3 keeps the current wallpaper at startup.
        If Settings.Instance.AutoChangeIndex <> 3 Then ChangeWallpaper()
        SetTimer()
    End Sub

    Private Sub frmMain_FormClosed(sender As Object, _
        e As FormClosedEventArgs) Handles Me.FormClosed
        '終了処理

        If Not timer Is Nothing Then
            timer.Dispose()
            timer = Nothing
        End If
        If Not dlgMoni Is Nothing AndAlso dlgMoni.pbWallpaper.Image IsNot Nothing Then dlgMoni.pbWallpaper.Image.Dispose()
        If Not dlgMoni Is Nothing Then dlgMoni.Dispose()
        ' The temporary bitmap that ChangeWallpaper writes is deleted together with the wallpaper.
        If Settings.Instance.DeleteWallpaper Then
            WallpaperChanger.RemoveWallpaper()
            Dim strTempPath = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "KABECHAN.bmp")
            If System.IO.File.Exists(strTempPath) Then System.IO.File.Delete(strTempPath)
        End If
        Notice.Dispose()
        Me.Dispose()
    End Sub

    'cmsNoticeの関数
    Private Sub Notice_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        ' Only a left double-click acts, and it does the same as the Update item.
        cmsUpdate.PerformClick()
    End Sub

    Private Sub cmsNotice_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsNotice.Opening
        If Not DialogFlag Then e.Cancel = True
    End Sub

    Private Sub cmsUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsUpdate.Click
        '壁紙更新
        ChangeWallpaper()
        ' Restarting the timer makes the next automatic change count from this manual one.
        SetTimer()
    End Sub

    Private Sub cmsSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsSetup.Click
        '設定
        DialogFlag = False
        Dim dlgSet As New dlgSetup
        ' Cancel changes nothing. OK reapplies the folders and background and rebuilds dlgMoni so
        ' a changed ShowMonitor takes effect; the preview shows the last temp bitmap, and the
        ' wallpaper is left as it is.
        If dlgSet.ShowDialog = Windows.Forms.DialogResult.OK Then
            '再読み込み
            SetFolderPath()
            SystemColorChanger.SetBackgroundColor(Settings.Instance.BackgroundColor)
            ResetdlgMonitor()
            dlgMoni.SetMonitor(System.IO.Path.Combine(System.IO.Path.GetTempPath(), "KABECHAN.bmp"))
            SetTimer()
        End If
        DialogFlag = True
    End Sub

    Private Sub cmsHelp_Click(sender As Object, e As System.EventArgs) Handles cmsHelp.Click
        Call LoadHelp()
    End Sub

    Private Sub cmsAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsAbout.Click
        'バージョン情報
        DialogFlag = False
        Dim dlgAb As New dlgAbout
        dlgAb.ShowDialog()
        DialogFlag = True
    End Sub

    Private Sub cmsExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsExit.Click
        '終了
        Me.Close()
    End Sub

    Private Sub ResetdlgMonitor()
        If Not dlgMoni Is Nothing AndAlso dlgMoni.pbWallpaper.Image IsNot Nothing Then dlgMoni.pbWallpaper.Image.Dispose()
        If Not dlgMoni Is Nothing Then dlgMoni.Dispose()
        dlgMoni = New dlgMonitor
        dlgMoni.Owner = Me
        dlgMoni.Visible = Settings.Instance.ShowMonitor
    End Sub

    'ファイル操作
    Private Sub SetFolderPath()
        ' Cleared first, so the list stays Nothing when every configured entry is empty.
        strFolderPath = Nothing
        GetPathes(Settings.Instance.FolderPath)
    End Sub

    Private Sub GetPathes(ByVal strPathes() As String)
        ' Depth-first: with CheckSubFolder set, each existing folder's subfolders follow it,
        ' recursively. Empty and duplicate paths are skipped, and paths to folders that don't
        ' exist are still added.
        For Each strPath In strPathes
            If strPath = "" Then Continue For
            If Not strFolderPath Is Nothing AndAlso strFolderPath.Contains(strPath) Then Continue For
            If strFolderPath Is Nothing Then
                ReDim strFolderPath(0)
            Else
                ' ReDim Preserve to the old length adds one slot: a 2-element list becomes 3
                ' elements, and the path goes into index 2.
                ReDim Preserve strFolderPath(strFolderPath.Length)
            End If
            strFolderPath(strFolderPath.Length - 1) = strPath
            If Settings.Instance.CheckSubFolder AndAlso System.IO.Directory.Exists(strPath) Then GetPathes(System.IO.Directory.GetDirectories(strPath))
        Next
    End Sub

    'Timer 
    Private Sub SetTimer()
        If Me.IsDisposed Then Exit Sub
        timer.Stop()

        ' Mode 0 changes every ChangeInterval minutes (15 gives 900000 ms). Mode 1 ticks each
        ' minute so ChangeTime can be checked. Any other mode leaves the timer stopped.
        If Settings.Instance.AutoChangeIndex = 0 Then
            timer.Interval = Settings.Instance.ChangeInterval * 60000
            timer.AutoReset = True
            timer.Start()
        ElseIf Settings.Instance.AutoChangeIndex = 1 Then
            timer.Interval = 60000
            timer.AutoReset = True
            timer.Start()
        End If
    End Sub

    ''' <summary>
    ''' Raised by System.Timers.Timer on the form's thread, which its SynchronizingObject names.
    ''' </summary>
    Public Sub TimerProcess(sender As Object,
            e As System.Timers.ElapsedEventArgs)
        '指定時間に更新
        If Settings.Instance.AutoChangeIndex = 0 Then
            ChangeWallpaper()
        ElseIf Settings.Instance.AutoChangeIndex = 1 Then
            If CheckTime() Then ChangeWallpaper()
        End If
    End Sub

    Private Function CheckTime() As Boolean
        ' Formatted in 24-hour time, for example 07:05, and compared without seconds.
        Dim strTime = Now.ToString("HH:mm")
        If Settings.Instance.ChangeTime.Contains(strTime) Then
            Return True
        Else
            Return False
        End If
    End Function

    'Chnage
    Private Sub ChangeWallpaper()
        If strFolderPath Is Nothing Then Exit Sub
        ' The old preview is released first, so on an early exit below the preview stays empty.
        If Not dlgMoni.pbWallpaper.Image Is Nothing Then dlgMoni.pbWallpaper.Image.Dispose()
        dlgMoni.pbWallpaper.Image = Nothing
        Try
            Dim strCurrentFile = Settings.Instance.CurrentFile
            '次の一枚取得
            If Settings.Instance.OrderIndex = 0 Then
                Dim strCurrentFolder As String
                Dim alNewFiles As ArrayList
                Do
                    strCurrentFolder = GetFolderByRandom()
                    If strCurrentFolder Is Nothing Then Exit Sub
                    alNewFiles = GetFiles(strCurrentFolder)
                    If alNewFiles.Count = 0 Then Array.Clear(strFolderPath, Array.IndexOf(strFolderPath, strCurrentFolder), 1)
                Loop Until alNewFiles.Count <> 0
                strCurrentFile = GetFileByRandom(alNewFiles)
            ElseIf Settings.Instance.OrderIndex = 1 Then
                ' OrderIndex 1 steps through the current file's folder and jumps to a random
                ' folder at its end, or when there is no current file yet.
                Dim alNewFiles = If(strCurrentFile = "", New ArrayList, GetFiles(System.IO.Path.GetDirectoryName(strCurrentFile)))
                ' IndexOf gives -1 when the current file is no longer listed, so stepping restarts
                ' at index 0. With 5 files and the current one at index 4, intIndex is 5, which
                ' equals Count, so a new folder is chosen.
                Dim intIndex = alNewFiles.IndexOf(strCurrentFile) + 1
                If alNewFiles.Count = intIndex Then
                    Dim strCurrentFolder As String
                    Do
                        strCurrentFolder = GetFolderByRandom()
                        If strCurrentFolder Is Nothing Then Exit Sub
                        alNewFiles = GetFiles(strCurrentFolder)
                        ' A folder with no matching files is blanked out, as with OrderIndex 0.
                        If alNewFiles.Count = 0 Then Array.Clear(strFolderPath, Array.IndexOf(strFolderPath, strCurrentFolder), 1)
                    Loop Until alNewFiles.Count <> 0
                    strCurrentFile = CStr(alNewFiles(0))
                Else
                    strCurrentFile = CStr(alNewFiles(intIndex))
                End If
            ElseIf Settings.Instance.OrderIndex = 2 Then
                ' OrderIndex 2 steps through the files, then through the folders in list order,
                ' wrapping from the last folder to the first; with no current file yet it starts
                ' at the first folder.
                Dim alNewFiles = If(strCurrentFile = "", New ArrayList, GetFiles(System.IO.Path.GetDirectoryName(strCurrentFile)))
                Dim intIndex = alNewFiles.IndexOf(strCurrentFile) + 1
                If alNewFiles.Count = intIndex Then
                    ' A folder that is not in the list gives -1 + 1 = 0. With 3 folders and the
                    ' current one at index 2, intIndex becomes 3 and wraps to 0.
                    intIndex = If(strCurrentFile = "", 0, Array.IndexOf(strFolderPath, System.IO.Path.GetDirectoryName(strCurrentFile)) + 1)
                    If strFolderPath.Length = intIndex Then intIndex = 0
                    ' One is taken off so the loop's first pass lands on the folder to try;
                    ' folders with no matching files are passed over, wrapping from the last
                    ' folder to the first, and each folder is tried once at most.
                    intIndex -= 1
                    ' With 3 folders and a start of 1, intIndex becomes 0 and intLast 3, so the
                    ' loop tries 1, 2 and then 3 Mod 3 = 0.
                    Dim intLast = intIndex + strFolderPath.Length
                    Do
                        intIndex += 1
                        alNewFiles = GetFiles(strFolderPath(intIndex Mod strFolderPath.Length))
                    Loop While alNewFiles.Count = 0 AndAlso intIndex < intLast
                    strCurrentFile = CStr(alNewFiles(0))
                Else
                    strCurrentFile = CStr(alNewFiles(intIndex))
                End If
            End If

            '画像の保存
            Dim strTempPath = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "KABECHAN.bmp")
            '画像の変更
            Dim bmp As Bitmap
            Dim img As Image
            ' Any other OrderIndex reaches here with the saved CurrentFile. The image is redrawn
            ' at GetImageSize's size for the primary screen and saved over the previous temp BMP.
            img = Image.FromFile(strCurrentFile)
            Dim szImage = GetImageSize(img, System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size)
            bmp = New Bitmap(img, szImage.Width, szImage.Height)
            bmp.Save(strTempPath, Imaging.ImageFormat.Bmp)
            bmp.Dispose()
            img.Dispose()

            '配置の変更
            Dim Location As WallpaperLocation = CType(Settings.Instance.ViewPatternIndex, WallpaperLocation)
            ' GetImageSize has already scaled this case proportionally, so it is centred rather
            ' than stretched again.
            If Location = WallpaperLocation.Stretch And Settings.Instance.WidePatternIndex <> 0 Then
                Location = WallpaperLocation.Center
            End If
            WallpaperChanger.SetWallpaper(strTempPath, Location)

            'Monitor
            Dim d As New SetMonitorDelegate(AddressOf SetMonitor)
            ' Invoke runs SetMonitor on the form's thread and waits.
            Me.Invoke(d, New Object() {strTempPath})

            'ガベージコレクション
            GC.Collect()
            '設定を保存
            Settings.Instance.CurrentFile = strCurrentFile
            ' Saved only after the wallpaper has been applied, so modes 1 and 2 go on from this
            ' file on the next change and after a restart.
            Settings.SaveToBinaryFile()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Application.Exit()
        End Try
    End Sub

    Private Sub SetMonitor(ByVal strPath As String)
        dlgMoni.SetMonitor(strPath)
    End Sub

    Private Function GetFolderByRandom() As String
        ' Returns Nothing when no folder is left but the missing one drawn; otherwise a missing
        ' or blanked folder is blanked out and another one drawn.
        Dim intIndex = GetRandomNumber(strFolderPath.Length)
        Dim strResult = strFolderPath(intIndex)
        Do While Not System.IO.Directory.Exists(strResult)
            ' It gives up when there is a single entry, or when every entry is blank or is this
            ' same missing folder.
            If strFolderPath.Length = 1 OrElse Array.TrueForAll(strFolderPath, Function(strPath) strPath Is Nothing OrElse strPath = strResult) Then
                MessageBox.Show("フォルダが存在しません。設定よりフォルダを再設定してください。",
                        Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If
            ' Blank entries fail Directory.Exists, so drawing one again only clears it again.
            Array.Clear(strFolderPath, intIndex, 1)
            intIndex = GetRandomNumber(strFolderPath.Length)
            strResult = strFolderPath(intIndex)
        Loop

        Return strResult
    End Function

    Private Function GetFiles(ByVal strPath As String) As ArrayList
        ' Files are grouped by extension in the order jpg, jpeg, bmp, gif, png, ico, and modes 1
        ' and 2 step through them in that order. Only the top folder is searched.
        Dim alFiles As New ArrayList
        If Settings.Instance.JPGFile Then alFiles.AddRange(System.IO.Directory.GetFiles(strPath, "*.jpg"))
        If Settings.Instance.JPGFile Then alFiles.AddRange(System.IO.Directory.GetFiles(strPath, "*.jpeg"))
        If Settings.Instance.BMPFile Then alFiles.AddRange(System.IO.Directory.GetFiles(strPath, "*.bmp"))
        If Settings.Instance.GIFFile Then alFiles.AddRange(System.IO.Directory.GetFiles(strPath, "*.gif"))
        If Settings.Instance.PNGFile Then alFiles.AddRange(System.IO.Directory.GetFiles(strPath, "*.png"))
        If Settings.Instance.ICOFile Then alFiles.AddRange(System.IO.Directory.GetFiles(strPath, "*.ico"))
        Return alFiles
    End Function

    Private Function GetFileByRandom(ByVal alFiles As ArrayList) As String
        Return CStr(alFiles(GetRandomNumber(alFiles.Count)))
    End Function

    Private Function GetRandomNumber(ByVal intCount As Integer) As Integer
        Dim bytes(3) As Byte
        Dim rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
        rng.GetBytes(bytes)
        ' Four random bytes form an Int32. Applying Mod before Abs keeps the value within
        ' ±(intCount-1), so Abs cannot overflow; for example, -7 Mod 5 gives -2, then 2. Callers
        ' pass a count of at least one.
        Return Math.Abs(System.BitConverter.ToInt32(bytes, 0) Mod intCount)
    End Function
End Class
