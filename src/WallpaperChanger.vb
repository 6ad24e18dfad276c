Imports Microsoft.Win32

''' <summary>
''' Sets and removes the desktop wallpaper. The placement goes to HKCU\Control Panel\Desktop before
''' the wallpaper itself is set, so the desktop reads it with the new image.
''' </summary>
Public Class WallpaperChanger
    Private Const SPI_SETDESKWALLPAPER As Integer = 20
    Private Const SPIF_UPDATEINIFILE As Integer = &H1
    Private Const SPIF_SENDWININICHANGE As Integer = &H2

    Public Shared Sub SetWallpaper(ByVal strPath As String, ByVal Location As WallpaperLocation)
        Dim key As RegistryKey = Registry.CurrentUser.CreateSubKey("Control Panel\Desktop")
        ' Center is style 0 without tiling, Fill tiles the image and Stretch is style 2.
        Select Case Location
            Case WallpaperLocation.Center
                key.SetValue("WallpaperStyle", "0")
                key.SetValue("TileWallpaper", "0")
            Case WallpaperLocation.Fill
                key.SetValue("WallpaperStyle", "0")
                key.SetValue("TileWallpaper", "1")
            Case WallpaperLocation.Stretch
                key.SetValue("WallpaperStyle", "2")
                key.SetValue("TileWallpaper", "0")
        End Select
        key.Close()

        SystemParametersInfo(SPI_SETDESKWALLPAPER, 0, strPath, SPIF_UPDATEINIFILE Or SPIF_SENDWININICHANGE)
    End Sub

    Public Shared Sub RemoveWallpaper()
        SystemParametersInfo(SPI_SETDESKWALLPAPER, 0, "", SPIF_UPDATEINIFILE Or SPIF_SENDWININICHANGE)
    End Sub

    Private Declare Function SystemParametersInfo Lib "User32.dll" _
        Alias "SystemParametersInfoA" (ByVal uAction As Integer, _
        ByVal uParam As Integer, ByVal lpvParam As String, _
        ByVal fuWinIni As Integer) As Integer

End Class
