<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormOption
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormOption))
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.grpHoverPopupper = New System.Windows.Forms.GroupBox()
        Me.cbxHover = New SettingConsole.ColorBox()
        Me.staHover = New SettingConsole.StepTimeAdjuster()
        Me.grpRegistryPath = New System.Windows.Forms.GroupBox()
        Me.btnChoicePath = New System.Windows.Forms.Button()
        Me.txtRegistryPath = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabTaskTray = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.picImage = New System.Windows.Forms.PictureBox()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbIcon = New System.Windows.Forms.ComboBox()
        Me.grpAutoCloser = New System.Windows.Forms.GroupBox()
        Me.cbxClose = New SettingConsole.ColorBox()
        Me.staClose = New SettingConsole.StepTimeAdjuster()
        Me.tabLaunchMenu = New System.Windows.Forms.TabPage()
        Me.grpMenuBuild = New System.Windows.Forms.GroupBox()
        Me.nudLumpDepth = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkStartUpBuild = New System.Windows.Forms.CheckBox()
        Me.grpLaunchOther = New System.Windows.Forms.GroupBox()
        Me.flpLaunchOther = New System.Windows.Forms.FlowLayoutPanel()
        Me.chkCloseItem = New System.Windows.Forms.CheckBox()
        Me.chkBatchRun = New System.Windows.Forms.CheckBox()
        Me.chkOpenSubDirectory = New System.Windows.Forms.CheckBox()
        Me.tabItem = New System.Windows.Forms.TabPage()
        Me.grpClassify = New System.Windows.Forms.GroupBox()
        Me.cbxFileItemColor = New SettingConsole.ColorBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cbxDirItemColor = New SettingConsole.ColorBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkColorCoded = New System.Windows.Forms.CheckBox()
        Me.grpSort = New System.Windows.Forms.GroupBox()
        Me.rdoDictionaryOrder = New System.Windows.Forms.RadioButton()
        Me.rdoNaturalOrder = New System.Windows.Forms.RadioButton()
        Me.rdoCreateOrder = New System.Windows.Forms.RadioButton()
        Me.rdoWriteOrder = New System.Windows.Forms.RadioButton()
        Me.pnlSortDirection = New System.Windows.Forms.Panel()
        Me.rdoDescendingOrder = New System.Windows.Forms.RadioButton()
        Me.rdoAscendingOrder = New System.Windows.Forms.RadioButton()
        Me.grpItemOther = New System.Windows.Forms.GroupBox()
        Me.flpItemOther = New System.Windows.Forms.FlowLayoutPanel()
        Me.chkLargeIcon = New System.Windows.Forms.CheckBox()
        Me.chkShowExtension = New System.Windows.Forms.CheckBox()
        Me.chkExCommandLineOption = New System.Windows.Forms.CheckBox()
        Me.tabSecretMenu = New System.Windows.Forms.TabPage()
        Me.grpMenuLayout = New System.Windows.Forms.GroupBox()
        Me.chkMenuVisible = New System.Windows.Forms.CheckBox()
        Me.grpKey = New System.Windows.Forms.GroupBox()
        Me.chkSlipWheel = New System.Windows.Forms.CheckBox()
        Me.chkKeyChange = New System.Windows.Forms.CheckBox()
        Me.tlpNewKey = New System.Windows.Forms.TableLayoutPanel()
        Me.txtNewPassword = New System.Windows.Forms.TextBox()
        Me.dbtnNewDial = New DialButton.DialButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tabConsole = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.lblCompany = New System.Windows.Forms.Label()
        Me.lblCopylight = New System.Windows.Forms.Label()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnLockBreak = New System.Windows.Forms.Button()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnReload = New System.Windows.Forms.Button()
        Me.hlpExplain = New System.Windows.Forms.HelpProvider()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.lblRevision = New System.Windows.Forms.Label()
        Me.grpHoverPopupper.SuspendLayout()
        Me.grpRegistryPath.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabTaskTray.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAutoCloser.SuspendLayout()
        Me.tabLaunchMenu.SuspendLayout()
        Me.grpMenuBuild.SuspendLayout()
        CType(Me.nudLumpDepth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLaunchOther.SuspendLayout()
        Me.flpLaunchOther.SuspendLayout()
        Me.tabItem.SuspendLayout()
        Me.grpClassify.SuspendLayout()
        Me.grpSort.SuspendLayout()
        Me.pnlSortDirection.SuspendLayout()
        Me.grpItemOther.SuspendLayout()
        Me.flpItemOther.SuspendLayout()
        Me.tabSecretMenu.SuspendLayout()
        Me.grpMenuLayout.SuspendLayout()
        Me.grpKey.SuspendLayout()
        Me.tlpNewKey.SuspendLayout()
        Me.tabConsole.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(332, 260)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(413, 260)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'grpHoverPopupper
        '
        Me.grpHoverPopupper.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpHoverPopupper.Controls.Add(Me.cbxHover)
        Me.grpHoverPopupper.Controls.Add(Me.staHover)
        Me.grpHoverPopupper.Location = New System.Drawing.Point(6, 56)
        Me.grpHoverPopupper.Name = "grpHoverPopupper"
        Me.grpHoverPopupper.Size = New System.Drawing.Size(456, 74)
        Me.grpHoverPopupper.TabIndex = 1
        Me.grpHoverPopupper.TabStop = False
        Me.grpHoverPopupper.Text = "ホバー展開"
        '
        'cbxHover
        '
        Me.cbxHover.Collections = Nothing
        Me.cbxHover.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxHover.Location = New System.Drawing.Point(6, 47)
        Me.cbxHover.MaximumSize = New System.Drawing.Size(500, 21)
        Me.cbxHover.MinimumSize = New System.Drawing.Size(200, 21)
        Me.cbxHover.Name = "cbxHover"
        Me.cbxHover.Size = New System.Drawing.Size(250, 21)
        Me.cbxHover.TabIndex = 1
        '
        'staHover
        '
        Me.staHover.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.staHover.Location = New System.Drawing.Point(6, 20)
        Me.staHover.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.staHover.MaximumSize = New System.Drawing.Size(500, 19)
        Me.staHover.MinimumSize = New System.Drawing.Size(200, 19)
        Me.staHover.Name = "staHover"
        Me.staHover.Size = New System.Drawing.Size(250, 19)
        Me.staHover.TabIndex = 0
        '
        'grpRegistryPath
        '
        Me.grpRegistryPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpRegistryPath.Controls.Add(Me.btnChoicePath)
        Me.grpRegistryPath.Controls.Add(Me.txtRegistryPath)
        Me.grpRegistryPath.Location = New System.Drawing.Point(6, 6)
        Me.grpRegistryPath.Name = "grpRegistryPath"
        Me.grpRegistryPath.Size = New System.Drawing.Size(456, 43)
        Me.grpRegistryPath.TabIndex = 0
        Me.grpRegistryPath.TabStop = False
        Me.grpRegistryPath.Text = "ランチメニュー登録フォルダの場所"
        '
        'btnChoicePath
        '
        Me.btnChoicePath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnChoicePath.Location = New System.Drawing.Point(427, 17)
        Me.btnChoicePath.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnChoicePath.Name = "btnChoicePath"
        Me.btnChoicePath.Size = New System.Drawing.Size(23, 21)
        Me.btnChoicePath.TabIndex = 1
        Me.btnChoicePath.Text = "..."
        Me.btnChoicePath.UseVisualStyleBackColor = True
        '
        'txtRegistryPath
        '
        Me.txtRegistryPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRegistryPath.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRegistryPath.Location = New System.Drawing.Point(6, 18)
        Me.txtRegistryPath.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.txtRegistryPath.MaxLength = 0
        Me.txtRegistryPath.Name = "txtRegistryPath"
        Me.txtRegistryPath.Size = New System.Drawing.Size(421, 19)
        Me.txtRegistryPath.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tabTaskTray)
        Me.TabControl1.Controls.Add(Me.tabLaunchMenu)
        Me.TabControl1.Controls.Add(Me.tabItem)
        Me.TabControl1.Controls.Add(Me.tabSecretMenu)
        Me.TabControl1.Controls.Add(Me.tabConsole)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(476, 242)
        Me.TabControl1.TabIndex = 1
        '
        'tabTaskTray
        '
        Me.tabTaskTray.AutoScroll = True
        Me.tabTaskTray.Controls.Add(Me.GroupBox1)
        Me.tabTaskTray.Controls.Add(Me.grpAutoCloser)
        Me.tabTaskTray.Controls.Add(Me.grpHoverPopupper)
        Me.tabTaskTray.Location = New System.Drawing.Point(4, 22)
        Me.tabTaskTray.Name = "tabTaskTray"
        Me.tabTaskTray.Padding = New System.Windows.Forms.Padding(3)
        Me.tabTaskTray.Size = New System.Drawing.Size(468, 216)
        Me.tabTaskTray.TabIndex = 2
        Me.tabTaskTray.Text = "タスクトレイ"
        Me.tabTaskTray.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.picImage)
        Me.GroupBox1.Controls.Add(Me.txtTitle)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cmbIcon)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(456, 44)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "アイコン"
        '
        'picImage
        '
        Me.picImage.Location = New System.Drawing.Point(6, 20)
        Me.picImage.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.picImage.Name = "picImage"
        Me.picImage.Size = New System.Drawing.Size(16, 16)
        Me.picImage.TabIndex = 4
        Me.picImage.TabStop = False
        '
        'txtTitle
        '
        Me.txtTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTitle.Location = New System.Drawing.Point(179, 18)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(270, 19)
        Me.txtTitle.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(144, 21)
        Me.Label4.Margin = New System.Windows.Forms.Padding(33, 0, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "表題"
        '
        'cmbIcon
        '
        Me.cmbIcon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIcon.FormattingEnabled = True
        Me.cmbIcon.Location = New System.Drawing.Point(28, 18)
        Me.cmbIcon.Name = "cmbIcon"
        Me.cmbIcon.Size = New System.Drawing.Size(80, 20)
        Me.cmbIcon.TabIndex = 0
        '
        'grpAutoCloser
        '
        Me.grpAutoCloser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpAutoCloser.Controls.Add(Me.cbxClose)
        Me.grpAutoCloser.Controls.Add(Me.staClose)
        Me.grpAutoCloser.Location = New System.Drawing.Point(6, 136)
        Me.grpAutoCloser.Name = "grpAutoCloser"
        Me.grpAutoCloser.Size = New System.Drawing.Size(456, 74)
        Me.grpAutoCloser.TabIndex = 2
        Me.grpAutoCloser.TabStop = False
        Me.grpAutoCloser.Text = "自動撤収"
        '
        'cbxClose
        '
        Me.cbxClose.Collections = Nothing
        Me.cbxClose.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxClose.Location = New System.Drawing.Point(6, 47)
        Me.cbxClose.MaximumSize = New System.Drawing.Size(500, 21)
        Me.cbxClose.MinimumSize = New System.Drawing.Size(200, 21)
        Me.cbxClose.Name = "cbxClose"
        Me.cbxClose.Size = New System.Drawing.Size(250, 21)
        Me.cbxClose.TabIndex = 1
        '
        'staClose
        '
        Me.staClose.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.staClose.Location = New System.Drawing.Point(6, 20)
        Me.staClose.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.staClose.MaximumSize = New System.Drawing.Size(500, 19)
        Me.staClose.MinimumSize = New System.Drawing.Size(200, 19)
        Me.staClose.Name = "staClose"
        Me.staClose.Size = New System.Drawing.Size(250, 19)
        Me.staClose.TabIndex = 0
        '
        'tabLaunchMenu
        '
        Me.tabLaunchMenu.Controls.Add(Me.grpMenuBuild)
        Me.tabLaunchMenu.Controls.Add(Me.grpLaunchOther)
        Me.tabLaunchMenu.Controls.Add(Me.grpRegistryPath)
        Me.tabLaunchMenu.Location = New System.Drawing.Point(4, 22)
        Me.tabLaunchMenu.Name = "tabLaunchMenu"
        Me.tabLaunchMenu.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLaunchMenu.Size = New System.Drawing.Size(468, 216)
        Me.tabLaunchMenu.TabIndex = 0
        Me.tabLaunchMenu.Text = "ランチメニュー"
        Me.tabLaunchMenu.UseVisualStyleBackColor = True
        '
        'grpMenuBuild
        '
        Me.grpMenuBuild.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpMenuBuild.Controls.Add(Me.nudLumpDepth)
        Me.grpMenuBuild.Controls.Add(Me.Label1)
        Me.grpMenuBuild.Controls.Add(Me.chkStartUpBuild)
        Me.grpMenuBuild.Location = New System.Drawing.Point(6, 55)
        Me.grpMenuBuild.Name = "grpMenuBuild"
        Me.grpMenuBuild.Size = New System.Drawing.Size(456, 65)
        Me.grpMenuBuild.TabIndex = 1
        Me.grpMenuBuild.TabStop = False
        Me.grpMenuBuild.Text = "構築"
        '
        'nudLumpDepth
        '
        Me.nudLumpDepth.Location = New System.Drawing.Point(89, 18)
        Me.nudLumpDepth.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.nudLumpDepth.Name = "nudLumpDepth"
        Me.nudLumpDepth.Size = New System.Drawing.Size(66, 19)
        Me.nudLumpDepth.TabIndex = 1
        Me.nudLumpDepth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "一括構築深度"
        '
        'chkStartUpBuild
        '
        Me.chkStartUpBuild.AutoSize = True
        Me.chkStartUpBuild.Location = New System.Drawing.Point(6, 43)
        Me.chkStartUpBuild.Name = "chkStartUpBuild"
        Me.chkStartUpBuild.Size = New System.Drawing.Size(112, 16)
        Me.chkStartUpBuild.TabIndex = 2
        Me.chkStartUpBuild.Text = "起動時に構築する"
        Me.chkStartUpBuild.UseVisualStyleBackColor = True
        '
        'grpLaunchOther
        '
        Me.grpLaunchOther.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpLaunchOther.Controls.Add(Me.flpLaunchOther)
        Me.grpLaunchOther.Location = New System.Drawing.Point(6, 126)
        Me.grpLaunchOther.Name = "grpLaunchOther"
        Me.grpLaunchOther.Size = New System.Drawing.Size(456, 84)
        Me.grpLaunchOther.TabIndex = 2
        Me.grpLaunchOther.TabStop = False
        Me.grpLaunchOther.Text = "その他"
        '
        'flpLaunchOther
        '
        Me.flpLaunchOther.AutoScroll = True
        Me.flpLaunchOther.Controls.Add(Me.chkCloseItem)
        Me.flpLaunchOther.Controls.Add(Me.chkBatchRun)
        Me.flpLaunchOther.Controls.Add(Me.chkOpenSubDirectory)
        Me.flpLaunchOther.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpLaunchOther.Location = New System.Drawing.Point(3, 15)
        Me.flpLaunchOther.Name = "flpLaunchOther"
        Me.flpLaunchOther.Size = New System.Drawing.Size(450, 66)
        Me.flpLaunchOther.TabIndex = 0
        '
        'chkCloseItem
        '
        Me.chkCloseItem.AutoSize = True
        Me.chkCloseItem.Location = New System.Drawing.Point(3, 3)
        Me.chkCloseItem.Name = "chkCloseItem"
        Me.chkCloseItem.Size = New System.Drawing.Size(99, 16)
        Me.chkCloseItem.TabIndex = 0
        Me.chkCloseItem.Text = "メニューで閉じる"
        Me.chkCloseItem.UseVisualStyleBackColor = True
        '
        'chkBatchRun
        '
        Me.chkBatchRun.AutoSize = True
        Me.chkBatchRun.Location = New System.Drawing.Point(108, 3)
        Me.chkBatchRun.Name = "chkBatchRun"
        Me.chkBatchRun.Size = New System.Drawing.Size(91, 16)
        Me.chkBatchRun.TabIndex = 1
        Me.chkBatchRun.Text = "一括実行する"
        Me.chkBatchRun.UseVisualStyleBackColor = True
        '
        'chkOpenSubDirectory
        '
        Me.chkOpenSubDirectory.AutoSize = True
        Me.chkOpenSubDirectory.Location = New System.Drawing.Point(205, 3)
        Me.chkOpenSubDirectory.Name = "chkOpenSubDirectory"
        Me.chkOpenSubDirectory.Size = New System.Drawing.Size(154, 16)
        Me.chkOpenSubDirectory.TabIndex = 2
        Me.chkOpenSubDirectory.Text = "登録サブフォルダを展開する"
        Me.chkOpenSubDirectory.UseVisualStyleBackColor = True
        '
        'tabItem
        '
        Me.tabItem.Controls.Add(Me.grpClassify)
        Me.tabItem.Controls.Add(Me.grpSort)
        Me.tabItem.Controls.Add(Me.grpItemOther)
        Me.tabItem.Location = New System.Drawing.Point(4, 22)
        Me.tabItem.Name = "tabItem"
        Me.tabItem.Padding = New System.Windows.Forms.Padding(3)
        Me.tabItem.Size = New System.Drawing.Size(468, 216)
        Me.tabItem.TabIndex = 3
        Me.tabItem.Text = "アイテム"
        Me.tabItem.UseVisualStyleBackColor = True
        '
        'grpClassify
        '
        Me.grpClassify.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpClassify.Controls.Add(Me.cbxFileItemColor)
        Me.grpClassify.Controls.Add(Me.Label7)
        Me.grpClassify.Controls.Add(Me.cbxDirItemColor)
        Me.grpClassify.Controls.Add(Me.Label2)
        Me.grpClassify.Controls.Add(Me.chkColorCoded)
        Me.grpClassify.Location = New System.Drawing.Point(6, 82)
        Me.grpClassify.Name = "grpClassify"
        Me.grpClassify.Size = New System.Drawing.Size(456, 72)
        Me.grpClassify.TabIndex = 1
        Me.grpClassify.TabStop = False
        Me.grpClassify.Text = "分類"
        '
        'cbxFileItemColor
        '
        Me.cbxFileItemColor.Collections = Nothing
        Me.cbxFileItemColor.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxFileItemColor.Location = New System.Drawing.Point(170, 45)
        Me.cbxFileItemColor.MaximumSize = New System.Drawing.Size(500, 21)
        Me.cbxFileItemColor.MinimumSize = New System.Drawing.Size(200, 21)
        Me.cbxFileItemColor.Name = "cbxFileItemColor"
        Me.cbxFileItemColor.Size = New System.Drawing.Size(200, 21)
        Me.cbxFileItemColor.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(98, 50)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 12)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "実行アイテム"
        '
        'cbxDirItemColor
        '
        Me.cbxDirItemColor.Collections = Nothing
        Me.cbxDirItemColor.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbxDirItemColor.Location = New System.Drawing.Point(170, 18)
        Me.cbxDirItemColor.MaximumSize = New System.Drawing.Size(500, 21)
        Me.cbxDirItemColor.MinimumSize = New System.Drawing.Size(200, 21)
        Me.cbxDirItemColor.Name = "cbxDirItemColor"
        Me.cbxDirItemColor.Size = New System.Drawing.Size(200, 21)
        Me.cbxDirItemColor.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(98, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "格納アイテム"
        '
        'chkColorCoded
        '
        Me.chkColorCoded.AutoSize = True
        Me.chkColorCoded.Location = New System.Drawing.Point(6, 18)
        Me.chkColorCoded.Margin = New System.Windows.Forms.Padding(3, 3, 15, 3)
        Me.chkColorCoded.Name = "chkColorCoded"
        Me.chkColorCoded.Size = New System.Drawing.Size(77, 16)
        Me.chkColorCoded.TabIndex = 0
        Me.chkColorCoded.Text = "色分けする"
        Me.chkColorCoded.UseVisualStyleBackColor = True
        '
        'grpSort
        '
        Me.grpSort.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpSort.Controls.Add(Me.rdoDictionaryOrder)
        Me.grpSort.Controls.Add(Me.rdoNaturalOrder)
        Me.grpSort.Controls.Add(Me.rdoCreateOrder)
        Me.grpSort.Controls.Add(Me.rdoWriteOrder)
        Me.grpSort.Controls.Add(Me.pnlSortDirection)
        Me.grpSort.Location = New System.Drawing.Point(6, 6)
        Me.grpSort.Name = "grpSort"
        Me.grpSort.Size = New System.Drawing.Size(456, 70)
        Me.grpSort.TabIndex = 0
        Me.grpSort.TabStop = False
        Me.grpSort.Text = "並べ替え"
        '
        'rdoDictionaryOrder
        '
        Me.rdoDictionaryOrder.AutoSize = True
        Me.rdoDictionaryOrder.Location = New System.Drawing.Point(6, 18)
        Me.rdoDictionaryOrder.Name = "rdoDictionaryOrder"
        Me.rdoDictionaryOrder.Size = New System.Drawing.Size(95, 16)
        Me.rdoDictionaryOrder.TabIndex = 0
        Me.rdoDictionaryOrder.TabStop = True
        Me.rdoDictionaryOrder.Text = "名前（辞書）順"
        Me.rdoDictionaryOrder.UseVisualStyleBackColor = True
        '
        'rdoNaturalOrder
        '
        Me.rdoNaturalOrder.AutoSize = True
        Me.rdoNaturalOrder.Location = New System.Drawing.Point(107, 18)
        Me.rdoNaturalOrder.Name = "rdoNaturalOrder"
        Me.rdoNaturalOrder.Size = New System.Drawing.Size(95, 16)
        Me.rdoNaturalOrder.TabIndex = 1
        Me.rdoNaturalOrder.TabStop = True
        Me.rdoNaturalOrder.Text = "名前（自然）順"
        Me.rdoNaturalOrder.UseVisualStyleBackColor = True
        '
        'rdoCreateOrder
        '
        Me.rdoCreateOrder.AutoSize = True
        Me.rdoCreateOrder.Location = New System.Drawing.Point(208, 18)
        Me.rdoCreateOrder.Name = "rdoCreateOrder"
        Me.rdoCreateOrder.Size = New System.Drawing.Size(83, 16)
        Me.rdoCreateOrder.TabIndex = 2
        Me.rdoCreateOrder.TabStop = True
        Me.rdoCreateOrder.Text = "制作日時順"
        Me.rdoCreateOrder.UseVisualStyleBackColor = True
        '
        'rdoWriteOrder
        '
        Me.rdoWriteOrder.AutoSize = True
        Me.rdoWriteOrder.Location = New System.Drawing.Point(297, 18)
        Me.rdoWriteOrder.Name = "rdoWriteOrder"
        Me.rdoWriteOrder.Size = New System.Drawing.Size(83, 16)
        Me.rdoWriteOrder.TabIndex = 3
        Me.rdoWriteOrder.TabStop = True
        Me.rdoWriteOrder.Text = "更新日時順"
        Me.rdoWriteOrder.UseVisualStyleBackColor = True
        '
        'pnlSortDirection
        '
        Me.pnlSortDirection.AutoSize = True
        Me.pnlSortDirection.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlSortDirection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSortDirection.Controls.Add(Me.rdoDescendingOrder)
        Me.pnlSortDirection.Controls.Add(Me.rdoAscendingOrder)
        Me.pnlSortDirection.Location = New System.Drawing.Point(6, 40)
        Me.pnlSortDirection.Name = "pnlSortDirection"
        Me.pnlSortDirection.Size = New System.Drawing.Size(108, 24)
        Me.pnlSortDirection.TabIndex = 4
        '
        'rdoDescendingOrder
        '
        Me.rdoDescendingOrder.AutoSize = True
        Me.rdoDescendingOrder.Location = New System.Drawing.Point(56, 3)
        Me.rdoDescendingOrder.Name = "rdoDescendingOrder"
        Me.rdoDescendingOrder.Size = New System.Drawing.Size(47, 16)
        Me.rdoDescendingOrder.TabIndex = 1
        Me.rdoDescendingOrder.TabStop = True
        Me.rdoDescendingOrder.Text = "降順"
        Me.rdoDescendingOrder.UseVisualStyleBackColor = True
        '
        'rdoAscendingOrder
        '
        Me.rdoAscendingOrder.AutoSize = True
        Me.rdoAscendingOrder.Location = New System.Drawing.Point(3, 3)
        Me.rdoAscendingOrder.Name = "rdoAscendingOrder"
        Me.rdoAscendingOrder.Size = New System.Drawing.Size(47, 16)
        Me.rdoAscendingOrder.TabIndex = 0
        Me.rdoAscendingOrder.TabStop = True
        Me.rdoAscendingOrder.Text = "昇順"
        Me.rdoAscendingOrder.UseVisualStyleBackColor = True
        '
        'grpItemOther
        '
        Me.grpItemOther.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpItemOther.Controls.Add(Me.flpItemOther)
        Me.grpItemOther.Location = New System.Drawing.Point(6, 160)
        Me.grpItemOther.Name = "grpItemOther"
        Me.grpItemOther.Size = New System.Drawing.Size(456, 50)
        Me.grpItemOther.TabIndex = 2
        Me.grpItemOther.TabStop = False
        Me.grpItemOther.Text = "その他"
        '
        'flpItemOther
        '
        Me.flpItemOther.AutoScroll = True
        Me.flpItemOther.Controls.Add(Me.chkLargeIcon)
        Me.flpItemOther.Controls.Add(Me.chkShowExtension)
        Me.flpItemOther.Controls.Add(Me.chkExCommandLineOption)
        Me.flpItemOther.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpItemOther.Location = New System.Drawing.Point(3, 15)
        Me.flpItemOther.Name = "flpItemOther"
        Me.flpItemOther.Size = New System.Drawing.Size(450, 32)
        Me.flpItemOther.TabIndex = 0
        '
        'chkLargeIcon
        '
        Me.chkLargeIcon.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chkLargeIcon.AutoSize = True
        Me.chkLargeIcon.Location = New System.Drawing.Point(3, 3)
        Me.chkLargeIcon.Name = "chkLargeIcon"
        Me.chkLargeIcon.Size = New System.Drawing.Size(114, 16)
        Me.chkLargeIcon.TabIndex = 0
        Me.chkLargeIcon.Text = "アイコンを大きくする"
        Me.chkLargeIcon.UseVisualStyleBackColor = True
        '
        'chkShowExtension
        '
        Me.chkShowExtension.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chkShowExtension.AutoSize = True
        Me.chkShowExtension.Location = New System.Drawing.Point(123, 3)
        Me.chkShowExtension.Name = "chkShowExtension"
        Me.chkShowExtension.Size = New System.Drawing.Size(112, 16)
        Me.chkShowExtension.TabIndex = 1
        Me.chkShowExtension.Text = "拡張子を表示する"
        Me.chkShowExtension.UseVisualStyleBackColor = True
        '
        'chkExCommandLineOption
        '
        Me.chkExCommandLineOption.AutoSize = True
        Me.chkExCommandLineOption.Location = New System.Drawing.Point(241, 3)
        Me.chkExCommandLineOption.Name = "chkExCommandLineOption"
        Me.chkExCommandLineOption.Size = New System.Drawing.Size(189, 16)
        Me.chkExCommandLineOption.TabIndex = 2
        Me.chkExCommandLineOption.Text = "コマンドライン引数モードを拡張する"
        Me.chkExCommandLineOption.UseVisualStyleBackColor = True
        '
        'tabSecretMenu
        '
        Me.tabSecretMenu.Controls.Add(Me.grpMenuLayout)
        Me.tabSecretMenu.Controls.Add(Me.grpKey)
        Me.tabSecretMenu.Location = New System.Drawing.Point(4, 22)
        Me.tabSecretMenu.Name = "tabSecretMenu"
        Me.tabSecretMenu.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSecretMenu.Size = New System.Drawing.Size(468, 216)
        Me.tabSecretMenu.TabIndex = 1
        Me.tabSecretMenu.Text = "裏メニュー"
        Me.tabSecretMenu.UseVisualStyleBackColor = True
        '
        'grpMenuLayout
        '
        Me.grpMenuLayout.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpMenuLayout.Controls.Add(Me.chkMenuVisible)
        Me.grpMenuLayout.Location = New System.Drawing.Point(6, 6)
        Me.grpMenuLayout.Name = "grpMenuLayout"
        Me.grpMenuLayout.Size = New System.Drawing.Size(456, 40)
        Me.grpMenuLayout.TabIndex = 0
        Me.grpMenuLayout.TabStop = False
        Me.grpMenuLayout.Text = "メニュー項目の設置"
        '
        'chkMenuVisible
        '
        Me.chkMenuVisible.AutoSize = True
        Me.chkMenuVisible.Location = New System.Drawing.Point(6, 18)
        Me.chkMenuVisible.Name = "chkMenuVisible"
        Me.chkMenuVisible.Size = New System.Drawing.Size(149, 16)
        Me.chkMenuVisible.TabIndex = 0
        Me.chkMenuVisible.Text = "システムメニューに設置する"
        Me.chkMenuVisible.UseVisualStyleBackColor = True
        '
        'grpKey
        '
        Me.grpKey.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpKey.Controls.Add(Me.chkSlipWheel)
        Me.grpKey.Controls.Add(Me.chkKeyChange)
        Me.grpKey.Controls.Add(Me.tlpNewKey)
        Me.grpKey.Location = New System.Drawing.Point(6, 52)
        Me.grpKey.Name = "grpKey"
        Me.grpKey.Size = New System.Drawing.Size(456, 126)
        Me.grpKey.TabIndex = 1
        Me.grpKey.TabStop = False
        Me.grpKey.Text = "鍵"
        '
        'chkSlipWheel
        '
        Me.chkSlipWheel.AutoSize = True
        Me.chkSlipWheel.Location = New System.Drawing.Point(60, 104)
        Me.chkSlipWheel.Name = "chkSlipWheel"
        Me.chkSlipWheel.Size = New System.Drawing.Size(87, 16)
        Me.chkSlipWheel.TabIndex = 2
        Me.chkSlipWheel.Text = "無段ホイール"
        Me.chkSlipWheel.UseVisualStyleBackColor = True
        '
        'chkKeyChange
        '
        Me.chkKeyChange.AutoSize = True
        Me.chkKeyChange.Location = New System.Drawing.Point(6, 18)
        Me.chkKeyChange.Name = "chkKeyChange"
        Me.chkKeyChange.Size = New System.Drawing.Size(127, 16)
        Me.chkKeyChange.TabIndex = 0
        Me.chkKeyChange.Text = "作成・変更・解除する"
        Me.chkKeyChange.UseVisualStyleBackColor = True
        '
        'tlpNewKey
        '
        Me.tlpNewKey.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpNewKey.ColumnCount = 3
        Me.tlpNewKey.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
        Me.tlpNewKey.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.tlpNewKey.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.tlpNewKey.Controls.Add(Me.txtNewPassword, 2, 1)
        Me.tlpNewKey.Controls.Add(Me.dbtnNewDial, 1, 1)
        Me.tlpNewKey.Controls.Add(Me.Label3, 0, 1)
        Me.tlpNewKey.Controls.Add(Me.Label5, 1, 0)
        Me.tlpNewKey.Controls.Add(Me.Label6, 2, 0)
        Me.tlpNewKey.Enabled = False
        Me.tlpNewKey.Location = New System.Drawing.Point(3, 37)
        Me.tlpNewKey.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpNewKey.Name = "tlpNewKey"
        Me.tlpNewKey.RowCount = 2
        Me.tlpNewKey.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.tlpNewKey.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpNewKey.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpNewKey.Size = New System.Drawing.Size(450, 64)
        Me.tlpNewKey.TabIndex = 1
        '
        'txtNewPassword
        '
        Me.txtNewPassword.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNewPassword.Location = New System.Drawing.Point(215, 31)
        Me.txtNewPassword.Name = "txtNewPassword"
        Me.txtNewPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtNewPassword.Size = New System.Drawing.Size(232, 19)
        Me.txtNewPassword.TabIndex = 5
        '
        'dbtnNewDial
        '
        Me.dbtnNewDial.AttentionColor = System.Drawing.Color.Gold
        Me.dbtnNewDial.CautionColor = System.Drawing.Color.Red
        Me.dbtnNewDial.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbtnNewDial.Location = New System.Drawing.Point(57, 21)
        Me.dbtnNewDial.Name = "dbtnNewDial"
        Me.dbtnNewDial.Size = New System.Drawing.Size(152, 40)
        Me.dbtnNewDial.StaticColor = System.Drawing.SystemColors.ControlText
        Me.dbtnNewDial.StepColor1 = System.Drawing.Color.Lime
        Me.dbtnNewDial.StepColor2 = System.Drawing.Color.LimeGreen
        Me.dbtnNewDial.TabIndex = 4
        Me.dbtnNewDial.Text = "未入力"
        Me.dbtnNewDial.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 12)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "新しい鍵"
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(111, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 12)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "ダイヤル"
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(310, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 12)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "合言葉"
        '
        'tabConsole
        '
        Me.tabConsole.BackColor = System.Drawing.SystemColors.Control
        Me.tabConsole.Controls.Add(Me.TableLayoutPanel2)
        Me.tabConsole.Location = New System.Drawing.Point(4, 22)
        Me.tabConsole.Name = "tabConsole"
        Me.tabConsole.Padding = New System.Windows.Forms.Padding(3)
        Me.tabConsole.Size = New System.Drawing.Size(468, 216)
        Me.tabConsole.TabIndex = 4
        Me.tabConsole.Text = "コンソール"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel1, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(462, 210)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.picLogo, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCompany, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCopylight, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.picIcon, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblTitle, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblVersion, 0, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(245, 39)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(202, 132)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'picLogo
        '
        Me.picLogo.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.picLogo.Location = New System.Drawing.Point(93, 95)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(16, 16)
        Me.picLogo.TabIndex = 6
        Me.picLogo.TabStop = False
        '
        'lblCompany
        '
        Me.lblCompany.Location = New System.Drawing.Point(3, 117)
        Me.lblCompany.Margin = New System.Windows.Forms.Padding(3)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(194, 12)
        Me.lblCompany.TabIndex = 3
        Me.lblCompany.Text = "Company"
        Me.lblCompany.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblCopylight
        '
        Me.lblCopylight.Location = New System.Drawing.Point(3, 77)
        Me.lblCopylight.Margin = New System.Windows.Forms.Padding(3)
        Me.lblCopylight.Name = "lblCopylight"
        Me.lblCopylight.Size = New System.Drawing.Size(196, 12)
        Me.lblCopylight.TabIndex = 2
        Me.lblCopylight.Text = "Copylight"
        Me.lblCopylight.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picIcon
        '
        Me.picIcon.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.picIcon.Location = New System.Drawing.Point(85, 3)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.TabIndex = 5
        Me.picIcon.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(3, 41)
        Me.lblTitle.Margin = New System.Windows.Forms.Padding(3)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(194, 12)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Title"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(3, 59)
        Me.lblVersion.Margin = New System.Windows.Forms.Padding(3)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(194, 12)
        Me.lblVersion.TabIndex = 1
        Me.lblVersion.Text = "Version"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.btnLockBreak)
        Me.Panel2.Controls.Add(Me.btnReset)
        Me.Panel2.Controls.Add(Me.btnReload)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(3)
        Me.Panel2.Size = New System.Drawing.Size(225, 204)
        Me.Panel2.TabIndex = 0
        '
        'btnLockBreak
        '
        Me.btnLockBreak.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnLockBreak.Location = New System.Drawing.Point(3, 49)
        Me.btnLockBreak.Name = "btnLockBreak"
        Me.btnLockBreak.Size = New System.Drawing.Size(215, 23)
        Me.btnLockBreak.TabIndex = 2
        Me.btnLockBreak.Text = "錠破壊"
        Me.btnLockBreak.UseVisualStyleBackColor = True
        Me.btnLockBreak.Visible = False
        '
        'btnReset
        '
        Me.btnReset.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnReset.Location = New System.Drawing.Point(3, 26)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(215, 23)
        Me.btnReset.TabIndex = 1
        Me.btnReset.Text = "初期化"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'btnReload
        '
        Me.btnReload.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnReload.Location = New System.Drawing.Point(3, 3)
        Me.btnReload.Name = "btnReload"
        Me.btnReload.Size = New System.Drawing.Size(215, 23)
        Me.btnReload.TabIndex = 0
        Me.btnReload.Text = "再読み込み"
        Me.btnReload.UseVisualStyleBackColor = True
        '
        'btnApply
        '
        Me.btnApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnApply.Location = New System.Drawing.Point(276, 260)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(50, 23)
        Me.btnApply.TabIndex = 3
        Me.btnApply.Text = "適用"
        Me.btnApply.UseVisualStyleBackColor = True
        Me.btnApply.Visible = False
        '
        'lblRevision
        '
        Me.lblRevision.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblRevision.AutoSize = True
        Me.lblRevision.Location = New System.Drawing.Point(10, 265)
        Me.lblRevision.Name = "lblRevision"
        Me.lblRevision.Size = New System.Drawing.Size(49, 12)
        Me.lblRevision.TabIndex = 4
        Me.lblRevision.Text = "Revision"
        '
        'FormOption
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(500, 295)
        Me.Controls.Add(Me.lblRevision)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnCancel)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(446, 334)
        Me.Name = "FormOption"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormOption"
        Me.grpHoverPopupper.ResumeLayout(False)
        Me.grpRegistryPath.ResumeLayout(False)
        Me.grpRegistryPath.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tabTaskTray.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAutoCloser.ResumeLayout(False)
        Me.tabLaunchMenu.ResumeLayout(False)
        Me.grpMenuBuild.ResumeLayout(False)
        Me.grpMenuBuild.PerformLayout()
        CType(Me.nudLumpDepth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLaunchOther.ResumeLayout(False)
        Me.flpLaunchOther.ResumeLayout(False)
        Me.flpLaunchOther.PerformLayout()
        Me.tabItem.ResumeLayout(False)
        Me.grpClassify.ResumeLayout(False)
        Me.grpClassify.PerformLayout()
        Me.grpSort.ResumeLayout(False)
        Me.grpSort.PerformLayout()
        Me.pnlSortDirection.ResumeLayout(False)
        Me.pnlSortDirection.PerformLayout()
        Me.grpItemOther.ResumeLayout(False)
        Me.flpItemOther.ResumeLayout(False)
        Me.flpItemOther.PerformLayout()
        Me.tabSecretMenu.ResumeLayout(False)
        Me.grpMenuLayout.ResumeLayout(False)
        Me.grpMenuLayout.PerformLayout()
        Me.grpKey.ResumeLayout(False)
        Me.grpKey.PerformLayout()
        Me.tlpNewKey.ResumeLayout(False)
        Me.tlpNewKey.PerformLayout()
        Me.tabConsole.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents nudLumpDepth As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents grpHoverPopupper As System.Windows.Forms.GroupBox
    Friend WithEvents grpRegistryPath As System.Windows.Forms.GroupBox
    Friend WithEvents btnChoicePath As System.Windows.Forms.Button
    Friend WithEvents txtRegistryPath As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabLaunchMenu As System.Windows.Forms.TabPage
    Friend WithEvents tabSecretMenu As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents hlpExplain As System.Windows.Forms.HelpProvider
    Friend WithEvents tabTaskTray As System.Windows.Forms.TabPage
    Friend WithEvents chkStartUpBuild As System.Windows.Forms.CheckBox
    Friend WithEvents grpMenuBuild As System.Windows.Forms.GroupBox
    Friend WithEvents grpKey As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tlpNewKey As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkKeyChange As System.Windows.Forms.CheckBox
    Friend WithEvents txtNewPassword As System.Windows.Forms.TextBox
    Friend WithEvents dbtnNewDial As DialButton.DialButton
    Friend WithEvents grpAutoCloser As System.Windows.Forms.GroupBox
    Friend WithEvents flpLaunchOther As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents chkBatchRun As System.Windows.Forms.CheckBox
    Friend WithEvents chkOpenSubDirectory As System.Windows.Forms.CheckBox
    Friend WithEvents grpLaunchOther As System.Windows.Forms.GroupBox
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents chkCloseItem As System.Windows.Forms.CheckBox
    Friend WithEvents grpMenuLayout As System.Windows.Forms.GroupBox
    Friend WithEvents chkMenuVisible As System.Windows.Forms.CheckBox
    Friend WithEvents tabItem As System.Windows.Forms.TabPage
    Friend WithEvents grpSort As System.Windows.Forms.GroupBox
    Friend WithEvents rdoAscendingOrder As System.Windows.Forms.RadioButton
    Friend WithEvents rdoDescendingOrder As System.Windows.Forms.RadioButton
    Friend WithEvents grpItemOther As System.Windows.Forms.GroupBox
    Friend WithEvents flpItemOther As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents chkLargeIcon As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowExtension As System.Windows.Forms.CheckBox
    Friend WithEvents chkExCommandLineOption As System.Windows.Forms.CheckBox
    Friend WithEvents pnlSortDirection As Panel
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents cmbIcon As ComboBox
    Friend WithEvents chkSlipWheel As CheckBox
    Friend WithEvents txtTitle As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents staClose As StepTimeAdjuster
    Friend WithEvents staHover As StepTimeAdjuster
    Friend WithEvents cbxHover As ColorBox
    Friend WithEvents cbxClose As ColorBox
    Friend WithEvents picImage As PictureBox
    Friend WithEvents chkColorCoded As CheckBox
    Friend WithEvents tabConsole As TabPage
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents picIcon As PictureBox
    Friend WithEvents lblCompany As Label
    Friend WithEvents lblCopylight As Label
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents lblTitle As Label
    Friend WithEvents lblRevision As Label
    Friend WithEvents btnReset As Button
    Friend WithEvents btnReload As Button
    Friend WithEvents rdoDictionaryOrder As RadioButton
    Friend WithEvents rdoNaturalOrder As RadioButton
    Friend WithEvents rdoCreateOrder As RadioButton
    Friend WithEvents rdoWriteOrder As RadioButton
    Friend WithEvents btnLockBreak As Button
    Friend WithEvents picLogo As PictureBox
    Friend WithEvents grpClassify As GroupBox
    Friend WithEvents cbxFileItemColor As ColorBox
    Friend WithEvents Label7 As Label
    Friend WithEvents cbxDirItemColor As ColorBox
    Friend WithEvents Label2 As Label
End Class
