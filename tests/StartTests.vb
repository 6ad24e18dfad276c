''' <summary>
''' Covers the first start and the licence gate. With no data folder, showing the main form sets the
''' data path and writes a settings file; a file saved under another SoftwareID is replaced by
''' defaults on the next load. The licence check refuses keys, and at a real start its dialog
''' returns after each error until Cancel ends the program without keeping a key.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub LoadWritesDefaultsAndRenewsAnotherSoftwareID()
        If Directory.Exists(DataPath) Then Directory.Delete(DataPath, True)
        Settings.Instance = New Settings()
        Dim f As New TestMain
        f.Show()
        Assert.Equal(DataPath, strDataPath)
        Assert.True(File.Exists(Settings.GetSettingPath()))
        f.Close()

        Settings.Instance.SoftwareID = 99
        Settings.Instance.ChangeInterval = 5
        Settings.SaveToBinaryFile()
        Settings.Instance = New Settings()
        f = New TestMain
        f.Show()
        Settings.LoadFromBinaryFile()
        ' 26 and 30 are the defaults written in place of the saved 99 and 5.
        Assert.Equal(26, Settings.Instance.SoftwareID)
        Assert.Equal(30, Settings.Instance.ChangeInterval)
        f.Close()
    End Sub

    <Fact>
    Public Sub LicenceKeyIsRefused()
        FreshSettings()
        Assert.False(KeyCheck("U"))
        Settings.Instance.UserID = "user"
        Settings.Instance.UserKey = "1234-5678"
        Assert.False(KeyCheck("U"))

        ' At start the refused check opens the dialog, which refuses an empty box and a typed key;
        ' Cancel ends the program.
        FreshSettings()
        Dim f As New frmMain
        Dim Type = Sub(d As Form)
                       DirectCast(d, dlgLicenceKey).txtUserID.Text = "user"
                       DirectCast(d, dlgLicenceKey).txtLicenceKey.Text = "1234-5678"
                       DirectCast(d, dlgLicenceKey).btnOK.PerformClick()
                   End Sub
        ' Only a plain frmMain raises Shown, which runs the licence check. DoEvents lets that
        ' check run while Drive answers each dialog.
        Dim captions = Drive(Sub()
                                 f.Show()
                                 Application.DoEvents()
                             End Sub,
            Press("OK"), Press("OK"), Type, Press("OK"), Press("キャンセル"))
        Assert.Equal({"ユーザー登録", "入力エラー", "ユーザー登録", "認証エラー", "ユーザー登録"}, captions)
        Assert.True(f.IsDisposed)
        ' The refused key was taken back, so UserKey stays empty.
        Assert.Equal("", Settings.Instance.UserKey)
    End Sub

End Class
