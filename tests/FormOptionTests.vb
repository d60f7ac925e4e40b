Imports Setting
Imports SettingConsole.KeyInputBox

''' <summary>
''' Each test gets fresh temporary settings files and defaults from SettingsFolder, and drives the
''' console as a user would. Message boxes and key dialogs are answered through WhileDialogs.
''' </summary>
Public Class FormOptionTests
    Inherits SettingsFolder

    ''' <summary>
    ''' Each helper call replaces this list rather than appending to it, so assertions see only the
    ''' dialogs from the latest action.
    ''' </summary>
    Private Messages As List(Of String)

    ''' <summary>
    ''' Opens the console as Program.Main does, answering its message boxes with OK.
    ''' </summary>
    Private Function Open() As FormOption
        Dim form As New FormOption
        ' Message boxes raised while the form is being shown are answered with OK and recorded.
        Messages = WhileDialogs(Reply(DialogResult.OK), Sub() form.Show())
        Return form
    End Function

    Private Sub Click(button As Button, Optional answer As Action(Of Form) = Nothing)
        ' A caller's answer replaces the default OK, for example Reply(Cancel) to decline a
        ' confirmation or EnterKey to fill a key dialog.
        Messages = WhileDialogs(If(answer, Reply(DialogResult.OK)), Sub() button.PerformClick())
    End Sub

    Private Sub Save(change As Action(Of SystemParameter))
        ' Starts from defaults stamped with the current revision, so only the changed value
        ' differs from a fresh file.
        Dim system As New SystemParameter With {.Revision = SystemParameter.NOW_REVISION}
        change(system)
        ' Writes straight to the test's system file. The .bak extension is the backup name the
        ' save tests look for.
        Manager.SettingsSave(SystemFile, system, False, "bak")
    End Sub

    Private Sub SaveKey(password As String)
        ' The key file is saved hidden, so a later save of it goes through SettingsSave's
        ' move-before-write path.
        Manager.SettingsSave(KeyFile, New KeyParameter With {.Revision = KeyParameter.NOW_REVISION, .Password = password}, True, "bak")
    End Sub

    Private Shared Function EnterKey(dialDelta As Integer, password As String) As Action(Of Form)
        Return Sub(f)
                   Dim box As FormKey = DirectCast(f, FormKey)
                   ' A zero delta leaves the dial empty, for keys that have only a password.
                   If dialDelta <> 0 Then Wheel(box.dbtnDial, dialDelta)
                   box.txtPassword.Text = password
                   box.btnOK.PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Answers message boxes with OK and cancels the console once it shows.
    ''' </summary>
    Private Shared Sub OKThenCancel(f As Form)
        Dim console As FormOption = TryCast(f, FormOption)
        ' Any other form is treated as a message box and closed with OK. The console itself is
        ' dismissed with its Cancel button so that Main can return.
        If console Is Nothing Then f.DialogResult = DialogResult.OK Else console.btnCancel.PerformClick()
    End Sub

    ''' <summary>
    ''' Runs Program.Main once the mutexes of earlier runs in this process are finalized, as they
    ''' would be with their processes.
    ''' </summary>
    Private Function RunMain(answer As Action(Of Form)) As Integer
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Dim code As Integer
        ' Main blocks while its form is shown, so the console and its message boxes are answered
        ' from the timer.
        Messages = WhileDialogs(answer, Sub() code = Program.Main())
        Return code
    End Function

    <Fact> Public Sub MainShowsTheDirectStartNoticeThenTheSavedSettingsAndCancelReturnsZero()
        Save(Sub(p) p.TaskTray.Icon.Title = "saved")
        ' With no arguments, Main is expected to show the direct-start notice first, which must
        ' mention restarting.
        SetCommandLine()
        Dim shown As String = Nothing
        Dim code As Integer = RunMain(
            Sub(f)
                ' Records the title field and the tab count together, so "saved5" means the saved
                ' title and five tabs.
                If TypeOf f Is FormOption Then shown = DirectCast(f, FormOption).txtTitle.Text & DirectCast(f, FormOption).TabControl1.TabCount
                OKThenCancel(f)
            End Sub)
        Assert.Contains("再起動", Messages(0))
        Assert.Equal("saved5", shown)
        Assert.Equal(0, code)
    End Sub

    <Fact> Public Sub ASecondCopyWarnsAndReturnsMinusOne()
        ' Holding the mutex named after the product makes Main find another running copy.
        Using held As New Threading.Mutex(True, SettingConsole.My.MyProject.Application.Info.ProductName)
            Dim code As Integer = RunMain(AddressOf OKThenCancel)
            ' The warning is the only dialog; the console never opens.
            Assert.Equal({"既に起動しています。"}, Messages)
            Assert.Equal(-1, code)
        End Using
    End Sub

    <Fact> Public Sub SwitchesSetTheCaptionAndShowApplyAndLockBreak()
        ' -title sets the caption, while -modified and /lockbreak are expected to show the Apply
        ' and lock-break buttons.
        SetCommandLine("-title", "NAME", "-modified", "/lockbreak")
        Dim form As FormOption = Open()
        Assert.Equal("設定コンソール - NAME", form.Text)
        Assert.Contains("[適用]", Messages.Single())
        Assert.True(form.btnApply.Visible)
        Assert.True(form.btnLockBreak.Visible)
        Assert.Same(form.tabConsole, form.TabControl1.SelectedTab)
        form.btnApply.PerformClick()
        Assert.Equal(Program.ExitCodeID.Apply, Program.ExitCode)
    End Sub

    <Fact> Public Sub AnUnreadableFileIsReportedAndTheDefaultsShown()
        ' Text that is not XML makes deserialization throw. The console is expected to report the
        ' exception and still show defaults.
        IO.File.WriteAllText(SystemFile, "not xml")
        Dim form As FormOption = Open()
        Assert.Contains("例外", Messages.Single())
        Assert.True(form.Visible)
        ' A single space and 1000 are the defaults expected for the title and the hover time.
        Assert.Equal({" ", "1000"}, {form.txtTitle.Text, form.staHover.Time.ToString()})
    End Sub

    <Fact> Public Sub ValuesThatBreakTheConsoleAreListedAndMainReturnsMinusTwo()
        ' A negative recursion depth is one of the values SettingsLoad lists as breaking the
        ' console.
        Save(Sub(p) p.LaunchMenu.MenuBuild.RecursiveCallMax = -1)
        Dim code As Integer = RunMain(AddressOf OKThenCancel)
        ' SettingsLoad's "//" and "+" marks are expected to appear in the message as line breaks
        ' and tabs.
        Assert.Contains("ランチメニュー" & vbCrLf & vbTab & "構築" & vbCrLf & vbTab & vbTab & "再帰呼出限界深度", Messages.Single())
        Assert.Equal(Program.ExitCodeID.PrameterError, CType(code, Program.ExitCodeID))
    End Sub

    <Fact> Public Sub TheTaskTrayTabShowsTheIconTitleAndTimers()
        Save(Sub(p)
                 p.TaskTray.Icon.Type = SystemParameter.TaskTrayParameter.IconParameter.Types.Rocket
                 p.TaskTray.Icon.Title = "tray"
                 p.TaskTray.HoverPopupper.Time = 0
                 p.TaskTray.AutoCloser.Time = 3000
                 p.TaskTray.AutoCloser.AdjustStep = 100
                 p.TaskTray.AutoCloser.ActiveColor.Color = Color.FromArgb(64, 1, 2, 3)
             End Sub)
        Dim form As FormOption = Open()
        Assert.Equal({"打ち上げ", "tray"}, {form.cmbIcon.Text, form.txtTitle.Text})
        Assert.NotNull(form.picImage.Image)
        Assert.Equal(63, form.txtTitle.MaxLength)
        ' A hover time of 0 shows the adjuster's status label.
        Assert.True(form.staHover.lblStatus.Visible)
        ' The unit label must sit between the time panel and the interval field.
        Assert.InRange(form.staHover.lblUnit1.Left, form.staHover.Panel1.Right, form.staHover.nudInterval.Left)
        Assert.Equal({3000, 100}, {form.staClose.Time, form.staClose.Interval})
        ' Alpha 64 survives the load into the colour box.
        Assert.Equal(Color.FromArgb(64, 1, 2, 3).ToArgb(), form.cbxClose.Color.ToArgb())
        ' Index 1 is expected to save as Rise.
        form.cmbIcon.SelectedIndex = 1
        form.btnOK.PerformClick()
        Assert.Equal(SystemParameter.TaskTrayParameter.IconParameter.Types.Rise, LoadSystem().TaskTray.Icon.Type)
    End Sub

    <Fact> Public Sub APickedColourJoinsTheRecentColoursOfItsOwnHalf()
        Dim form As FormOption = Open()
        form.cbxClose.Color = Color.FromArgb(10, 20, 30, 40)
        Dim before As Integer() = form.cbxClose.Collections.ToArray()
        WhileDialogs(Reply(DialogResult.OK), Sub() form.cbxClose.btnPicker.PerformClick())
        Dim after As Integer() = form.cbxClose.Collections
        ' After the pick, the picked RGB fills slot 15. Old slots 12 to 14 move down to 11 to 13,
        ' the old slot 11 value drops out, and slots 0 to 10 are untouched.
        Assert.Equal(ColorBox.ColorToBGR24(Color.FromArgb(20, 30, 40)), after(15))
        Assert.Equal(before.Skip(12).Take(3), after.Skip(11).Take(3))
        Assert.Equal(before.Take(11), after.Take(11))
    End Sub

    <Fact> Public Sub OkWithABadRegistryPathReturnsToItsTabWithTheSavedPath()
        Save(Sub(p) p.LaunchMenu.RegistryPath = "/saved/menu")
        Dim form As FormOption = Open()
        ' A blank path is expected to be rejected as 不正. The console returns to the launch-menu
        ' tab, restores the saved path and saves nothing, so no backup appears.
        form.txtRegistryPath.Text = "   "
        Click(form.btnOK)
        Assert.Contains("不正", Messages.Single())
        Assert.Same(form.tabLaunchMenu, form.TabControl1.SelectedTab)
        Assert.Equal("/saved/menu", form.txtRegistryPath.Text)
        Assert.Equal(Program.ExitCodeID.Cancel, Program.ExitCode)
        Assert.False(IO.File.Exists(SystemFile + ".bak"))
    End Sub

    <Fact> Public Sub OkSavesTheFormKeepsTheFormerFileAndReturnsOne()
        Save(Sub(p) p.LaunchMenu.MenuBuild.RecursiveCallMax = 3)
        Dim form As FormOption = Open()
        ' A saved depth of 3 caps the lump-depth field.
        Assert.Equal(3D, form.nudLumpDepth.Maximum)
        form.nudLumpDepth.Value = 2
        ' The trailing slash and space are expected to be trimmed before saving, as the saved path
        ' shows.
        form.txtRegistryPath.Text = IO.Path.Combine(Folder, "menu") + "/ "
        form.rdoCreateOrder.Checked = True
        form.rdoDescendingOrder.Checked = True
        form.chkShowExtension.Checked = True
        form.btnOK.PerformClick()
        Dim saved As SystemParameter = LoadSystem()
        Assert.Equal(2, saved.LaunchMenu.MenuBuild.Depth)
        Assert.Equal(IO.Path.Combine(Folder, "menu"), saved.LaunchMenu.RegistryPath)
        Assert.Equal(SystemParameter.LaunchMenuParameter.SortParameter.OrderTypes.CreationTime, saved.LaunchMenu.Sort.Order)
        Assert.Equal(SystemParameter.LaunchMenuParameter.SortParameter.Directions.Descending, saved.LaunchMenu.Sort.Direction)
        Assert.True(saved.LaunchMenu.ShowExtension)
        Assert.True(IO.File.Exists(SystemFile + ".bak"))
        ' OK without a key change writes no key file.
        Assert.False(IO.File.Exists(KeyFile))
        Assert.Equal(Program.ExitCodeID.OK, Program.ExitCode)
    End Sub

    <Fact> Public Sub NoRecursionDisablesTheBuildDepthAndAnUndecidedLargeIconKeepsItsSize()
        Save(Sub(p)
                 p.LaunchMenu.MenuBuild.RecursiveCallMax = 0
                 ' A recursion depth of 0 disables the depth field. Scale 24 leaves the large-icon
                 ' box indeterminate, and OK must keep 24 rather than pick another size.
                 p.LaunchMenu.IconImageScale = 24
             End Sub)
        Dim form As FormOption = Open()
        Assert.False(form.nudLumpDepth.Enabled)
        Assert.Equal(CheckState.Indeterminate, form.chkLargeIcon.CheckState)
        form.btnOK.PerformClick()
        Assert.Equal(24, LoadSystem().LaunchMenu.IconImageScale)
    End Sub

    <Theory, InlineData("pw", True), InlineData("wrong", False)>
    Public Sub TickingKeyChangeAsksForTheCurrentKey(entry As String, ticked As Boolean)
        SaveKey("pw")
        Dim form As FormOption = Open()
        form.TabControl1.SelectedTab = form.tabSecretMenu
        ' The only dialog is FormKey, answered with no dial and the given password. The right key
        ' keeps the box ticked and the new-key panel enabled; a wrong one leaves both off.
        Messages = WhileDialogs(EnterKey(0, entry), Sub() form.chkKeyChange.Checked = True)
        Assert.Equal({NameOf(FormKey)}, Messages)
        Assert.Equal({ticked, ticked}, {form.chkKeyChange.Checked, form.tlpNewKey.Enabled})
    End Sub

    <Fact> Public Sub ANewKeyIsAskedForAgainThenSaved()
        Dim form As FormOption = Open()
        form.TabControl1.SelectedTab = form.tabSecretMenu
        form.chkKeyChange.Checked = True
        ' Notched mode makes a delta of 240 two steps, ↑↑.
        form.chkSlipWheel.Checked = False
        Wheel(form.dbtnNewDial, 240)
        form.txtNewPassword.Text = "new"
        ' With no saved key, the only prompt is FormKey repeating the new key, so it must be given
        ' ↑↑ and "new".
        Click(form.btnOK, EnterKey(240, "new"))
        Assert.Equal({NameOf(FormKey)}, Messages)
        Dim key As KeyParameter = LoadKey()
        Assert.Equal({"↑↑", "new"}, {key.Dial, key.Password})
        Assert.Equal(Program.ExitCodeID.OK, Program.ExitCode)
    End Sub

    <Theory, InlineData(DialogResult.Cancel, "pw"), InlineData(DialogResult.OK, "")>
    Public Sub ClearingBothAsksBeforeRemovingTheKey(answer As DialogResult, remaining As String)
        SaveKey("pw")
        Dim form As FormOption = Open()
        form.TabControl1.SelectedTab = form.tabSecretMenu
        ' The current key unlocks the change. The new dial and password stay empty, so OK is
        ' expected to ask for confirmation before removing the key.
        WhileDialogs(EnterKey(0, "pw"), Sub() form.chkKeyChange.Checked = True)
        Click(form.btnOK, Reply(answer))
        Assert.Contains("解除", Messages.Single())
        ' Cancel keeps "pw", while OK leaves an empty password.
        Assert.Equal(remaining, LoadKey().Password)
    End Sub

    <Fact> Public Sub ReloadAsksThenReadsTheFileAgain()
        Save(Sub(p) p.TaskTray.Icon.Title = "first")
        Dim form As FormOption = Open()
        ' The file changes under the open form, so only a reload can show "second".
        Save(Sub(p) p.TaskTray.Icon.Title = "second")
        form.TabControl1.SelectedTab = form.tabConsole
        ' Declining the confirmation keeps what is shown.
        Click(form.btnReload, Reply(DialogResult.Cancel))
        Assert.Equal("first", form.txtTitle.Text)
        Click(form.btnReload)
        Assert.Equal("second", form.txtTitle.Text)
    End Sub

    <Fact> Public Sub ResetAsksThenShowsDefaultsThatOnlyOkSaves()
        Save(Sub(p)
                 p.Revision = 0
                 p.TaskTray.Icon.Title = "saved"
             End Sub)
        Dim form As FormOption = Open()
        ' Revision 0 shows as "Rev.0 / 1", measured against the current revision 1.
        Assert.Equal("Rev.0 / 1", form.lblRevision.Text)
        form.TabControl1.SelectedTab = form.tabConsole
        Click(form.btnReset)
        ' Reset fills in defaults and the current revision but saves nothing; the file keeps
        ' "saved" until OK.
        Assert.Equal({" ", "Rev.1 / 1"}, {form.txtTitle.Text, form.lblRevision.Text})
        Assert.Equal("saved", LoadSystem().TaskTray.Icon.Title)
    End Sub

    <Fact> Public Sub LockBreakEmptiesTheKeyWithoutAskingForIt()
        SaveKey("pw")
        SetCommandLine("-title", "test", "/lockbreak")
        Dim form As FormOption = Open()
        Click(form.btnLockBreak)
        ' Lock break asks only one confirmation, not the key, then switches to the key tab with
        ' key change ticked.
        Assert.Single(Messages)
        Assert.Same(form.tabSecretMenu, form.TabControl1.SelectedTab)
        Assert.True(form.chkKeyChange.Checked)
        Click(form.btnOK)
        ' OK then saves a key with both parts empty.
        Assert.False(LoadKey().Exists)
    End Sub

    <Fact> Public Sub TheConsoleTabShowsTheAssembly()
        Dim form As FormOption = Open()
        Assert.Equal({"『設定コンソール』", "Version 1.0.0.0", "Copyright © 2026"}, {form.lblTitle.Text, form.lblVersion.Text, form.lblCopylight.Text})
        Assert.NotEqual("Company", form.lblCompany.Text)
        Assert.NotNull(form.picLogo.Image)
        Assert.NotNull(form.picIcon.Image)
    End Sub

    <Fact> Public Sub ControlsCarryTheirHelpTexts()
        Dim form As FormOption = Open()
        Assert.True(form.HelpButton)
        ' The help for the new dial must mention its step limit, for example "12ステップ".
        Assert.Contains(form.dbtnNewDial.StepMaxLength & "ステップ", form.hlpExplain.GetHelpString(form.dbtnNewDial))
        Assert.Contains("[閉じる]", form.hlpExplain.GetHelpString(form.chkCloseItem))
        Assert.Contains(ChrW(&H201C) & "ダイヤル" & ChrW(&H201D), form.hlpExplain.GetHelpString(form.chkKeyChange))
    End Sub
End Class
