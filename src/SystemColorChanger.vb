Imports Microsoft.VisualBasic
Imports System
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Public Class SystemColorChanger
    Public Shared Sub SetBackgroundColor(ByVal tempColor As Color)
        Dim nChanges As Integer = 1
        Dim lpSysColor As New Integer
        Dim lpColorValues As New Integer

        Dim result As Integer
        lpSysColor = 1
        ' RGB packs red in the low byte, then green, then blue; for example (255,128,0) gives 255
        ' + 128*256 = 33023.
        lpColorValues = RGB(tempColor.R, tempColor.G, tempColor.B)

        ' The ByRef integers stand in for one-element arrays, which holds only while nChanges is
        ' 1; zero means failure.
        result = SetSysColors(nChanges, lpSysColor, lpColorValues)
        If result = 0 Then
            MessageBox.Show("デスクトップの背景色を設定できませんでした。", _
                "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Public Shared Function GetBackgroundColor() As Color
        Dim result As Integer
        Dim tempColor As Color
        result = GetSysColor(1)
        ' Zero is black as well; only an index with no brush is an error.
        If result = 0 AndAlso GetSysColorBrush(1) = IntPtr.Zero Then
            MessageBox.Show("デスクトップの背景色を取得できませんでした。", _
                "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Nothing on a Color structure yields Color.Empty, so callers can test IsEmpty.
            Return Nothing
        End If
        Try
            ' Unpacks the same layout, so 33023 yields red 255, green 128, blue 0.
            tempColor = Color.FromArgb(result And &HFF, _
                (result And &HFF00) >> 8, (result And &HFF0000) >> 16)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
        Return tempColor
    End Function

    Private Declare Function SetSysColors Lib "User32.dll" _
        Alias "SetSysColors" (ByVal nChanges As Integer, _
        ByRef lpSysColor As Integer, ByRef lpColorValues As Integer) _
        As Integer

    Private Declare Function GetSysColor Lib "User32.dll" _
        Alias "GetSysColor" (ByVal nIndex As Integer) As Integer

    Private Declare Function GetSysColorBrush Lib "User32.dll" _
        Alias "GetSysColorBrush" (ByVal nIndex As Integer) As IntPtr

End Class
