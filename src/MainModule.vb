' Shared helpers and global state for the tray application. Notice holds the tray icon that
' frmMain creates and disposes, and strDataPath is the per-user folder that frmMain sets at load.
' frmMain calls KeyCheck, LoadHelp and GetImageSize, and the helpers take their choices from
' Settings.Instance.
Option Explicit On
Imports System.ComponentModel
Imports System.Drawing.Imaging
Module MainModule
    Public Notice As NotifyIcon
    Public strDataPath As String

    Public Sub LoadHelp()
        Const ERROR_FILE_NOT_FOUND_OR_NOTASSOCIATEDWITH As Integer = &H80004005
        Try
            ' Only Win32Exception is caught, so the user sees the system's message when the page
            ' cannot be opened; any other exception reaches the caller.
            System.Diagnostics.Process.Start("http://help.example/WC/Help/Help.html")
        Catch ex As System.ComponentModel.Win32Exception When ex.ErrorCode = ERROR_FILE_NOT_FOUND_OR_NOTASSOCIATEDWITH
            MessageBox.Show(ex.Message)
        Catch ex As ComponentModel.Win32Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Function IsInteger(ByVal buf As String) As Boolean
        ' In Visual Basic, Nothing compares equal to "", so it returns False as well. Otherwise
        ' every character must be an ASCII digit: "007" passes, while "-5" and "1.5" fail.
        If buf = "" Then Return False
        Dim i As Integer
        For i = 0 To buf.Length - 1
            If Not System.Text.RegularExpressions.Regex.IsMatch(buf.Substring(i, 1), "[0-9]") Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' For "U" the stored user ID and licence key are checked; an empty ID or key fails without asking
    ''' the key check.
    ''' </summary>
    Public Function KeyCheck(ByVal strType As String) As Boolean
        If strType <> "U" Then Return False
        If Settings.Instance.UserID = "" Or Settings.Instance.UserKey = "" Then Return False
        Return LicenceServer.CheckKey(strType, Settings.Instance.UserID, Settings.Instance.UserKey)
    End Function

    Public Sub SetStartup()
        Dim strStartupPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Startup)
        Dim strShortcutName As String = My.Application.Info.ProductName & ".lnk"
        Dim strExeName As String = My.Application.Info.ProductName & ".exe"
        ' When StartupFlag is set, a product-named shortcut is written into the user's Startup
        ' folder, pointing at the product-named executable in this application's folder; otherwise
        ' any such shortcut is deleted.
        If Settings.Instance.StartupFlag Then
            Dim objWShell As Object = CreateObject("WScript.Shell")
            Dim strBaseDir As String = Application.StartupPath
            Dim objShortcut As Object = objWShell.CreateShortcut(System.IO.Path.Combine(strStartupPath, strShortcutName))
            objShortcut.targetpath = System.IO.Path.Combine(strBaseDir, strExeName)
            objShortcut.save()
        Else
            If System.IO.File.Exists(System.IO.Path.Combine(strStartupPath, strShortcutName)) Then
                System.IO.File.Delete(System.IO.Path.Combine(strStartupPath, strShortcutName))
            End If
        End If
    End Sub

    Public Function GetImageSize(ByVal img As Image, ByVal szScreen As Size) As Size
        Dim Width As Integer = szScreen.Width
        Dim Height As Integer = szScreen.Height

        ' Outside Stretch the image keeps its own size. In Stretch, WidePatternIndex 1 fits the
        ' image inside the screen and 2 covers the screen, both keeping proportion; any other
        ' value takes the screen size. For a 1000x1000 image on 1920x1080, 1 gives 1080x1080 and 2
        ' gives 1920x1920.
        If Settings.Instance.ViewPatternIndex <> WallpaperLocation.Stretch Then
            Width = img.Width
            Height = img.Height
        Else
            If Settings.Instance.WidePatternIndex = 1 Then
                ' Cross-multiplying compares the aspect ratios without dividing; it is true when
                ' the image is relatively taller than the screen.
                If img.Height * Width > img.Width * Height Then
                    Width = CInt(img.Width * Height / img.Height)
                Else
                    Height = CInt(img.Height * Width / img.Width)
                End If
            ElseIf Settings.Instance.WidePatternIndex = 2 Then
                If img.Height * Width > img.Width * Height Then
                    Height = CInt(img.Height * Width / img.Width)
                Else
                    Width = CInt(img.Width * Height / img.Height)
                End If
            End If
        End If
        Return New Size(Width, Height)
    End Function
End Module
