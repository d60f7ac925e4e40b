Imports Setting

''' <summary>
''' Tests of Manager's save and load; SystemFile, KeyFile, LoadSystem and LoadKey come from the
''' inherited SettingsFolder.
''' </summary>
Public Class ManagerTests
    Inherits SettingsFolder

    <Fact> Public Sub SavedSettingsAndKeyLoadBackAndTheFormerFileIsKeptAsBak()
        Dim system As New SystemParameter With {.Revision = 1}
        system.TaskTray.Icon.Title = "first"
        Manager.SettingsSave(SystemFile, system, False, "bak")
        system.TaskTray.Icon.Title = "second"
        system.LaunchMenu.Classify.FileItemColor.Color = Color.FromArgb(10, 20, 30, 40)
        Manager.SettingsSave(SystemFile, system, False, "bak")
        ' The key file is saved with True as the third argument, where the system file uses False;
        ' the test only checks that the dial, the password and Exists read back.
        Manager.SettingsSave(KeyFile, New KeyParameter With {.Revision = 1, .Dial = "↑↓", .Password = "pw"}, True, "bak")

        Dim loaded As SystemParameter = LoadSystem()
        Assert.Equal("second", loaded.TaskTray.Icon.Title)
        ' Both sides are compared as ToArgb integers, so only the 32-bit value counts and not how
        ' each Color was built.
        Assert.Equal(Color.FromArgb(10, 20, 30, 40).ToArgb(), loaded.LaunchMenu.Classify.FileItemColor.Color.ToArgb())
        ' The backup still holds the first title under its XML element name 表題.
        Assert.Contains("表題=""first""", IO.File.ReadAllText(SystemFile + ".bak"))
        Dim key As KeyParameter = LoadKey()
        Assert.Equal({"↑↓", "pw"}, {key.Dial, key.Password})
        Assert.True(key.Exists)
    End Sub

    <Fact> Public Sub AMissingFileGivesDefaultsAtTheCurrentRevision()
        Dim system As SystemParameter = Nothing
        ' A missing file gives an empty string instead of an exception, and the ByRef argument,
        ' passed as Nothing, comes back filled with defaults at NOW_REVISION.
        Assert.Equal("", Manager.SettingsLoad(SystemFile, system))
        Assert.Equal(SystemParameter.NOW_REVISION, system.Revision)
        Dim key As KeyParameter = LoadKey()
        Assert.Equal(KeyParameter.NOW_REVISION, key.Revision)
        ' Exists is False for defaults and True after a saved key was loaded.
        Assert.False(key.Exists)
    End Sub

    <Fact> Public Sub AnUnreadableFileThrows()
        IO.File.WriteAllText(SystemFile, "not xml")
        Dim system As New SystemParameter
        ' ThrowsAny passes for InvalidOperationException or any subclass, which is what loading
        ' non-XML text must raise.
        Assert.ThrowsAny(Of InvalidOperationException)(Function() Manager.SettingsLoad(SystemFile, system))
    End Sub

    ''' <summary>
    ''' Each case pairs a change to a fresh SystemParameter with the text SettingsLoad should
    ''' return: the element path of the bad value, with "//" ending each name and "+" marking depth,
    ''' or "" when the value is accepted. Icon scale 0 and 65 are rejected, while MaximumIconScale
    ''' itself passes.
    ''' </summary>
    Public Shared ReadOnly Property FatalValues As TheoryData(Of Action(Of SystemParameter), String)
        Get
            Return New TheoryData(Of Action(Of SystemParameter), String) From {
                {Sub(p) p.LaunchMenu.MenuBuild.RecursiveCallMax = -1, "ランチメニュー//+構築//++再帰呼出限界深度//"},
                {Sub(p) p.LaunchMenu.IconImageScale = 0, "ランチメニュー//+アイコン画像寸//"},
                {Sub(p) p.LaunchMenu.IconImageScale = 65, "ランチメニュー//+アイコン画像寸//"},
                {Sub(p) p.SecretMenu.MouseWheel.RollSeparateTime = 0, "裏メニュー//+マウスホイール//++回転分離閾時間//"},
                {Sub(p) p.LaunchMenu.IconImageScale = SystemParameter.LaunchMenuParameter.MaximumIconScale, ""}}
        End Get
    End Property

    <Theory, MemberData(NameOf(FatalValues))>
    Public Sub ValuesThatBreakTheConsoleAreNamed(change As Action(Of SystemParameter), expected As String)
        Dim system As New SystemParameter
        change(system)
        ' The value goes through a real file, so the check runs on load and not on the object in
        ' memory.
        Manager.SettingsSave(SystemFile, system, False, "bak")
        Dim loaded As SystemParameter = Nothing
        Assert.Equal(expected, Manager.SettingsLoad(SystemFile, loaded))
    End Sub
End Class
