''' <summary>
''' Stand-in for the Windows shell's scripting object (ProgId WScript.Shell), which needs COM. It
''' holds only what MainModule.SetStartup calls: a shortcut whose Save writes its target path as
''' text to the shortcut's file.
''' </summary>
<System.Runtime.InteropServices.ProgId("WScript.Shell")> _
Public Class WScriptShell

    Public Function CreateShortcut(ByVal strPath As String) As WshShortcut
        Return New WshShortcut(strPath)
    End Function

End Class

Public Class WshShortcut
    Private ReadOnly strPath As String

    Public Sub New(ByVal strPath As String)
        Me.strPath = strPath
    End Sub

    Public Property TargetPath() As String = ""

    Public Sub Save()
        IO.File.WriteAllText(strPath, TargetPath)
    End Sub

End Class
