Imports Microsoft.Win32

Public Class WallpaperTests

    <Fact>
    Public Sub UpdateSetsSizedBitmapAsWallpaperWithPlacement()
        FreshSettings()
        Dim dir = ImageFolder("one", New Size(100, 50), "a.png")
        ' WidePatternIndex 1 fits a wide image to the screen's width and keeps its 2:1 ratio. For
        ' example, a screen 1920 pixels wide gives a 1920 × 960 bitmap.
        Settings.Instance.WidePatternIndex = 1
        Dim f = StartMain(dir)
        f.cmsUpdate.PerformClick()
        Dim screen = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size
        Using bmp As New Bitmap(TempBmp)
            Assert.Equal(New Size(screen.Width, screen.Width \ 2), bmp.Size)
        End Using
        ' The desktop is given the resized temporary bitmap, not the source PNG.
        Assert.Equal(TempBmp, Wallpaper())
        ' Reloading from the file shows that the chosen source file was also saved.
        Settings.LoadFromBinaryFile()
        Assert.Equal(Path.Combine(dir, "a.png"), Settings.Instance.CurrentFile)

        ' ViewPatternIndex, WidePatternIndex, WallpaperStyle, TileWallpaper
        For Each c In {({0, 0, 0, 0}), ({1, 0, 0, 1}), ({2, 0, 2, 0}), ({2, 2, 0, 0})}
            Settings.Instance.ViewPatternIndex = c(0)
            Settings.Instance.WidePatternIndex = c(1)
            f.cmsUpdate.PerformClick()
            Using key = Registry.CurrentUser.OpenSubKey("Control Panel\Desktop")
                Assert.Equal({CStr(c(2)), CStr(c(3))}, {key.GetValue("WallpaperStyle"), key.GetValue("TileWallpaper")})
            End Using
        Next
        f.Close()
    End Sub

    <Fact>
    Public Sub SequentialOrdersStartFromFreshSettings()
        FreshSettings()
        ' BMP files come before PNG files in a folder's list.
        Dim a = ImageFolder("a", New Size(8, 8), "2.png", "1.bmp")
        Dim b = ImageFolder("b", New Size(8, 8), "3.png")
        Settings.Instance.OrderIndex = 2
        ' The folders with no image at the end of the list are passed over to the first.
        Dim f = StartMain(a, b, ImageFolder("c", New Size(8, 8)), ImageFolder("d", New Size(8, 8)))
        Dim shown As New List(Of String)
        ' Files are taken in order from 1.bmp to 3.png. The fourth click passes over c and d,
        ' which hold no images, and wraps to a's 1.bmp.
        For i = 1 To 4
            f.cmsUpdate.PerformClick()
            shown.Add(Path.GetFileName(Settings.Instance.CurrentFile))
        Next
        Assert.Equal({"1.bmp", "2.png", "3.png", "1.bmp"}, shown)

        Settings.Instance.OrderIndex = 1
        Settings.Instance.CurrentFile = ""
        f.cmsUpdate.PerformClick()
        ' With CurrentFile cleared, random order starts from a folder's first file: only a's 1.bmp
        ' or b's 3.png can come first.
        Assert.Contains(Path.GetFileName(Settings.Instance.CurrentFile), {"1.bmp", "3.png"})
        ' At a folder's end a random folder with no image is passed over, with no error.
        Drive(Sub()
                  For i = 1 To 12
                      f.cmsUpdate.PerformClick()
                  Next
              End Sub)
        Assert.False(f.IsDisposed)
        f.Close()
    End Sub

    <Fact>
    Public Sub ChangeTakesTickedTypesFromSubfoldersAndReportsFaults()
        FreshSettings()
        Dim top = ImageFolder("top", New Size(8, 8), "skip.png")
        Dim inner = ImageFolder(Path.Combine("top", "inner"), New Size(8, 8), "take.bmp", "skip.png")
        ' With PNG off and subfolders on, take.bmp in the inner folder is the only file that
        ' qualifies.
        Settings.Instance.PNGFile = False
        Settings.Instance.CheckSubFolder = True
        Dim f = StartMain(top)
        f.cmsUpdate.PerformClick()
        Assert.Equal(Path.Combine(inner, "take.bmp"), Settings.Instance.CurrentFile)

        ' A single folder that is gone is reported, and the program goes on.
        Settings.Instance.FolderPath = {Path.Combine(top, "gone")}
        Settings.Instance.CheckSubFolder = False
        ' The form is restarted so that StartMain saves the changed settings and a new form loads
        ' them.
        f.Close()
        f = StartMain()
        ' The fault is shown in a box captioned with the product name and answered with OK.
        Assert.Equal({"壁CHAN"}, Drive(Sub() f.cmsUpdate.PerformClick(), Press("OK")))
        Assert.False(f.IsDisposed)

        ' So are several folders, gone or holding no image, even with subfolders on.
        Settings.Instance.FolderPath = {Path.Combine(top, "gone"), Path.Combine(top, "gone2"), ImageFolder("empty", New Size(8, 8))}
        Settings.Instance.CheckSubFolder = True
        f.Close()
        f = StartMain()
        Assert.Equal({"壁CHAN"}, Drive(Sub() f.cmsUpdate.PerformClick(), Press("OK")))
        Assert.False(f.IsDisposed)

        ' An image that can't be read is reported, and the program ends.
        File.WriteAllText(Path.Combine(top, "bad.bmp"), "not an image")
        Settings.Instance.FolderPath = {top}
        Settings.Instance.CheckSubFolder = False
        f.Close()
        f = StartMain()
        ' An unreadable image gets a box with a different caption, and this time the form is
        ' disposed.
        Assert.Equal({"エラー"}, Drive(Sub() f.cmsUpdate.PerformClick(), Press("OK")))
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub GetImageSizeFollowsPatterns()
        Dim screen As New Size(400, 400)
        ' ViewPatternIndex, WidePatternIndex, then the size of a wide and of a tall image.
        For Each c In {({0, 0, 100, 50, 50, 100}), ({2, 0, 400, 400, 400, 400}), ({2, 1, 400, 200, 200, 400}), ({2, 2, 800, 400, 400, 800})}
            Settings.Instance.ViewPatternIndex = c(0)
            Settings.Instance.WidePatternIndex = c(1)
            Using wide As New Bitmap(100, 50), tall As New Bitmap(50, 100)
                Assert.Equal(New Size(c(2), c(3)), GetImageSize(wide, screen))
                Assert.Equal(New Size(c(4), c(5)), GetImageSize(tall, screen))
            End Using
        Next
    End Sub

    <Fact>
    Public Sub TimerFollowsAutoChangeIndex()
        FreshSettings()
        Dim dir = ImageFolder("timer", New Size(8, 8), "a.png")
        Settings.Instance.ChangeInterval = 15
        Settings.Instance.ShowMonitor = True
        Dim f = StartMain(dir)
        Dim timer = DirectCast(Field(f, "timer"), Timers.Timer)
        ' Index 0 runs every ChangeInterval minutes (15 × 60000 = 900000 ms). Index 1 polls every
        ' 60000 ms for listed times. Indices 2 and 3 leave the timer off.
        For Each c In {({0, 900000}), ({1, 60000}), ({2, 0}), ({3, 0})}
            Settings.Instance.AutoChangeIndex = c(0)
            CallPrivate(f, "SetTimer")
            Assert.Equal(c(1) <> 0, timer.Enabled)
            If timer.Enabled Then Assert.Equal(c(1), timer.Interval)
        Next

        ' The invalid 25:00 entry is passed over without error. The next minute is listed too, so
        ' the check still matches if the clock turns over before CheckTime runs.
        Settings.Instance.ChangeTime = {"25:00", Now.ToString("HH:mm"), Now.AddMinutes(1).ToString("HH:mm")}
        Assert.True(CBool(CallPrivate(f, "CheckTime")))
        Settings.Instance.ChangeTime = {"25:00"}
        Assert.False(CBool(CallPrivate(f, "CheckTime")))

        ' A time that is not listed changes nothing; the interval does.
        File.Delete(TempBmp)
        ' Index 1 with only 25:00 listed matches no time, so no bitmap is written; index 0 always
        ' changes on the tick.
        Settings.Instance.AutoChangeIndex = 1
        f.TimerProcess(timer, Nothing)
        Assert.False(File.Exists(TempBmp))
        Settings.Instance.AutoChangeIndex = 0
        f.TimerProcess(timer, Nothing)
        Assert.True(File.Exists(TempBmp))

        ' The timer's own change runs on the form's thread, where the monitor's picture lives.
        File.Delete(TempBmp)
        CallPrivate(f, "SetTimer")
        timer.Interval = 100
        ' Timers.Timer raises Elapsed on a pool thread. With this flag on, touching the monitor's
        ' controls from that thread would throw, so a written bitmap shows that the change was
        ' marshalled to the form's thread. The loop pumps messages for up to five seconds.
        Control.CheckForIllegalCrossThreadCalls = True
        Try
            Dim waited = Stopwatch.StartNew()
            Do Until File.Exists(TempBmp) OrElse waited.ElapsedMilliseconds > 5000
                Application.DoEvents()
            Loop
        Finally
            Control.CheckForIllegalCrossThreadCalls = False
        End Try
        Assert.True(File.Exists(TempBmp))
        Assert.NotNull(DirectCast(Field(f, "dlgMoni"), dlgMonitor).pbWallpaper.Image)
        f.Close()
    End Sub

    <Fact>
    Public Sub MonitorShowsWallpaperInItsCornerAndItsButtonsWork()
        FreshSettings()
        Dim dir = ImageFolder("monitor", New Size(100, 50), "a.png")
        Settings.Instance.ShowMonitor = True
        ' Location index 1 puts the monitor at the bottom right, worked out from the working
        ' area's width and height minus the monitor's size.
        Settings.Instance.MonitorLocationIndex = 1
        Dim f = StartMain(dir)
        Dim monitor = DirectCast(Field(f, "dlgMoni"), dlgMonitor)
        Dim area = System.Windows.Forms.Screen.GetWorkingArea(monitor)
        Assert.Equal(New Point(area.Width - monitor.Width, area.Height - monitor.Height), monitor.Location)

        File.Delete(TempBmp)
        monitor.tsmiUpdate.PerformClick()
        Assert.True(File.Exists(TempBmp))
        ' The picture box fills the client area below the menu strip.
        Assert.Equal(New Size(monitor.ClientSize.Width, monitor.ClientSize.Height - monitor.tsMenu.Height), monitor.pbWallpaper.Size)

        Assert.Equal({"設定"}, Drive(Sub() monitor.tsmiSetup.PerformClick(), Press("キャンセル")))
        Assert.Equal({"バージョン情報"}, Drive(Sub() monitor.tsmiAbout.PerformClick(), Press("OK")))
        monitor.tsmiExit.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub ExitRemovesWallpaperAndBitmapWhenAsked()
        FreshSettings()
        Dim f = StartMain(ImageFolder("exit", New Size(8, 8), "a.png"))
        f.cmsUpdate.PerformClick()
        ' With DeleteWallpaper off, exiting keeps both the bitmap and the desktop wallpaper.
        Settings.Instance.DeleteWallpaper = False
        f.cmsExit.PerformClick()
        Assert.True(File.Exists(TempBmp))
        Assert.Equal(TempBmp, Wallpaper())

        Settings.Instance.DeleteWallpaper = True
        ' StartMain saves the changed setting for the new form. On exit, that form deletes the
        ' bitmap and clears the wallpaper by passing an empty path.
        f = StartMain()
        f.cmsExit.PerformClick()
        Assert.True(f.IsDisposed)
        Assert.False(File.Exists(TempBmp))
        Assert.Equal("", Wallpaper())
    End Sub

End Class
