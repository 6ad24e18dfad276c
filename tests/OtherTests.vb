Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary

Public Class OtherTests

    <Fact>
    Public Sub HelpErrorIsShownAndTheProgramGoesOn()
        FreshSettings()
        Dim f = StartMain()
        ' PATH is saved here so the Finally block can put it back even when Drive throws; later
        ' tests in the same process use the restored value.
        Dim path = Environment.GetEnvironmentVariable("PATH")
        ' No program on the path can open the help page.
        Environment.SetEnvironmentVariable("PATH", IO.Path.Combine(IO.Path.GetTempPath(), "no-programs"))
        Dim captions As List(Of String)
        Try
            ' Drive clicks the help item and answers the one message box that comes up with OK, so
            ' Assert.Single checks that the failure was reported once and nothing else was modal.
            captions = Drive(Sub() f.cmsHelp.PerformClick(), Press("OK"))
        Finally
            Environment.SetEnvironmentVariable("PATH", path)
        End Try
        Assert.Single(captions)
        Assert.False(f.IsDisposed)
        f.Close()
    End Sub

    <Fact>
    Public Sub AboutShowsProductAndUserAndOpensRegistration()
        FreshSettings()
        Settings.Instance.UserID = "user"
        Dim f = StartMain()
        Dim shown = "", withIcon = False
        ' The first step reads the About dialog's labels and then clicks its user-entry button,
        ' which opens a second dialog answered with the cancel button. The About dialog then comes
        ' back and is closed with OK, giving three captions in all.
        Dim captions = Drive(Sub() f.cmsAbout.PerformClick(),
            Sub(d)
                With DirectCast(d, dlgAbout)
                    shown = String.Join("|", .lblProductName.Text, .lblVersion.Text, .lblCompanyName.Text, .lblCopyright.Text, .txtURL.Text, .txtUserID.Text)
                    withIcon = .pbIcon.Image IsNot Nothing
                    .btnUserEntry.PerformClick()
                End With
            End Sub,
            Press("キャンセル"),
            Press("OK"))
        Assert.Equal({"バージョン情報", "ユーザー登録", "バージョン情報"}, captions)
        Assert.Equal("壁CHAN|Ver.  1.00|SampleVendor|Copyright (C) SampleVendor|http://www.sample-vendor.example/|user", shown)
        Assert.True(withIcon)
        f.Close()
    End Sub

    <Fact>
    Public Sub BinaryFormKeepsEveryValueAndTakesNoOtherType()
        FreshSettings()
        Dim changed As New Settings()
        ' Each writable, non-indexed property except Instance gets a value unlike its default,
        ' chosen by type: a string gets its own name, an integer the name's length, a boolean is
        ' flipped, a string array becomes {name, "x"} and a Color becomes Red. For example, UserID
        ' becomes "UserID". A property of any other type keeps its default.
        For Each p In GetType(Settings).GetProperties().Where(Function(x) x.CanWrite AndAlso x.GetIndexParameters().Length = 0 AndAlso x.Name <> "Instance")
            Dim value = p.GetValue(changed)
            If TypeOf value Is String Then p.SetValue(changed, p.Name)
            If TypeOf value Is Integer Then p.SetValue(changed, p.Name.Length)
            If TypeOf value Is Boolean Then p.SetValue(changed, Not CBool(value))
            If TypeOf value Is String() Then p.SetValue(changed, New String() {p.Name, "x"})
            If TypeOf value Is Color Then p.SetValue(changed, Color.Red)
        Next
        Settings.Instance = changed
        Settings.SaveToBinaryFile()
        Settings.Instance = Nothing
        Settings.LoadFromBinaryFile()
        ' This compares every public property except Instance, read-only ones included, between
        ' the instance that was written and the one that was loaded.
        For Each p In GetType(Settings).GetProperties().Where(Function(x) x.Name <> "Instance")
            Assert.Equal(p.GetValue(changed), p.GetValue(Settings.Instance))
        Next

        Dim loaded = Settings.Instance
        ' This overwrites the settings file with a well-formed BinaryFormatter stream of an
        ' ArrayList rather than a Settings. Loading must throw SerializationException and leave
        ' the instance loaded before it in place, which Assert.Same checks.
        Using fs As New FileStream(Settings.GetSettingPath(), FileMode.Create)
            Dim bf As New BinaryFormatter()
            bf.Serialize(fs, New ArrayList From {"x"})
        End Using
        Assert.Throws(Of SerializationException)(Sub() Settings.LoadFromBinaryFile())
        Assert.Same(loaded, Settings.Instance)
    End Sub

    <Fact>
    Public Sub XmlFormLoadsAndRenewWritesDefaults()
        FreshSettings()
        Settings.Instance.ChangeTime = {"07:30", "21:00"}
        Settings.Instance.UserID = "user"
        Settings.Instance.BackgroundColor = Color.Red
        Settings.SaveToXmlFile()
        Settings.Instance = Nothing
        Settings.LoadFromXmlFile()
        Assert.Equal({"07:30", "21:00"}, Settings.Instance.ChangeTime)
        Assert.Equal("user", Settings.Instance.UserID)
        Assert.Equal(Color.Red, Settings.Instance.BackgroundColor)

        ' After RenewSettings, reading the binary file gives the default values (an empty UserID
        ' and ChangeTime {"10:00"}), so RenewSettings writes the defaults to that file.
        Settings.RenewSettings()
        Settings.Instance = Nothing
        Settings.LoadFromBinaryFile()
        Assert.Equal("", Settings.Instance.UserID)
        Assert.Equal({"10:00"}, Settings.Instance.ChangeTime)
    End Sub

End Class
