Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' frmMain as the tests start it: behind the licence check, since Shown, which holds it, is not
''' raised. Load and everything after the check run as in the program.
''' </summary>
Friend Class TestMain
    Inherits frmMain

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
    End Sub
End Class

Friend Module TestSupport

    ''' <summary>
    ''' Mono posts the quit of Application.Exit to the thread that first used the display. That thread
    ''' is this one, which only pumps messages, so no test's message loop is ended by it. It also
    ''' closes a dialog that no test has closed in ten seconds, so a failing test never waits.
    ''' </summary>
    Sub New()
        Dim ready As New Threading.ManualResetEvent(False)
        Dim pump As New Threading.Thread(
            Sub()
                Dim waiting As New List(Of Form)
                Dim watchdog As New Timer With {.Interval = 10000}
                AddHandler watchdog.Tick,
                    Sub()
                        Try
                            Dim open = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso f.Visible).ToList()
                            For Each f In open.Intersect(waiting)
                                f.BeginInvoke(New MethodInvoker(AddressOf f.Close))
                            Next
                            waiting = open
                        Catch ex As InvalidOperationException
                            ' The forms of the test's thread changed while they were read; look again next time.
                        End Try
                    End Sub
                watchdog.Start()
                ready.Set()
                Do
                    Application.Run()
                Loop
            End Sub)
        pump.IsBackground = True
        pump.Start()
        ready.WaitOne()
    End Sub

    Friend ReadOnly TempBmp As String = Path.Combine(Path.GetTempPath(), "KABECHAN.bmp")
    ''' <summary>The data folder that frmMain's Load takes, from the program's company and product.</summary>
    Friend ReadOnly DataPath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "SampleVendor\壁CHAN")

    ''' <summary>The wallpaper that the desktop (the User32 stand-in) was told last.</summary>
    Friend Function Wallpaper() As String
        Dim buffer As New Text.StringBuilder(4096)
        SystemParametersInfo(&H73, buffer.Capacity, buffer, 0)
        Return buffer.ToString()
    End Function

    Private Declare Function SystemParametersInfo Lib "User32.dll" Alias "SystemParametersInfoA" _
        (ByVal uAction As Integer, ByVal uParam As Integer, ByVal lpvParam As Text.StringBuilder, ByVal fuWinIni As Integer) As Integer

    ''' <summary>Fresh default settings, but for no timer, in the data folder.</summary>
    Friend Sub FreshSettings()
        strDataPath = DataPath
        Directory.CreateDirectory(strDataPath)
        Settings.Instance = New Settings()
        Settings.Instance.AutoChangeIndex = 3
        Settings.SaveToBinaryFile()
    End Sub

    ''' <summary>A new folder holding one image of the given size for each name.</summary>
    Friend Function ImageFolder(ByVal name As String, ByVal size As Size, ParamArray files() As String) As String
        Dim dir = Path.Combine(Path.GetTempPath(), "chan-img", name)
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        Directory.CreateDirectory(dir)
        For Each f In files
            Using bmp As New Bitmap(size.Width, size.Height)
                bmp.Save(Path.Combine(dir, f), If(f.EndsWith(".bmp"), Imaging.ImageFormat.Bmp, Imaging.ImageFormat.Png))
            End Using
        Next
        Return dir
    End Function

    ''' <summary>Starts the main form on settings with these folders, as the program loads it.</summary>
    Friend Function StartMain(ParamArray folders() As String) As TestMain
        If folders.Length > 0 Then Settings.Instance.FolderPath = folders
        Settings.SaveToBinaryFile()
        Dim f As New TestMain
        f.Show()
        Return f
    End Function

    Friend Function Field(ByVal obj As Object, ByVal name As String) As Object
        Return GetType(frmMain).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(obj)
    End Function

    Friend Function CallPrivate(ByVal obj As Object, ByVal name As String) As Object
        Return GetType(frmMain).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(obj, Nothing)
    End Function

    ''' <summary>
    ''' Runs action while a timer hands each modal form that comes up (the newest first) to the next
    ''' step, so no dialog or message box waits for a person; one that comes up with no step left,
    ''' or whose step fails, is closed. Returns the captions handed on. A step runs posted, outside
    ''' the tick, so that the timer goes on ticking in a dialog that the step opens.
    ''' </summary>
    Friend Function Drive(ByVal action As Action, ParamArray steps() As Action(Of Form)) As List(Of String)
        Dim captions As New List(Of String)
        Dim failure As Exception = Nothing
        Dim posted = False
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Dim dialog = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                If posted OrElse dialog Is Nothing Then Return
                captions.Add(dialog.Text)
                Dim index = captions.Count - 1
                posted = True
                dialog.BeginInvoke(Sub()
                                       posted = False
                                       Try
                                           If index >= steps.Length Then Throw New InvalidOperationException("no step for " & dialog.Text)
                                           steps(index)(dialog)
                                       Catch ex As Exception
                                           If failure Is Nothing Then failure = ex
                                           dialog.Close()
                                       End Try
                                   End Sub)
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        If failure IsNot Nothing Then Throw New Exception(String.Join(" > ", captions), failure)
        Return captions
    End Function

    ''' <summary>A step that clicks the button whose text starts with text.</summary>
    Friend Function Press(ByVal text As String) As Action(Of Form)
        Return Sub(f) FindButton(f, text).PerformClick()
    End Function

    Private Function FindButton(ByVal parent As Control, ByVal text As String) As Button
        For Each c As Control In parent.Controls
            If TypeOf c Is Button AndAlso c.Text.StartsWith(text) Then Return DirectCast(c, Button)
            Dim inner = FindButton(c, text)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function
End Module
