''' <summary>
''' Three ways an image can be placed: centered, filled or stretched.
''' </summary>
Public Enum WallpaperLocation
    Center
    Fill
    Stretch
End Enum
