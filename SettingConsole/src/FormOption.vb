''' <summary>
''' Lets the user view, edit, reset and save the system settings and the key held by
''' Setting.Manager, through one tabbed dialog. Load reads command-line flags, calls SettingsLoader
''' to fill the settings from file, prepares the icon list and color histories, then calls Setup to
''' copy the settings into the controls and builds the help texts last. btnOK_Click does the
''' reverse: it checks the input, verifies any key change, writes the controls back into
''' Setting.Manager.SystemSettings and saves both files. Each closing button records a
''' Program.ExitCode value before closing, so whoever started the console can tell how it ended.
''' </summary>
Public Class FormOption

    ''' <summary>
    ''' Steps run in a fixed order: settings are loaded before anything reads them, and the combo
    ''' box and color arrays are prepared before Setup writes into them. Help texts come last
    ''' because some of them read values that Setup has just set.
    ''' </summary>
    Private Sub FormOption_Load(sender As Object, e As EventArgs) Handles Me.Load
        With My.Application
            picIcon.Image = Me.Icon.ToBitmap
            picLogo.Image = My.Resources.Resources.TelroTia
            With .Info
                lblTitle.Text = String.Format("『{0}』", .Title)
                lblVersion.Text = "Version " + .Version.ToString
                lblCopylight.Text = .Copyright
                lblCompany.Text = .CompanyName
            End With

            ' IndexOf returns -1 when the flag is absent. The upper bound makes sure a value
            ' follows the flag: with args {"-title","X"} the index is 0 and Count-1 is 1, so the
            ' caption becomes "Title - X". If "-title" is the last argument, the else branch runs
            ' and the direct-launch notice is shown.
            Dim titleIndex As Integer = .CommandLineArgs.IndexOf("-title")
            If -1 < titleIndex AndAlso titleIndex < .CommandLineArgs.Count - 1 Then
                Me.Text = String.Format("{0} - {1}", .Info.Title, .CommandLineArgs(titleIndex + 1))
            Else
                Me.Text = .Info.Title
                MessageBox.Show(
                    "設定コンソールを直接起動して変更した内容は、設定ファイルへは保存されますが、『立ち上げ饂飩』には反映されません。" + vbCrLf +
                    "反映させるには、『立ち上げ饂飩』を再起動するか、『立ち上げ饂飩』のシステムメニューから[設定]を選択し[適用]ボタンをクリックする必要があります。",
                    Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' The Apply button is hidden unless this flag is passed. When it is clicked, the form
            ' closes with ExitCodeID.Apply and nothing is saved.
            If .CommandLineArgs.Contains("-modified") Then
                btnApply.Visible = True
                MessageBox.Show(
                    "設定ファイルが、既に変更されています。" + vbCrLf +
                    "反映させるには、[適用]ボタンをクリックしてください。",
                    Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' The lock-break button stays hidden unless this flag is present. The console tab is
            ' selected so that the button can be seen at once.
            If .CommandLineArgs.Contains("/lockbreak") Then
                btnLockBreak.Visible = True
                TabControl1.SelectedTab = tabConsole
            End If
        End With

        ' Fills Setting.Manager.SystemSettings and KeySettings from their files. It may call Close
        ' on a parameter error, but Load still runs to the end, because Close returns normally.
        SettingsLoader()

        ' Each item is an anonymous object. The combo shows caption, SelectedValue yields type,
        ' and cmbIcon_SelectedValueChanged reads image late-bound from SelectedItem.
        With cmbIcon
            .DisplayMember = "caption"
            .ValueMember = "type"
            Dim list = {
                New With {
                    .type = Setting.SystemParameter.TaskTrayParameter.IconParameter.Types.Steam,
                    .caption = Setting.SystemParameter.TaskTrayParameter.IconParameter.GetName(.type),
                    .image = Setting.SystemParameter.TaskTrayParameter.IconParameter.GetImage(.type)},
                New With {
                    .type = Setting.SystemParameter.TaskTrayParameter.IconParameter.Types.Rise,
                    .caption = Setting.SystemParameter.TaskTrayParameter.IconParameter.GetName(.type),
                    .image = Setting.SystemParameter.TaskTrayParameter.IconParameter.GetImage(.type)},
                New With {
                    .type = Setting.SystemParameter.TaskTrayParameter.IconParameter.Types.Macho,
                    .caption = Setting.SystemParameter.TaskTrayParameter.IconParameter.GetName(.type),
                    .image = Setting.SystemParameter.TaskTrayParameter.IconParameter.GetImage(.type)},
                New With {
                    .type = Setting.SystemParameter.TaskTrayParameter.IconParameter.Types.Rocket,
                    .caption = Setting.SystemParameter.TaskTrayParameter.IconParameter.GetName(.type),
                    .image = Setting.SystemParameter.TaskTrayParameter.IconParameter.GetImage(.type)}
            }
            ' DataSource must be set before Setup assigns SelectedValue, otherwise there would be
            ' no item to match the stored icon type.
            .DataSource = list
        End With

        ' The same limit is quoted in the txtTitle help text, which reads txtTitle.MaxLength
        ' later.
        txtTitle.MaxLength = Setting.SystemParameter.TaskTrayParameter.IconParameter.TitleMaxLength

        ' Sixteen color slots start out filled with one base color. Slots 2 and 10 hold the
        ' default colors of a fresh TaskTrayParameter. PushColorHistory keeps slots 3..7 as the
        ' history of the first box in a pair and slots 11..15 as the history of the second.
        Dim trayColors As Integer() = Enumerable.Repeat(ColorBox.ColorToBGR24(Color.LightSkyBlue), 16).ToArray()
        Dim trayDefault As New Setting.SystemParameter.TaskTrayParameter
        trayColors(2) = ColorBox.ColorToBGR24(trayDefault.HoverPopupper.ActiveColor.Color)
        trayColors(10) = ColorBox.ColorToBGR24(trayDefault.AutoCloser.ActiveColor.Color)
        ' Both boxes of a pair get the same initial array. Their histories do not overlap because
        ' PushColorHistory picks the index range from the control name.
        cbxHover.Collections = trayColors
        cbxClose.Collections = trayColors

        Dim itemColors As Integer() = Enumerable.Repeat(ColorBox.ColorToBGR24(SystemColors.Menu), 16).ToArray()
        Dim classifyDefault As New Setting.SystemParameter.LaunchMenuParameter.ClassifyParameter
        itemColors(2) = ColorBox.ColorToBGR24(classifyDefault.DirectoryItemColor.Color)
        itemColors(10) = ColorBox.ColorToBGR24(classifyDefault.FileItemColor.Color)
        cbxDirItemColor.Collections = itemColors
        cbxFileItemColor.Collections = itemColors

        ' Setup needs the combo data source and the color arrays set up above, and it sets
        ' chkLargeIcon.ThreeState, which the help text below depends on.
        Setup()

        ' The help strings are built only once, here. Reload or Reset can later change
        ' chkLargeIcon.ThreeState or the depth limit without these texts being rebuilt.
        With hlpExplain
            Const sep As String = vbCrLf
            Const chk As String = "ここにチェックを入れると、{0}ます。"
            Const cbx As String = "{0}の色を指定します。" + sep + "A値で不透明度を調整できます。"

            .SetHelpString(btnCancel, "変更内容を破棄して、設定を終了します。")
            .SetHelpString(btnOK,
                "設定内容を確定して保存します。" + sep +
                "※鍵に変更がある場合は、確認する手続きが行われます。"
                )
            .SetHelpString(btnApply,
                "この設定コンソールの内容を破棄して、現在の設定ファイルの内容を『立ち上げ饂飩』に適用します。")

            .SetHelpString(cmbIcon, "タスクトレイに表示するアイコンの種類を選択します。")
            .SetHelpString(txtTitle,
                String.Format("タスクトレイのアイコンに表示する題名を付けます。{0}※最大{1}文字。{2}※空白文字にすると、アプリ名が表示されます。",
                    sep, txtTitle.MaxLength, sep)
                )
            ' The same note is shared by the hover and auto-close help, so both tell the user that
            ' a wait time of 0 ms turns the feature off.
            Dim timerStopNote As String = "・待機時間を0ミリ秒にすることで機能を停止できます。"
            .SetHelpString(staHover,
                "タスクトレイのアイコンにマウスカーソルを乗せてランチメニューが開くまでの" &
                "待機時間と、その計測間隔を指定します。" + sep +
                timerStopNote +
                "タスクトレイのアイコンをクリックして開いてください。"
                )
            .SetHelpString(staClose,
                "自動的にランチメニューが閉じられるまでの待機時間と、その計測間隔を指定します。" + sep +
                timerStopNote + sep +
                "・" + grpHoverPopupper.Text + "した時に作動します。" + sep +
                "・メニュー上にマウスカーソルがある間は、計測されません。" + sep +
                "・作動中にキーボード操作を行うと、計測を停止します。"
                )

            Dim gaugeFormat As String = "{0}時の経過時間を表すゲージ"
            .SetHelpString(cbxHover, String.Format(cbx, String.Format(gaugeFormat, grpHoverPopupper.Text)))
            .SetHelpString(cbxClose, String.Format(cbx, String.Format(gaugeFormat, grpAutoCloser.Text)))

            .SetHelpString(txtRegistryPath,
                "ランチメニューにアイテムを登録・配置するためのフォルダを指定します。" + sep +
                "※ローカル且つフルパスで指定してください。URI,UNCには対応していません。" + sep +
                "※旧フォルダの削除や登録内容の移行等は、別途行ってください。"
                )
            .SetHelpString(btnChoicePath, "フォルダを一覧から選択します。" + sep + "新規作成もできます。")

            ' The extra lines depend on RecursiveCallMax. At 0 nothing is added. At 1 the range
            ' shows just "1". At 3 it shows "1～3". Setup also disables nudLumpDepth when the
            ' maximum is 0.
            .SetHelpString(nudLumpDepth,
                "ランチメニューを構築する時、その対象となるメニューより下へ何層分まとめて" &
                "構築するかを指定します。" +
                If(Setting.Manager.SystemSettings.LaunchMenu.MenuBuild.RecursiveCallMax = 0, "",
                    sep + "・ 0 なら、展開される層のアイテムのみを構築するので、読み込み時間を分散できます。" + sep +
                    "・ 1" + If(Setting.Manager.SystemSettings.LaunchMenu.MenuBuild.RecursiveCallMax = 1,
                        "", "～" + Setting.Manager.SystemSettings.LaunchMenu.MenuBuild.RecursiveCallMax.ToString()
                        ) + " なら、それだけ先読みして構築されるので、深い層へもいちいち待たされません。"
                    )
                )
            Dim startUpBuildText As String = "起動と共にランチメニューを構築するようになり"
            .SetHelpString(chkStartUpBuild,
                String.Format("{0}{1}", String.Format(chk, startUpBuildText), sep +
                    "※スタートアップと併用する場合、OSの起動に影響するかもしれません。"))
            .SetHelpString(chkCloseItem,
                String.Format("{0}{1}",
                    String.Format(chk, String.Format("ランチメニューの最上層に[{0}]項目が表示され、手動で閉じられるようになり",
                       My.Resources.Resources.CloseItem)), ""))
            .SetHelpString(chkBatchRun,
                String.Format("{0}{1}",
                    String.Format(chk, String.Format("ランチメニューの各層に[{0}]項目が表示され、そこに格納されている全実行アイテムを実行できるようになり",
                        My.Resources.Resources.BatchRunItem)), ""))
            .SetHelpString(chkOpenSubDirectory,
                 String.Format("{0}{1}",
                    String.Format(chk, String.Format("ランチメニューの各層に[{0}]項目が表示され、その層に該当するランチメニュー登録フォルダを開けるようになり",
                        My.Resources.Resources.OpenRegistryDirectoryItem)), ""))

            Dim sortFormat As String = "ランチメニューに並ぶアイテムを、{0}""{1}順""にします。"
            Dim byName As String = "名前を基に"
            .SetHelpString(rdoDictionaryOrder, String.Format(sortFormat, byName, "辞書"))
            .SetHelpString(rdoNaturalOrder, String.Format(sortFormat, byName, "自然") + vbCrLf + "※応答しなくなる場合は、他の並べ順に切り替えてください。")
            .SetHelpString(rdoCreateOrder, String.Format(sortFormat, "", "作成日時"))
            .SetHelpString(rdoWriteOrder, String.Format(sortFormat, "", "変更日時"))
            .SetHelpString(rdoAscendingOrder, String.Format(sortFormat, "", "昇"))
            .SetHelpString(rdoDescendingOrder, String.Format(sortFormat, "", "降"))

            .SetHelpString(chkColorCoded, String.Format(chk, "ランチメニューが種類ごとに着色され"))
            .SetHelpString(cbxDirItemColor, String.Format(cbx, "格納アイテム"))
            .SetHelpString(cbxFileItemColor, String.Format(cbx, "実行アイテム"))

            ' The indeterminate note is added only when Setup put the box into three-state mode,
            ' which happens when the stored icon scale matches neither the small nor the large
            ' constant.
            .SetHelpString(chkLargeIcon,
                String.Format("{0}{1}",
                    String.Format(chk, "ランチメニューに表示されるアイコンが大きくなり"),
                        If(chkLargeIcon.ThreeState, vbCrLf + "※不確定状態の場合は、現在値が維持されます。", "")))
            .SetHelpString(chkShowExtension,
                String.Format("{0}{1}",
                    String.Format(chk, "実行アイテム名に拡張子が付き"), ""))
            ' Two carriage returns separate the mouse-button lines from the note about modifier
            ' keys.
            .SetHelpString(chkExCommandLineOption,
                String.Format("{0}{1}",
                    String.Format(chk, "コマンドライン引数モードをマウスボタンで選択できるようになり"),
                    String.Format("{0}・中クリック → オプション編集{1}・右クリック → クリップボード転送{2}※修飾キー(Shift,Ctrl)によるモード選択は、この設定に影響されません。", vbCrLf,
                        vbCrLf, New String(ControlChars.Cr, 2))
                        ))

            .SetHelpString(chkMenuVisible,
                String.Format("{0}{1}",
                    String.Format(chk, "システムメニューに[裏メニュー]項目が表示され、裏メニューの開示切り替えと現況確認ができるようになり"), ""))

            ' These two characters, built from code values, wrap the key-type names in the
            ' key-related help texts below.
            Dim openQuote As String = Chr(&H8167)
            Dim closeQuote As String = Chr(&H8168)
            .SetHelpString(chkKeyChange,
                "鍵の 作成・変更・解除 を行いたい時に、チェックを入れます。" + vbCrLf +
                "その際、既に鍵が設定されている場合は、入力を求められます。" + vbCrLf +
                "変更を取り止めたい時は、チェックを外してください。" + vbCrLf + vbCrLf +
                "鍵には、" + String.Concat(openQuote, "ダイヤル", closeQuote, "と", openQuote, "合言葉", closeQuote, "の2種類があり、両方でも片方だけでも利用できます。", vbCrLf + vbCrLf) +
                "設定した鍵は、裏メニューを開く（ランチメニューの裏アイテムを表示する）時に必要になります。"
                )
            ' The step limit in the text comes from the dial control itself, so it follows any
            ' change to StepMaxLength.
            .SetHelpString(dbtnNewDial, String.Concat(openQuote, "ダイヤル", closeQuote, "は、マウスのホイールの回転パターンを鍵に用います。", vbCrLf,
                "設定する場合は、ここに新しいパターンを、", dbtnNewDial.StepMaxLength, "ステップまでで入力します。", vbCrLf + vbCrLf,
                "入力には、マウスのホイールまたはキーボードの[Page Up]/[Page Down]キーを使用します。", vbCrLf,
                "入力を取り消したい時は、クリックしてください。", vbCrLf + vbCrLf,
                "※『未入力』のまま確定すると、解除されます。合言葉のみの変更であっても、現行ダイヤルの再入力が必要です。", vbCrLf,
                "※マウスカーソルが乗ると強制的にフォーカスを奪うので、他の項目を操作している時は注意してください。", vbCrLf,
                "※ホイールについては、[無段ホイール モード]のヘルプも参照してください。"
            ))
            .SetHelpString(txtNewPassword, String.Concat(openQuote, "合言葉", closeQuote, "は、好きなパスワードを鍵に用います。", vbCrLf,
                "設定する場合は、ここに新しい文字列を、半角", txtNewPassword.MaxLength, "文字までで入力します。", vbCrLf + vbCrLf,
                "※『空欄』のまま確定すると、解除されます。", vbCrLf,
                "ダイヤルのみの変更であっても、現行の合言葉を再度入力する必要があります。"
            ))
            ' The separation time quoted here is read from the loaded settings, so the help
            ' reflects the stored value at the time the form was loaded.
            .SetHelpString(chkSlipWheel, String.Concat(
                "ダイヤルの入力に、ノッチ（回転時に", openQuote, "カチッカチッ", closeQuote, "となる引っ掛かり）がない", vbCrLf, "無段ホイールを使用する場合にチェックを入れます。", vbCrLf,
                "また、より手軽に入力したい場合にも有効です。", vbCrLf + vbCrLf,
                "この設定によって、入力する感覚が以下の様に変化します。", vbCrLf + vbCrLf,
                "[チェック有り]", vbCrLf,
                "一方向に連続する回転をまとめて1ステップとして認識します。", vbCrLf,
                "※", Setting.Manager.SystemSettings.SecretMenu.MouseWheel.RollSeparateTime, "ミリ秒以上間隔が空くと、別のステップとなります。", vbCrLf,
                "「上下上上下…」という風に入力したい時に向く。", vbCrLf + vbCrLf,
                "[チェック無し]", vbCrLf,
                "1ノッチを1ステップとして認識します。", vbCrLf,
                "「下に2 上に3 下に1 …」という風に入力したい時に向く。"
            ))
        End With
    End Sub

    ''' <summary>
    ''' Validation and key confirmation come first, and either one can cancel the whole operation
    ''' before any setting is touched. Only after both pass are the controls copied into
    ''' SystemSettings and the files written. The key file is written only when fSettingKey is set.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim fSettingKey As Boolean = False
        With txtRegistryPath
            ' JustifyPathCheck returns an error message for a path it rejects, and an empty or
            ' null string for a path it accepts.
            Dim result As String = Setting.SystemParameter.LaunchMenuParameter.JustifyPathCheck(.Text)
            If Not String.IsNullOrEmpty(result) Then
                MessageBox.Show(Me, result, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                TabControl1.SelectedTab = tabLaunchMenu
                With txtRegistryPath
                    ' The rejected text is replaced by the stored path and selected, so the user
                    ' sees the last valid value and can type over it.
                    .Text = Setting.Manager.SystemSettings.LaunchMenu.RegistryPath
                    .Focus()
                    .SelectAll()
                End With
                Exit Sub
            End If
        End With

        ' When no key change is requested, fSettingKey stays False and the key file is left alone.
        If chkKeyChange.Checked Then
            ' Empty dial and empty password together mean removing the key. The confirmation
            ' defaults to Cancel, and only OK sets fSettingKey.
            If dbtnNewDial.StepPattern = "" AndAlso txtNewPassword.Text = "" Then
                'キーを削除する場合（解除モード）
                fSettingKey = MessageBox.Show(
                    "鍵が、解除されます。よろしいですか？",
                    Me.Text + " - [鍵の解除]",
                    MessageBoxButtons.OKCancel,
                    MessageBoxIcon.Warning,
                    MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.OK
            Else
                'キーを変更する場合
                Dim nk As New Setting.KeyParameter With {
                    .Dial = dbtnNewDial.StepPattern,
                    .Password = txtNewPassword.Text
                }
                ' The confirmation dialog gets a copy of the wheel settings with the slip mode
                ' currently shown in chkSlipWheel, so the new dial is re-entered the same way it
                ' was recorded.
                Dim nmws = Setting.Manager.SystemSettings.SecretMenu.MouseWheel.Copy(chkSlipWheel.Checked)
                ' The new key has to be entered again in this dialog. fSettingKey is True only
                ' when the dialog returns OK.
                Using kf As New KeyInputBox.FormKey(
                    nk, nmws, "鍵が、変更されています。" + vbCrLf + "確認のため、新しい鍵をもう一度入力してください。", True
                ) With {
                    .Text = Me.Text + " - [鍵の変更]",
                    .Icon = Me.Icon,
                    .StartPosition = FormStartPosition.CenterParent
                }
                    fSettingKey = kf.ShowDialog(Me) = Windows.Forms.DialogResult.OK
                End Using
            End If

            ' A declined removal or a failed confirmation leaves the form open with nothing saved,
            ' not even the non-key settings.
            If Not fSettingKey Then
                Exit Sub
            End If
        End If

        ' From here on the controls overwrite the in-memory settings. A failure in the later save
        ' does not undo these assignments.
        With Setting.Manager.SystemSettings
            With .TaskTray
                With .Icon
                    .Type = cmbIcon.SelectedValue
                    .Title = txtTitle.Text
                End With
                With .HoverPopupper
                    .Time = staHover.Time
                    .AdjustStep = staHover.Interval
                    .ActiveColor.Color = cbxHover.Color
                End With
                With .AutoCloser
                    .Time = staClose.Time
                    .AdjustStep = staClose.Interval
                    .ActiveColor.Color = cbxClose.Color
                End With
            End With

            With .LaunchMenu
                .RegistryPath = txtRegistryPath.Text
                With .MenuBuild
                    .StartUpBuild = chkStartUpBuild.Checked
                    ' NumericUpDown.Value is a Decimal and is converted implicitly to the type of
                    ' Depth.
                    .Depth = nudLumpDepth.Value
                End With
                .BatchRun = chkBatchRun.Checked
                .SubDirectoryOpener = chkOpenSubDirectory.Checked
                .HandClose = chkCloseItem.Checked
                With .Sort
                    ' Select Case True takes the first radio button that is checked. If none is
                    ' checked, Order keeps its previous value.
                    Select Case True
                        Case rdoDictionaryOrder.Checked
                            .Order =
                                Setting.SystemParameter.LaunchMenuParameter.SortParameter.OrderTypes.Dictionary
                        Case rdoNaturalOrder.Checked
                            .Order =
                                Setting.SystemParameter.LaunchMenuParameter.SortParameter.OrderTypes.Natural
                        Case rdoCreateOrder.Checked
                            .Order =
                                Setting.SystemParameter.LaunchMenuParameter.SortParameter.OrderTypes.CreationTime
                        Case rdoWriteOrder.Checked
                            .Order =
                                Setting.SystemParameter.LaunchMenuParameter.SortParameter.OrderTypes.LastWriteTime
                    End Select
                    ' Only two directions exist, so anything other than descending is stored as
                    ' ascending.
                    .Direction =
                        If(rdoDescendingOrder.Checked,
                            Setting.SystemParameter.LaunchMenuParameter.SortParameter.Directions.Descending,
                            Setting.SystemParameter.LaunchMenuParameter.SortParameter.Directions.Ascending)
                End With
                With .Classify
                    .ColorCoded = chkColorCoded.Checked
                    .DirectoryItemColor.Color = cbxDirItemColor.Color
                    .FileItemColor.Color = cbxFileItemColor.Color
                End With
                ' The Indeterminate state matches no case, so IconImageScale keeps the stored
                ' value that Setup could not map to the check box.
                Select Case chkLargeIcon.CheckState
                    Case CheckState.Unchecked
                        .IconImageScale = Setting.SystemParameter.LaunchMenuParameter.SmallIconScale
                    Case CheckState.Checked
                        .IconImageScale = Setting.SystemParameter.LaunchMenuParameter.LargeIconScale
                End Select
                .ShowExtension = chkShowExtension.Checked
                .ExCommandLineOption = chkExCommandLineOption.Checked
            End With

            With .SecretMenu
                .MenuItemVisible = chkMenuVisible.Checked
                With .MouseWheel
                    .SlipWheelMode = chkSlipWheel.Checked
                End With
            End With
        End With

        ' On failure the form stays open and the key file is not written, because Exit Sub skips
        ' the key block.
        Try
            Setting.Manager.SettingsSave(
                Setting.Manager.SystemSettingsFileName, Setting.Manager.SystemSettings, False, "bak")
        Catch ex As Exception
            MessageBox.Show("システム設定の保存中に例外が発生しました。" + vbCrLf + vbCrLf + ex.Message,
                Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' The key is written only after the system settings were saved. For a removal both fields
        ' are empty strings.
        If fSettingKey Then
            'キーファイルの確定処理
            Setting.Manager.KeySettings.Password = txtNewPassword.Text
            Setting.Manager.KeySettings.Dial = dbtnNewDial.StepPattern

            ' A failure here is reported, but the form still closes with ExitCodeID.OK, because
            ' the system settings were already saved.
            Try
                Setting.Manager.SettingsSave(
                    Setting.Manager.KeySettingsFileName, Setting.Manager.KeySettings, True, "bak")
            Catch ex As Exception
                MessageBox.Show("鍵の保存中に例外が発生しました。" + vbCrLf + vbCrLf + ex.Message,
                    Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        ' The exit code is set before Close so it is already in place when the form shuts down.
        Program.ExitCode = Program.ExitCodeID.OK
        Me.Close()
    End Sub
    ''' <summary>
    ''' Unsaved edits are discarded. The settings may still have been changed in memory by Reset or
    ''' Lock-break, but nothing is written to file.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Program.ExitCode = Program.ExitCodeID.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Closes without saving anything. Only the exit code tells the caller to apply the current
    ''' file.
    ''' </summary>
    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        Program.ExitCode = Program.ExitCodeID.Apply
        Me.Close()
    End Sub

    Private Sub cmbIcon_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbIcon.SelectedValueChanged
        ' The null-conditional operator leaves the picture empty when no item is selected, for
        ' example while the data source is being bound.
        picImage.Image = cmbIcon.SelectedItem?.image
    End Sub

    ''' <summary>
    ''' Every user pick is appended to that box's recent-color history. The sender is converted
    ''' implicitly to ColorBox.
    ''' </summary>
    Private Sub ColorBox_ColorSelected(sender As Object, selectColor As Color) Handles cbxHover.ColorSelected, cbxClose.ColorSelected, cbxDirItemColor.ColorSelected, cbxFileItemColor.ColorSelected
        PushColorHistory(sender, selectColor)
    End Sub

    ''' <summary>
    ''' The dialog starts at the current path. A chosen folder replaces the text only if
    ''' JustifyPathCheck returns no message.
    ''' </summary>
    Private Sub btnChoicePath_Click(sender As Object, e As EventArgs) Handles btnChoicePath.Click
        Using fb As New FolderBrowserDialog With {
            .Description = "新しい「ランチメニュー登録フォルダ」を選択してください。",
            .SelectedPath = txtRegistryPath.Text
        }
            With fb
                If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    Dim result As String =
                        Setting.SystemParameter.LaunchMenuParameter.JustifyPathCheck(fb.SelectedPath)
                    If Not String.IsNullOrEmpty(result) Then
                        MessageBox.Show(Me, result, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        txtRegistryPath.Text = fb.SelectedPath
                    End If
                End If
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Checking the box unlocks the new-key fields, but only after the existing key (if there is
    ''' one) has been entered correctly. Unchecking locks the fields again and restores the OK
    ''' caption.
    ''' </summary>
    Private Sub chkKeyChange_CheckedChanged(sender As Object, e As EventArgs) Handles chkKeyChange.CheckedChanged
        With DirectCast(sender, CheckBox)
            If .Checked Then
                If Setting.Manager.KeySettings.Exists Then
                    ' Indeterminate marks the change as pending while the current key is checked.
                    ' Checked stays True in that state, so CheckedChanged is not raised again
                    ' here.
                    .CheckState = CheckState.Indeterminate
                    Using ks As New KeyInputBox.FormKey(
                        Setting.Manager.KeySettings,
                        Setting.Manager.SystemSettings.SecretMenu.MouseWheel.Copy(chkSlipWheel.Checked),
                        "現在設定されている鍵を入力してください。", False) With {
                        .Text = Me.Text + " - [鍵の変更]",
                        .Icon = Me.Icon,
                        .StartPosition = FormStartPosition.CenterParent
                    }
                        ' Setting Unchecked raises CheckedChanged again with Checked False, which
                        ' runs the else branch and disables tlpNewKey. Setting Checked from
                        ' Indeterminate raises no CheckedChanged.
                        .CheckState = If(ks.ShowDialog(Me) = Windows.Forms.DialogResult.OK,
                            CheckState.Checked, CheckState.Unchecked)
                    End Using
                End If

                ' This is tested again because a failed key prompt has already cleared the box.
                If .Checked Then
                    tlpNewKey.Enabled = True
                    ' The trailing dots tell the user that OK will lead to a further key dialog.
                    btnOK.Text = "OK..."
                End If
            Else
                tlpNewKey.Enabled = False
                btnOK.Text = "OK"
            End If
        End With
    End Sub

    Private Sub chkSlipWheel_CheckedChanged(sender As Object, e As EventArgs) Handles chkSlipWheel.CheckedChanged
        dbtnNewDial.SlipWheel = DirectCast(sender, CheckBox).Checked
    End Sub
    ''' <summary>
    ''' The dial takes focus when the cursor enters it, so the previously active control is kept in
    ''' Tag.
    ''' </summary>
    Private Sub dbtnNewDial_MouseIn(sender As Object, e As EventArgs) Handles dbtnNewDial.MouseIn
        dbtnNewDial.Tag = ActiveControl
    End Sub
    ''' <summary>
    ''' Focus goes back to the control saved on MouseIn. Tag is converted implicitly to Control.
    ''' </summary>
    Private Sub dbtnNewDial_MouseOut(sender As Object, e As EventArgs) Handles dbtnNewDial.MouseOut
        ActiveControl = dbtnNewDial.Tag
    End Sub

    ''' <summary>
    ''' Reloads both files and refills the controls. Colors pushed by Setup are added to the history
    ''' again.
    ''' </summary>
    Private Sub btnReload_Click(sender As Object, e As EventArgs) Handles btnReload.Click
        If MessageBox.Show(Me, "保存されている設定内容を読み込みます。" + Environment.NewLine +
            "※ 現在の状態は破棄されます。",
            Me.Text, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning,
            MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.OK Then
            SettingsLoader()
            Setup()
        End If
    End Sub
    ''' <summary>
    ''' Only SystemSettings is replaced by defaults carrying the current revision. KeySettings is
    ''' not affected, and nothing is written until OK.
    ''' </summary>
    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
        If MessageBox.Show("全ての要素が初期化されます。" + Environment.NewLine +
            "※  設定を確定するまで、保存されません。",
            Me.Text, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning,
            MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.OK Then
            Setting.Manager.SystemSettings = New Setting.SystemParameter With {
                .Revision = Setting.SystemParameter.NOW_REVISION
            }
            Setup()
        End If
    End Sub
    ''' <summary>
    ''' Replaces KeySettings in memory with a fresh instance, so the existing key is never asked
    ''' for. The change only reaches the file through OK.
    ''' </summary>
    Private Sub btnLockBreak_Click(sender As Object, e As EventArgs) Handles btnLockBreak.Click
        If MessageBox.Show("現在の鍵の認証なしに、新しい鍵を作成できるようにします。" + Environment.NewLine +
            "※ 設定を確定する必要があります。",
            Me.Text, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning,
            MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.OK Then
            Setting.Manager.KeySettings = New Setting.KeyParameter With {
                .Revision = Setting.KeyParameter.NOW_REVISION
            }
            ' KeySettings is replaced first, so the Exists test in chkKeyChange_CheckedChanged
            ' runs against the fresh instance. If the box is already checked, no event is raised.
            chkKeyChange.Checked = True
            ' Both new-key fields are cleared, so OK treats the result as a key removal and asks
            ' for confirmation unless a new key is entered.
            dbtnNewDial.StepPattern = ""
            txtNewPassword.Text = ""
            TabControl1.SelectedTab = tabSecretMenu
        End If
    End Sub
    ''' <summary>
    ''' Loads the system settings and then the key settings. A non-empty result from SettingsLoad
    ''' for the system file means fatal inconsistencies: the form closes with PrameterError and the
    ''' key file is not read. An exception only shows a message, and the settings keep whatever
    ''' state loading left them in.
    ''' </summary>
    Private Sub SettingsLoader()
        Dim resultMessage As String = ""
        Try
            resultMessage = Setting.Manager.SettingsLoad(
                Setting.Manager.SystemSettingsFileName, Setting.Manager.SystemSettings
            )
        Catch ex As Exception
            MessageBox.Show(
            "設定の読み込み・復元中に例外が発生しました。" + vbCrLf +
            "規定値が表示されるので、設定をやり直してください。" + vbCrLf + vbCrLf +
            ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error
            )
        End Try
        ' The message uses a compact markup. "//" becomes a line break, any remaining "/" is
        ' dropped and "+" becomes a tab, so "A//B+c" is shown as "A", a new line, then "B", a tab
        ' and "c".
        If resultMessage <> "" Then
            resultMessage = resultMessage.Replace("//", vbCrLf).Replace("/", "").Replace("+", vbTab)
            MessageBox.Show(
                "システム設定ファイルに記述されている下記の項目に関する設定値に致命的な不整合がありました。" + vbCrLf +
                "これらの項目は、設定コンソールから変更できないため動作を停止します。" + vbCrLf + vbCrLf +
                resultMessage + vbCrLf + vbCrLf +
                "設定値を書き直すか、ファイルを削除（初期化）して、システム設定ファイルの整合性を回復してください。",
                Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning
            )
            ' The exit code must be set before Close, because the caller reads it to see that the
            ' parameters were invalid.
            Program.ExitCode = Program.ExitCodeID.PrameterError
            Me.Close()
            Exit Sub
        End If
        ' The return value is ignored for the key file, so only exceptions are reported here.
        Try
            Setting.Manager.SettingsLoad(Setting.Manager.KeySettingsFileName, Setting.Manager.KeySettings)
        Catch ex As Exception
            MessageBox.Show(
                "鍵の読み込み・復元中に例外が発生しました。" + vbCrLf +
                "解除された状態になりますので、作成し直してください。" + vbCrLf + vbCrLf +
                ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error
            )
        End Try
    End Sub

    ''' <summary>
    ''' Shifts the four-slot window before the last index down by one, dropping its oldest entry,
    ''' and writes the new color into the last slot. The range is chosen from the control name, so
    ''' cbxClose and cbxFileItemColor use their own half of a shared array.
    ''' </summary>
    Private Sub PushColorHistory(target As ColorBox, addColor As Color)
        With target
            ' CInt(True) is -1 in VB. For cbxClose or cbxFileItemColor this gives 7 - 8*(-1) = 15,
            ' and for every other name 7 - 0 = 7.
            Dim lastCollectionIndex As Integer =
                7 - (8 * CInt({"cbxClose", "cbxFileItemColor"}.Contains(.Name)))
            Dim firstCollectionIndex As Integer = lastCollectionIndex - 3
            ' With lastCollectionIndex = 7 the loop copies 4→3, 5→4, 6→5 and 7→6, so slots 3..7
            ' form the history, oldest first. For 15 the same happens in slots 11..15.
            For i As Integer = firstCollectionIndex To lastCollectionIndex
                .Collections(i - 1) = .Collections(i)
            Next
            .Collections(lastCollectionIndex) = ColorBox.ColorToBGR24(addColor)
        End With
    End Sub

    ''' <summary>
    ''' Copies Setting.Manager.SystemSettings into the controls and resets the key inputs. It is
    ''' called from Load, Reload and Reset, so it must set every control that btnOK_Click reads
    ''' back.
    ''' </summary>
    Private Sub Setup()
        With Setting.Manager.SystemSettings
            With .TaskTray
                With .Icon
                    cmbIcon.SelectedValue = .Type
                    txtTitle.Text = .Title
                End With
                With .HoverPopupper
                    ' AdjustMax is passed as the upper limit for the interval setting of the time
                    ' control.
                    Me.staHover.Initialize(.Time,
                        .AdjustStep, Setting.SystemParameter.TaskTrayParameter.TimeMeasureParameter.AdjustMax)
                    cbxHover.Color = .ActiveColor.Color
                    ' Each load also appends the stored color to the history, so it shows up as
                    ' the most recent choice.
                    PushColorHistory(cbxHover, .ActiveColor.Color)
                End With
                With .AutoCloser
                    Me.staClose.Initialize(.Time,
                        .AdjustStep, Setting.SystemParameter.TaskTrayParameter.TimeMeasureParameter.AdjustMax)
                    cbxClose.Color = .ActiveColor.Color
                    PushColorHistory(cbxClose, .ActiveColor.Color)
                End With
            End With

            With .LaunchMenu
                txtRegistryPath.Text = .RegistryPath
                With .MenuBuild
                    chkStartUpBuild.Checked = .StartUpBuild
                    ' Maximum is set before Value because NumericUpDown throws when Value lies
                    ' outside Minimum..Maximum.
                    nudLumpDepth.Maximum = .RecursiveCallMax
                    nudLumpDepth.Value = .Depth
                    nudLumpDepth.Enabled = .RecursiveCallMax > 0
                End With
                chkBatchRun.Checked = .BatchRun
                chkOpenSubDirectory.Checked = .SubDirectoryOpener
                chkCloseItem.Checked = .HandClose
            End With
            With .LaunchMenu
                With .Sort
                    ' A stored value that matches no case leaves the radio buttons as they were.
                    ' btnOK_Click then saves whichever button is still checked.
                    Select Case .Order
                        Case Setting.SystemParameter.LaunchMenuParameter.SortParameter.OrderTypes.Dictionary
                            rdoDictionaryOrder.Checked = True
                        Case Setting.SystemParameter.LaunchMenuParameter.SortParameter.OrderTypes.Natural
                            rdoNaturalOrder.Checked = True
                        Case Setting.SystemParameter.LaunchMenuParameter.SortParameter.OrderTypes.CreationTime
                            rdoCreateOrder.Checked = True
                        Case Setting.SystemParameter.LaunchMenuParameter.SortParameter.OrderTypes.LastWriteTime
                            rdoWriteOrder.Checked = True
                    End Select
                    Select Case .Direction
                        Case Setting.SystemParameter.LaunchMenuParameter.SortParameter.Directions.Ascending
                            rdoAscendingOrder.Checked = True
                        Case Setting.SystemParameter.LaunchMenuParameter.SortParameter.Directions.Descending
                            rdoDescendingOrder.Checked = True
                    End Select
                End With
                With .Classify
                    chkColorCoded.Checked = .ColorCoded
                    cbxDirItemColor.Color = .DirectoryItemColor.Color
                    cbxFileItemColor.Color = .FileItemColor.Color
                    PushColorHistory(cbxDirItemColor, .DirectoryItemColor.Color)
                    PushColorHistory(cbxFileItemColor, .FileItemColor.Color)
                End With
                ' Unknown scales turn on three-state mode with an indeterminate check, so
                ' btnOK_Click keeps the stored scale as it is.
                Select Case .IconImageScale
                    Case Setting.SystemParameter.LaunchMenuParameter.SmallIconScale
                        chkLargeIcon.ThreeState = False
                        chkLargeIcon.CheckState = CheckState.Unchecked
                    Case Setting.SystemParameter.LaunchMenuParameter.LargeIconScale
                        chkLargeIcon.ThreeState = False
                        chkLargeIcon.CheckState = CheckState.Checked
                    Case Else
                        chkLargeIcon.ThreeState = True
                        chkLargeIcon.CheckState = CheckState.Indeterminate
                End Select
                chkShowExtension.Checked = .ShowExtension
                chkExCommandLineOption.Checked = .ExCommandLineOption
            End With

            With .SecretMenu
                chkMenuVisible.Checked = .MenuItemVisible
                With .MouseWheel
                    chkSlipWheel.Checked = .SlipWheelMode
                    ' New-key input starts empty each time. The dial takes its slip mode and
                    ' separation time from the stored wheel settings.
                    dbtnNewDial.StepPattern = ""
                    dbtnNewDial.SlipWheel = .SlipWheelMode
                    dbtnNewDial.RollSeparateTime = .RollSeparateTime
                End With
                txtNewPassword.Text = ""
            End With
            ' Turning the key-change box off fires its handler only if it was on, which disables
            ' the new-key panel and restores the OK caption.
            chkKeyChange.Checked = False
        End With
        ' Shows the revision numbers of both settings objects. After Reset or Lock-break these are
        ' the revisions of the new instances.
        lblRevision.Text = String.Format(
            "Rev.{0} / {1}",
            Setting.Manager.SystemSettings.Revision,
            Setting.Manager.KeySettings.Revision)
    End Sub

End Class
