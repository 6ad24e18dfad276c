Imports System.Reflection

Public Class SetupTests

    ''' <summary>
    ''' A dialog of any other type makes the cast throw, and Drive then closes that dialog and
    ''' rethrows with the captions seen so far.
    ''' </summary>
    Private Function Setup(ByVal d As Form) As dlgSetup
        Return DirectCast(d, dlgSetup)
    End Function

    <Fact>
    Public Sub SetupShowsSettingsAndOkSavesAndApplies()
        FreshSettings()
        Dim a = ImageFolder("setup-a", New Size(8, 8), "a.png")
        Dim b = ImageFolder("setup-b", New Size(8, 8), "b.png")
        ' These preset values differ from the defaults, so the dialog's first display can be
        ' checked against them.
        Settings.Instance.ChangeInterval = 20
        Settings.Instance.OrderIndex = 1
        Dim f = StartMain(a)
        Dim shown = "", colours As New List(Of String)
        Dim captions = Drive(Sub() f.cmsSetup.PerformClick(),
            Sub(d)
                With Setup(d)
                    ' This reads what the dialog shows before anything is changed. The expected
                    ' string below is folder a, interval 20, auto-change index 3 (set by
                    ' FreshSettings), order 1, Black, and the default time 10:00.
                    shown = String.Join("|", .lbFolder.Items(0), .udInterval.Value, .cbAutoChange.SelectedIndex, .cbOrder.SelectedIndex, .cbBackgroundColor.Text, .lbTime.Items(0))
                    colours.AddRange(.cbBackgroundColor.Items.Cast(Of String))
                    ' Every field is changed before OK is clicked, so the reload below checks that
                    ' each one is saved.
                    .lbFolder.Items.Add(b)
                    .chkSubFolder.Checked = True
                    .chkGIFFile.Checked = False
                    .cbAutoChange.SelectedIndex = 0
                    .udInterval.Value = 45
                    .lbTime.Items.Add("07:30")
                    .cbViewPattern.SelectedIndex = 1
                    .cbWidePattern.SelectedIndex = 2
                    .cbOrder.SelectedIndex = 2
                    .cbBackgroundColor.Text = "Red"
                    .btnOK.PerformClick()
                End With
            End Sub)
        ' Only one caption appears, so OK with a non-empty folder list asks nothing further.
        Assert.Equal({"設定"}, captions)
        Assert.Equal(a & "|20|3|1|Black|10:00", shown)

        ' Field reads private fields of frmMain by reflection, showing that the running form took
        ' the new folders and timer, not only the file.
        Dim applied = DirectCast(Field(f, "strFolderPath"), String())
        Dim timer = DirectCast(Field(f, "timer"), Timers.Timer)
        ' Clearing Instance and reading the file again proves that the values reached the binary
        ' file.
        Settings.Instance = Nothing
        Settings.LoadFromBinaryFile()
        With Settings.Instance
            Assert.Equal({a, b}, .FolderPath)
            Assert.Equal({"10:00", "07:30"}, .ChangeTime)
            Assert.Equal({True, False, 0, 45, 1, 2, 2}, New Object() { .CheckSubFolder, .GIFFile, .AutoChangeIndex, .ChangeInterval, .ViewPatternIndex, .WidePatternIndex, .OrderIndex})
            Assert.Equal("Red", .BackgroundColor.Name)
        End With
        Assert.Equal({a, b}, applied)
        ' Index 0 runs the timer by interval: 45 minutes × 60000 ms = 2,700,000 ms. The timer is
        ' stopped afterwards so that it cannot fire during later tests.
        Assert.Equal(45 * 60000, timer.Interval)
        Assert.True(timer.Enabled)
        timer.Stop()

        ' Colours by name: White, but no other white and nothing transparent; the chosen one
        ' reaches the desktop.
        Assert.Contains("White", colours)
        Assert.DoesNotContain("Transparent", colours)
        Assert.Equal({"White"}, colours.Where(Function(c) Color.FromName(c).ToArgb() = Color.White.ToArgb()))
        ' Only R, G and B are compared, so the alpha byte of the colour that is read back plays no
        ' part.
        Dim desktop = SystemColorChanger.GetBackgroundColor()
        Assert.Equal({255, 0, 0}, {CInt(desktop.R), CInt(desktop.G), CInt(desktop.B)})
        ' Black, whose value is zero, is read back with no error.
        SystemColorChanger.SetBackgroundColor(Color.Black)
        ' Running the read inside Drive with no steps turns any message box it raises into a test
        ' failure instead of a hang.
        Drive(Sub() desktop = SystemColorChanger.GetBackgroundColor())
        Assert.Equal(Color.Black.ToArgb(), desktop.ToArgb())
        f.Close()
    End Sub

    <Fact>
    Public Sub CancelAndAnEmptyFolderListLeaveTheFile()
        FreshSettings()
        Dim f = StartMain(ImageFolder("cancel", New Size(8, 8), "a.png"))
        ' The file's bytes are kept so that the end of the test can show that nothing was written.
        Dim before = File.ReadAllBytes(Settings.GetSettingPath())
        ' OK with an emptied folder list brings up a confirmation, answered with Cancel, which
        ' returns to the setup dialog; that dialog is then cancelled, so interval 99 is never
        ' saved.
        Dim captions = Drive(Sub() f.cmsSetup.PerformClick(),
            Sub(d)
                Setup(d).udInterval.Value = 99
                Setup(d).lbFolder.Items.Clear()
                Setup(d).btnOK.PerformClick()
            End Sub,
            Press("Cancel"),
            Press("キャンセル"))
        Assert.Equal({"設定", "確認", "設定"}, captions)
        Assert.Equal(before, File.ReadAllBytes(Settings.GetSettingPath()))
        f.Close()
    End Sub

    <Fact>
    Public Sub FolderListTakesDroppedFoldersOnceAndDeletesAfterAsking()
        FreshSettings()
        Dim a = ImageFolder("list-a", New Size(8, 8))
        Dim c = ImageFolder("list-c", New Size(8, 8))
        Dim f = StartMain(a)
        Dim listed = "", dropping = False
        Dim captions = Drive(Sub() f.cmsSetup.PerformClick(),
            Sub(d)
                Setup(d).tcSetup.SelectedTab = Setup(d).tpFolder
                dropping = Setup(d).lbFolder.AllowDrop
                ' The drop holds folder a, which is already listed, and the new folder c.
                Dim drop As New DataObject(DataFormats.FileDrop, New String() {a, c})
                ' OnDragDrop is protected on Control, so it is invoked by reflection to raise
                ' DragDrop without a real drag. Only c is added: had a been added twice, deleting
                ' index 0 later would leave "a|c", not c.
                GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Setup(d).lbFolder, {New DragEventArgs(drop, 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move)})
            End Sub,
            Press("OK"),
            Sub(d) Setup(d).btnFolderDelete.PerformClick(),
            Press("OK"),
            Sub(d)
                Setup(d).lbFolder.SelectedIndex = 0
                Setup(d).btnFolderDelete.PerformClick()
            End Sub,
            Press("OK"),
            Sub(d)
                listed = String.Join("|", Setup(d).lbFolder.Items.Cast(Of String))
                Setup(d).btnCancel.PerformClick()
            End Sub)
        Assert.Equal({"設定", "エラー", "設定", "選択エラー", "設定", "削除確認", "設定"}, captions)
        Assert.True(dropping)
        Assert.Equal(c, listed)
        f.Close()
    End Sub

    <Fact>
    Public Sub ChangeTimesAreCheckedAddedEditedAndDeleted()
        FreshSettings()
        Dim f = StartMain()
        Dim edited = "", times = ""
        ' Type builds a step that fills the input dialog's box and clicks its OK button.
        Dim Type = Function(text As String) As Action(Of Form)
                       Return Sub(d)
                                  DirectCast(d, dlgInput).txtInput.Text = text
                                  DirectCast(d, dlgInput).btnOK.PerformClick()
                              End Sub
                   End Function
        ' An empty box and 25:00 are both refused. "9:5" is accepted and stored as "09:05". Adding
        ' 10:00 fails because it is already listed by default. Editing 09:05 shows it in the box
        ' and replaces it with 07:30. Deleting 10:00 asks for confirmation first. Fourteen
        ' captions result.
        Dim captions = Drive(Sub() f.cmsSetup.PerformClick(),
            Sub(d)
                Setup(d).tcSetup.SelectedTab = Setup(d).tpChange
                Setup(d).cbAutoChange.SelectedIndex = 1
                Setup(d).btnTimeAdd.PerformClick()
            End Sub,
            Type(""), Press("OK"),
            Type("25:00"), Press("OK"),
            Type("9:5"),
            Sub(d) Setup(d).btnTimeAdd.PerformClick(),
            Type("10:00"), Press("OK"),
            Sub(d)
                Setup(d).lbTime.SelectedItem = "09:05"
                Setup(d).btnTimeEdit.PerformClick()
            End Sub,
            Sub(d)
                edited = DirectCast(d, dlgInput).txtInput.Text
                Type("7:30")(d)
            End Sub,
            Sub(d)
                Setup(d).lbTime.SelectedItem = "10:00"
                Setup(d).btnTimeDelete.PerformClick()
            End Sub,
            Press("OK"),
            Sub(d)
                times = String.Join("|", Setup(d).lbTime.Items.Cast(Of String))
                Setup(d).btnCancel.PerformClick()
            End Sub)
        Assert.Equal({"設定", "入力", "入力エラー", "入力", "入力エラー", "入力", "設定", "入力", "エラー", "設定", "入力", "設定", "削除確認", "設定"}, captions)
        Assert.Equal("09:05", edited)
        Assert.Equal("07:30", times)
        f.Close()
    End Sub

    <Fact>
    Public Sub StartupOptionMakesAndRemovesTheShortcut()
        FreshSettings()
        Dim f = StartMain()
        ' The shortcut is looked for in the user's Startup folder, under the product's name.
        Dim shortcut = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Startup), "壁CHAN.lnk")
        ' The option is ticked and then unticked; in each pass the OK click brings up one message
        ' box, which is answered with OK.
        For Each ticked In {True, False}
            Drive(Sub() f.cmsSetup.PerformClick(),
                Sub(d)
                    Setup(d).chkStartupFlag.Checked = ticked
                    Setup(d).btnOK.PerformClick()
                End Sub,
                Press("OK"))
            Assert.Equal(ticked, File.Exists(shortcut))
            ' WshShortcut.Save writes TargetPath to the file as plain text, so the file's contents
            ' end with the executable's name.
            If ticked Then Assert.EndsWith("壁CHAN.exe", File.ReadAllText(shortcut))
        Next
        f.Close()
    End Sub

End Class
