Partial Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata usando Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.RegistryPage = New System.Windows.Forms.TabPage()
        Me.RegSecurityUACGroup = New System.Windows.Forms.GroupBox()
        Me.RegSecUACValAdminSigBox = New System.Windows.Forms.CheckBox()
        Me.RegSecUACAdminTokenBox = New System.Windows.Forms.CheckBox()
        Me.RegSecUACVirtBox = New System.Windows.Forms.CheckBox()
        Me.RegSecUIASecDescBox = New System.Windows.Forms.CheckBox()
        Me.RegSecSecLocBox = New System.Windows.Forms.CheckBox()
        Me.RegSecUACSecPromptBox = New System.Windows.Forms.CheckBox()
        Me.RegSecUACUserBox = New System.Windows.Forms.CheckBox()
        Me.RegSecUACAdminBox = New System.Windows.Forms.CheckBox()
        Me.RegSecUACBox = New System.Windows.Forms.CheckBox()
        Me.RegSecInstallerBox = New System.Windows.Forms.CheckBox()
        Me.RegLogGroup = New System.Windows.Forms.GroupBox()
        Me.RegLogUndockBox = New System.Windows.Forms.CheckBox()
        Me.RegLogShutwoLogBox = New System.Windows.Forms.CheckBox()
        Me.RegLogEnfSCBox = New System.Windows.Forms.CheckBox()
        Me.RegSecLegalNoticeTxtButton = New System.Windows.Forms.Button()
        Me.RegSecLegalNoticeCapButton = New System.Windows.Forms.Button()
        Me.RegSecLegalNoticeTxtLabel = New System.Windows.Forms.Label()
        Me.RegSecLegalNoticeCapLabel = New System.Windows.Forms.Label()
        Me.RegSecMiscStoreUserBox = New System.Windows.Forms.CheckBox()
        Me.RegMiscLogonInfoBox = New System.Windows.Forms.CheckBox()
        Me.ExplorerGroup = New System.Windows.Forms.GroupBox()
        Me.ExpDelOFFRadio = New System.Windows.Forms.RadioButton()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.RegExpRemADOptBox = New System.Windows.Forms.CheckBox()
        Me.ExpDelONRadio = New System.Windows.Forms.RadioButton()
        Me.RegExpNoADChangesBox = New System.Windows.Forms.CheckBox()
        Me.RegExpActDeskBox = New System.Windows.Forms.CheckBox()
        Me.ExpDelDisabledRadio = New System.Windows.Forms.RadioButton()
        Me.RegExpActDeskForceBox = New System.Windows.Forms.CheckBox()
        Me.LockDelLabel = New System.Windows.Forms.Label()
        Me.OptimPage = New System.Windows.Forms.TabPage()
        Me.StatsGroup = New System.Windows.Forms.GroupBox()
        Me.FreeSpaceLabel = New System.Windows.Forms.Label()
        Me.WinSystemGroup = New System.Windows.Forms.GroupBox()
        Me.VSSExcludeButton = New System.Windows.Forms.Button()
        Me.VSSCheckButton = New System.Windows.Forms.Button()
        Me.VSSCleanButton = New System.Windows.Forms.Button()
        Me.ExceptLabel2 = New System.Windows.Forms.Label()
        Me.BackupNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.ExceptLabel = New System.Windows.Forms.Label()
        Me.BackupCleanButton = New System.Windows.Forms.Button()
        Me.XPSPCleanBox = New System.Windows.Forms.CheckBox()
        Me.RollbackBox = New System.Windows.Forms.CheckBox()
        Me.HibernateLabel = New System.Windows.Forms.Label()
        Me.HibernateEButton = New System.Windows.Forms.Button()
        Me.HibernateDButton = New System.Windows.Forms.Button()
        Me.NTUninstallButton = New System.Windows.Forms.Button()
        Me.InstallerButton = New System.Windows.Forms.Button()
        Me.WinSXSPicture = New System.Windows.Forms.PictureBox()
        Me.WinSXSButton = New System.Windows.Forms.Button()
        Me.CleanFilesGroup = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CleanupButton = New System.Windows.Forms.Button()
        Me.CleanLabel = New System.Windows.Forms.Label()
        Me.CleanProgressBar = New System.Windows.Forms.ProgressBar()
        Me.CleanTempButton = New System.Windows.Forms.Button()
        Me.InternetPage = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DNSTextBox = New System.Windows.Forms.TextBox()
        Me.HostsDescrLabel = New System.Windows.Forms.Label()
        Me.DNSAdapterLabel = New System.Windows.Forms.Label()
        Me.HostsComboBox = New System.Windows.Forms.ComboBox()
        Me.AdapterComboBox = New System.Windows.Forms.ComboBox()
        Me.DNSComboBox = New System.Windows.Forms.ComboBox()
        Me.DNSPictureBox = New System.Windows.Forms.PictureBox()
        Me.HostsLabel = New System.Windows.Forms.Label()
        Me.DNSButton = New System.Windows.Forms.Button()
        Me.DNSLabel = New System.Windows.Forms.Label()
        Me.HostApplyButton = New System.Windows.Forms.Button()
        Me.HostUpdButton = New System.Windows.Forms.Button()
        Me.SpecialPage = New System.Windows.Forms.TabPage()
        Me.ProducivityGroup = New System.Windows.Forms.GroupBox()
        Me.MenuShow2Label = New System.Windows.Forms.Label()
        Me.MenuDelayNumeric = New System.Windows.Forms.NumericUpDown()
        Me.MenuShowLabel = New System.Windows.Forms.Label()
        Me.MouseDragPixelsLabel = New System.Windows.Forms.Label()
        Me.DragNumeric = New System.Windows.Forms.NumericUpDown()
        Me.MouseDragLabel = New System.Windows.Forms.Label()
        Me.OfficeCompLink = New System.Windows.Forms.LinkLabel()
        Me.Office2Label = New System.Windows.Forms.Label()
        Me.OfficeLabel = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.AHCIBox = New System.Windows.Forms.CheckBox()
        Me.TrimBox = New System.Windows.Forms.CheckBox()
        Me.DualBootButton = New System.Windows.Forms.Button()
        Me.TrimPicture = New System.Windows.Forms.PictureBox()
        Me.AHCIPicture = New System.Windows.Forms.PictureBox()
        Me.SpeSecGroup = New System.Windows.Forms.GroupBox()
        Me.AntiSpyLabel = New System.Windows.Forms.Label()
        Me.AntiSpyLabel2 = New System.Windows.Forms.LinkLabel()
        Me.RDPNumeric = New System.Windows.Forms.NumericUpDown()
        Me.RDPPicture = New System.Windows.Forms.PictureBox()
        Me.RemDLLPicture = New System.Windows.Forms.PictureBox()
        Me.RemDLLStatusLabel = New System.Windows.Forms.Label()
        Me.RDPInsecureLabel = New System.Windows.Forms.Label()
        Me.RemDLLLabel = New System.Windows.Forms.Label()
        Me.RemDLLTrackBar = New System.Windows.Forms.TrackBar()
        Me.RDPLabel = New System.Windows.Forms.Label()
        Me.SEHOPPicture = New System.Windows.Forms.PictureBox()
        Me.SpeSecSEHOPBox = New System.Windows.Forms.CheckBox()
        Me.FixPage = New System.Windows.Forms.TabPage()
        Me.Winsock_reset = New System.Windows.Forms.Button()
        Me.PrinterButton = New System.Windows.Forms.Button()
        Me.ShellButton = New System.Windows.Forms.Button()
        Me.NewFolderButton = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestorePointToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateARestorePointToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutocreateARestorePointAtSStartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegistrationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CheckForUpdatesNowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutocheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTipProvider = New System.Windows.Forms.ToolTip(Me.components)
        Me.FixGroup = New System.Windows.Forms.GroupBox()
        Me.TabControl1.SuspendLayout()
        Me.RegistryPage.SuspendLayout()
        Me.RegSecurityUACGroup.SuspendLayout()
        Me.RegLogGroup.SuspendLayout()
        Me.ExplorerGroup.SuspendLayout()
        Me.OptimPage.SuspendLayout()
        Me.StatsGroup.SuspendLayout()
        Me.WinSystemGroup.SuspendLayout()
        CType(Me.BackupNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WinSXSPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CleanFilesGroup.SuspendLayout()
        Me.InternetPage.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DNSPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SpecialPage.SuspendLayout()
        Me.ProducivityGroup.SuspendLayout()
        CType(Me.MenuDelayNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DragNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.TrimPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AHCIPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SpeSecGroup.SuspendLayout()
        CType(Me.RDPNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RDPPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RemDLLPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RemDLLTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SEHOPPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FixPage.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.FixGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.RegistryPage)
        Me.TabControl1.Controls.Add(Me.OptimPage)
        Me.TabControl1.Controls.Add(Me.InternetPage)
        Me.TabControl1.Controls.Add(Me.SpecialPage)
        Me.TabControl1.Controls.Add(Me.FixPage)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.333333!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(0, 27)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.ShowToolTips = True
        Me.TabControl1.Size = New System.Drawing.Size(903, 649)
        Me.TabControl1.TabIndex = 0
        '
        'RegistryPage
        '
        Me.RegistryPage.AutoScroll = True
        Me.RegistryPage.BackColor = System.Drawing.SystemColors.Control
        Me.RegistryPage.Controls.Add(Me.RegSecurityUACGroup)
        Me.RegistryPage.Controls.Add(Me.RegLogGroup)
        Me.RegistryPage.Controls.Add(Me.ExplorerGroup)
        Me.RegistryPage.Location = New System.Drawing.Point(4, 26)
        Me.RegistryPage.Name = "RegistryPage"
        Me.RegistryPage.Padding = New System.Windows.Forms.Padding(3)
        Me.RegistryPage.Size = New System.Drawing.Size(895, 619)
        Me.RegistryPage.TabIndex = 0
        Me.RegistryPage.Text = "Policies"
        '
        'RegSecurityUACGroup
        '
        Me.RegSecurityUACGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RegSecurityUACGroup.BackColor = System.Drawing.Color.Transparent
        Me.RegSecurityUACGroup.Controls.Add(Me.RegSecUACValAdminSigBox)
        Me.RegSecurityUACGroup.Controls.Add(Me.RegSecUACAdminTokenBox)
        Me.RegSecurityUACGroup.Controls.Add(Me.RegSecUACVirtBox)
        Me.RegSecurityUACGroup.Controls.Add(Me.RegSecUIASecDescBox)
        Me.RegSecurityUACGroup.Controls.Add(Me.RegSecSecLocBox)
        Me.RegSecurityUACGroup.Controls.Add(Me.RegSecUACSecPromptBox)
        Me.RegSecurityUACGroup.Controls.Add(Me.RegSecUACUserBox)
        Me.RegSecurityUACGroup.Controls.Add(Me.RegSecUACAdminBox)
        Me.RegSecurityUACGroup.Controls.Add(Me.RegSecUACBox)
        Me.RegSecurityUACGroup.Controls.Add(Me.RegSecInstallerBox)
        Me.RegSecurityUACGroup.Location = New System.Drawing.Point(8, 162)
        Me.RegSecurityUACGroup.Name = "RegSecurityUACGroup"
        Me.RegSecurityUACGroup.Size = New System.Drawing.Size(879, 300)
        Me.RegSecurityUACGroup.TabIndex = 1
        Me.RegSecurityUACGroup.TabStop = False
        Me.RegSecurityUACGroup.Text = "User Account Control (Windows Vista and above)"
        '
        'RegSecUACValAdminSigBox
        '
        Me.RegSecUACValAdminSigBox.AutoSize = True
        Me.RegSecUACValAdminSigBox.Location = New System.Drawing.Point(6, 266)
        Me.RegSecUACValAdminSigBox.Name = "RegSecUACValAdminSigBox"
        Me.RegSecUACValAdminSigBox.Size = New System.Drawing.Size(373, 21)
        Me.RegSecUACValAdminSigBox.TabIndex = 7
        Me.RegSecUACValAdminSigBox.Tag = "ValidateAdminCodeSignatures"
        Me.RegSecUACValAdminSigBox.Text = "Only elevate executables that are signed and validated"
        Me.ToolTipProvider.SetToolTip(Me.RegSecUACValAdminSigBox, resources.GetString("RegSecUACValAdminSigBox.ToolTip"))
        Me.RegSecUACValAdminSigBox.UseVisualStyleBackColor = True
        '
        'RegSecUACAdminTokenBox
        '
        Me.RegSecUACAdminTokenBox.AutoSize = True
        Me.RegSecUACAdminTokenBox.Location = New System.Drawing.Point(6, 239)
        Me.RegSecUACAdminTokenBox.Name = "RegSecUACAdminTokenBox"
        Me.RegSecUACAdminTokenBox.Size = New System.Drawing.Size(397, 21)
        Me.RegSecUACAdminTokenBox.TabIndex = 6
        Me.RegSecUACAdminTokenBox.Tag = "FilterAdministratorToken"
        Me.RegSecUACAdminTokenBox.Text = "Admin Approval Mode for the built-in Administrator account"
        Me.ToolTipProvider.SetToolTip(Me.RegSecUACAdminTokenBox, resources.GetString("RegSecUACAdminTokenBox.ToolTip"))
        Me.RegSecUACAdminTokenBox.UseVisualStyleBackColor = True
        '
        'RegSecUACVirtBox
        '
        Me.RegSecUACVirtBox.AutoSize = True
        Me.RegSecUACVirtBox.Location = New System.Drawing.Point(6, 212)
        Me.RegSecUACVirtBox.Name = "RegSecUACVirtBox"
        Me.RegSecUACVirtBox.Size = New System.Drawing.Size(403, 21)
        Me.RegSecUACVirtBox.TabIndex = 2
        Me.RegSecUACVirtBox.Tag = "EnableVirtualization"
        Me.RegSecUACVirtBox.Text = "Virtualize file and registry write failures to per-user locations"
        Me.ToolTipProvider.SetToolTip(Me.RegSecUACVirtBox, resources.GetString("RegSecUACVirtBox.ToolTip"))
        Me.RegSecUACVirtBox.UseVisualStyleBackColor = True
        '
        'RegSecUIASecDescBox
        '
        Me.RegSecUIASecDescBox.AutoSize = True
        Me.RegSecUIASecDescBox.Location = New System.Drawing.Point(6, 185)
        Me.RegSecUIASecDescBox.Name = "RegSecUIASecDescBox"
        Me.RegSecUIASecDescBox.Size = New System.Drawing.Size(557, 21)
        Me.RegSecUIASecDescBox.TabIndex = 5
        Me.RegSecUIASecDescBox.Tag = "EnableUIADesktopToggle"
        Me.RegSecUIASecDescBox.Text = "Allow UIAccess applications to prompt for elevation without using the secure desk" & _
            "top"
        Me.ToolTipProvider.SetToolTip(Me.RegSecUIASecDescBox, resources.GetString("RegSecUIASecDescBox.ToolTip"))
        Me.RegSecUIASecDescBox.UseVisualStyleBackColor = True
        '
        'RegSecSecLocBox
        '
        Me.RegSecSecLocBox.AutoSize = True
        Me.RegSecSecLocBox.Location = New System.Drawing.Point(6, 158)
        Me.RegSecSecLocBox.Name = "RegSecSecLocBox"
        Me.RegSecSecLocBox.Size = New System.Drawing.Size(478, 21)
        Me.RegSecSecLocBox.TabIndex = 2
        Me.RegSecSecLocBox.Tag = "EnableSecureUIAPaths"
        Me.RegSecSecLocBox.Text = "Only elevate UIAccess applications that are installed in secure locations"
        Me.ToolTipProvider.SetToolTip(Me.RegSecSecLocBox, resources.GetString("RegSecSecLocBox.ToolTip"))
        Me.RegSecSecLocBox.UseVisualStyleBackColor = True
        '
        'RegSecUACSecPromptBox
        '
        Me.RegSecUACSecPromptBox.AutoSize = True
        Me.RegSecUACSecPromptBox.Location = New System.Drawing.Point(6, 131)
        Me.RegSecUACSecPromptBox.Name = "RegSecUACSecPromptBox"
        Me.RegSecUACSecPromptBox.Size = New System.Drawing.Size(224, 21)
        Me.RegSecUACSecPromptBox.TabIndex = 4
        Me.RegSecUACSecPromptBox.Tag = "PromptOnSecureDesktop"
        Me.RegSecUACSecPromptBox.Text = "UAC prompt on secure desktop"
        Me.ToolTipProvider.SetToolTip(Me.RegSecUACSecPromptBox, resources.GetString("RegSecUACSecPromptBox.ToolTip"))
        Me.RegSecUACSecPromptBox.UseVisualStyleBackColor = True
        '
        'RegSecUACUserBox
        '
        Me.RegSecUACUserBox.AutoSize = True
        Me.RegSecUACUserBox.Location = New System.Drawing.Point(6, 104)
        Me.RegSecUACUserBox.Name = "RegSecUACUserBox"
        Me.RegSecUACUserBox.Size = New System.Drawing.Size(193, 21)
        Me.RegSecUACUserBox.TabIndex = 3
        Me.RegSecUACUserBox.Tag = "ConsentPromptBehaviorUser"
        Me.RegSecUACUserBox.Text = "UAC lock of user accounts"
        Me.ToolTipProvider.SetToolTip(Me.RegSecUACUserBox, resources.GetString("RegSecUACUserBox.ToolTip"))
        Me.RegSecUACUserBox.UseVisualStyleBackColor = True
        '
        'RegSecUACAdminBox
        '
        Me.RegSecUACAdminBox.AutoSize = True
        Me.RegSecUACAdminBox.Location = New System.Drawing.Point(6, 77)
        Me.RegSecUACAdminBox.Name = "RegSecUACAdminBox"
        Me.RegSecUACAdminBox.Size = New System.Drawing.Size(217, 21)
        Me.RegSecUACAdminBox.TabIndex = 2
        Me.RegSecUACAdminBox.Text = "UAC prompt for administrators"
        Me.RegSecUACAdminBox.ThreeState = True
        Me.ToolTipProvider.SetToolTip(Me.RegSecUACAdminBox, "Default value: Intermediate" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Unchecked: No UAC Prompts for" & _
                " Admins" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Intermediate: Prompts Admins to approve action" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Che" & _
                "cked: Prompts Admins to approve action by entering password")
        Me.RegSecUACAdminBox.UseVisualStyleBackColor = True
        '
        'RegSecUACBox
        '
        Me.RegSecUACBox.AutoSize = True
        Me.RegSecUACBox.Location = New System.Drawing.Point(6, 22)
        Me.RegSecUACBox.Name = "RegSecUACBox"
        Me.RegSecUACBox.Size = New System.Drawing.Size(251, 21)
        Me.RegSecUACBox.TabIndex = 1
        Me.RegSecUACBox.Tag = "EnableLUA"
        Me.RegSecUACBox.Text = "Enable User Account Control (UAC)"
        Me.ToolTipProvider.SetToolTip(Me.RegSecUACBox, resources.GetString("RegSecUACBox.ToolTip"))
        Me.RegSecUACBox.UseVisualStyleBackColor = True
        '
        'RegSecInstallerBox
        '
        Me.RegSecInstallerBox.AutoSize = True
        Me.RegSecInstallerBox.Location = New System.Drawing.Point(6, 49)
        Me.RegSecInstallerBox.Name = "RegSecInstallerBox"
        Me.RegSecInstallerBox.Size = New System.Drawing.Size(188, 21)
        Me.RegSecInstallerBox.TabIndex = 1
        Me.RegSecInstallerBox.Tag = "EnableInstallerDetection"
        Me.RegSecInstallerBox.Text = "Enable Installer Detection"
        Me.ToolTipProvider.SetToolTip(Me.RegSecInstallerBox, resources.GetString("RegSecInstallerBox.ToolTip"))
        Me.RegSecInstallerBox.UseVisualStyleBackColor = True
        '
        'RegLogGroup
        '
        Me.RegLogGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RegLogGroup.BackColor = System.Drawing.Color.Transparent
        Me.RegLogGroup.Controls.Add(Me.RegLogUndockBox)
        Me.RegLogGroup.Controls.Add(Me.RegLogShutwoLogBox)
        Me.RegLogGroup.Controls.Add(Me.RegLogEnfSCBox)
        Me.RegLogGroup.Controls.Add(Me.RegSecLegalNoticeTxtButton)
        Me.RegLogGroup.Controls.Add(Me.RegSecLegalNoticeCapButton)
        Me.RegLogGroup.Controls.Add(Me.RegSecLegalNoticeTxtLabel)
        Me.RegLogGroup.Controls.Add(Me.RegSecLegalNoticeCapLabel)
        Me.RegLogGroup.Controls.Add(Me.RegSecMiscStoreUserBox)
        Me.RegLogGroup.Controls.Add(Me.RegMiscLogonInfoBox)
        Me.RegLogGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RegLogGroup.Location = New System.Drawing.Point(8, 16)
        Me.RegLogGroup.Name = "RegLogGroup"
        Me.RegLogGroup.Size = New System.Drawing.Size(879, 140)
        Me.RegLogGroup.TabIndex = 0
        Me.RegLogGroup.TabStop = False
        Me.RegLogGroup.Text = "Log Screen"
        '
        'RegLogUndockBox
        '
        Me.RegLogUndockBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RegLogUndockBox.AutoSize = True
        Me.RegLogUndockBox.Location = New System.Drawing.Point(634, 48)
        Me.RegLogUndockBox.Name = "RegLogUndockBox"
        Me.RegLogUndockBox.Size = New System.Drawing.Size(162, 21)
        Me.RegLogUndockBox.TabIndex = 10
        Me.RegLogUndockBox.Tag = "undockwithoutlogon"
        Me.RegLogUndockBox.Text = "Undock without logon"
        Me.ToolTipProvider.SetToolTip(Me.RegLogUndockBox, resources.GetString("RegLogUndockBox.ToolTip"))
        Me.RegLogUndockBox.UseVisualStyleBackColor = True
        '
        'RegLogShutwoLogBox
        '
        Me.RegLogShutwoLogBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RegLogShutwoLogBox.AutoSize = True
        Me.RegLogShutwoLogBox.Location = New System.Drawing.Point(634, 22)
        Me.RegLogShutwoLogBox.Name = "RegLogShutwoLogBox"
        Me.RegLogShutwoLogBox.Size = New System.Drawing.Size(223, 21)
        Me.RegLogShutwoLogBox.TabIndex = 9
        Me.RegLogShutwoLogBox.Tag = "shutdownwithoutlogon"
        Me.RegLogShutwoLogBox.Text = "Shutdown without logon screen"
        Me.ToolTipProvider.SetToolTip(Me.RegLogShutwoLogBox, resources.GetString("RegLogShutwoLogBox.ToolTip"))
        Me.RegLogShutwoLogBox.UseVisualStyleBackColor = True
        '
        'RegLogEnfSCBox
        '
        Me.RegLogEnfSCBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RegLogEnfSCBox.AutoSize = True
        Me.RegLogEnfSCBox.Location = New System.Drawing.Point(634, 75)
        Me.RegLogEnfSCBox.Name = "RegLogEnfSCBox"
        Me.RegLogEnfSCBox.Size = New System.Drawing.Size(181, 21)
        Me.RegLogEnfSCBox.TabIndex = 8
        Me.RegLogEnfSCBox.Tag = "scforceoption"
        Me.RegLogEnfSCBox.Text = "Force Smart Card log on"
        Me.ToolTipProvider.SetToolTip(Me.RegLogEnfSCBox, resources.GetString("RegLogEnfSCBox.ToolTip"))
        Me.RegLogEnfSCBox.UseVisualStyleBackColor = True
        '
        'RegSecLegalNoticeTxtButton
        '
        Me.RegSecLegalNoticeTxtButton.Location = New System.Drawing.Point(182, 105)
        Me.RegSecLegalNoticeTxtButton.Name = "RegSecLegalNoticeTxtButton"
        Me.RegSecLegalNoticeTxtButton.Size = New System.Drawing.Size(33, 23)
        Me.RegSecLegalNoticeTxtButton.TabIndex = 7
        Me.RegSecLegalNoticeTxtButton.Text = "..."
        Me.RegSecLegalNoticeTxtButton.UseVisualStyleBackColor = True
        '
        'RegSecLegalNoticeCapButton
        '
        Me.RegSecLegalNoticeCapButton.Location = New System.Drawing.Point(182, 76)
        Me.RegSecLegalNoticeCapButton.Name = "RegSecLegalNoticeCapButton"
        Me.RegSecLegalNoticeCapButton.Size = New System.Drawing.Size(33, 23)
        Me.RegSecLegalNoticeCapButton.TabIndex = 6
        Me.RegSecLegalNoticeCapButton.Text = "..."
        Me.RegSecLegalNoticeCapButton.UseVisualStyleBackColor = True
        '
        'RegSecLegalNoticeTxtLabel
        '
        Me.RegSecLegalNoticeTxtLabel.AutoSize = True
        Me.RegSecLegalNoticeTxtLabel.Location = New System.Drawing.Point(6, 108)
        Me.RegSecLegalNoticeTxtLabel.Name = "RegSecLegalNoticeTxtLabel"
        Me.RegSecLegalNoticeTxtLabel.Size = New System.Drawing.Size(122, 17)
        Me.RegSecLegalNoticeTxtLabel.TabIndex = 5
        Me.RegSecLegalNoticeTxtLabel.Text = "Legal Notice Text:"
        Me.ToolTipProvider.SetToolTip(Me.RegSecLegalNoticeTxtLabel, resources.GetString("RegSecLegalNoticeTxtLabel.ToolTip"))
        '
        'RegSecLegalNoticeCapLabel
        '
        Me.RegSecLegalNoticeCapLabel.AutoSize = True
        Me.RegSecLegalNoticeCapLabel.Location = New System.Drawing.Point(6, 79)
        Me.RegSecLegalNoticeCapLabel.Name = "RegSecLegalNoticeCapLabel"
        Me.RegSecLegalNoticeCapLabel.Size = New System.Drawing.Size(143, 17)
        Me.RegSecLegalNoticeCapLabel.TabIndex = 4
        Me.RegSecLegalNoticeCapLabel.Text = "Legal Notice Caption:"
        Me.ToolTipProvider.SetToolTip(Me.RegSecLegalNoticeCapLabel, resources.GetString("RegSecLegalNoticeCapLabel.ToolTip"))
        '
        'RegSecMiscStoreUserBox
        '
        Me.RegSecMiscStoreUserBox.AutoSize = True
        Me.RegSecMiscStoreUserBox.Location = New System.Drawing.Point(6, 49)
        Me.RegSecMiscStoreUserBox.Name = "RegSecMiscStoreUserBox"
        Me.RegSecMiscStoreUserBox.Size = New System.Drawing.Size(312, 21)
        Me.RegSecMiscStoreUserBox.TabIndex = 1
        Me.RegSecMiscStoreUserBox.Tag = "dontdisplaylastusername"
        Me.RegSecMiscStoreUserBox.Text = "Don't display last user name when logging on"
        Me.ToolTipProvider.SetToolTip(Me.RegSecMiscStoreUserBox, resources.GetString("RegSecMiscStoreUserBox.ToolTip"))
        Me.RegSecMiscStoreUserBox.UseVisualStyleBackColor = True
        '
        'RegMiscLogonInfoBox
        '
        Me.RegMiscLogonInfoBox.AutoSize = True
        Me.RegMiscLogonInfoBox.Location = New System.Drawing.Point(6, 22)
        Me.RegMiscLogonInfoBox.Name = "RegMiscLogonInfoBox"
        Me.RegMiscLogonInfoBox.Size = New System.Drawing.Size(231, 21)
        Me.RegMiscLogonInfoBox.TabIndex = 0
        Me.RegMiscLogonInfoBox.Tag = "verbosestatus"
        Me.RegMiscLogonInfoBox.Text = "Informative logon/off messenges"
        Me.ToolTipProvider.SetToolTip(Me.RegMiscLogonInfoBox, resources.GetString("RegMiscLogonInfoBox.ToolTip"))
        Me.RegMiscLogonInfoBox.UseVisualStyleBackColor = True
        '
        'ExplorerGroup
        '
        Me.ExplorerGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ExplorerGroup.BackColor = System.Drawing.Color.Transparent
        Me.ExplorerGroup.Controls.Add(Me.ExpDelOFFRadio)
        Me.ExplorerGroup.Controls.Add(Me.LinkLabel1)
        Me.ExplorerGroup.Controls.Add(Me.RegExpRemADOptBox)
        Me.ExplorerGroup.Controls.Add(Me.ExpDelONRadio)
        Me.ExplorerGroup.Controls.Add(Me.RegExpNoADChangesBox)
        Me.ExplorerGroup.Controls.Add(Me.RegExpActDeskBox)
        Me.ExplorerGroup.Controls.Add(Me.ExpDelDisabledRadio)
        Me.ExplorerGroup.Controls.Add(Me.RegExpActDeskForceBox)
        Me.ExplorerGroup.Controls.Add(Me.LockDelLabel)
        Me.ExplorerGroup.Location = New System.Drawing.Point(8, 468)
        Me.ExplorerGroup.Name = "ExplorerGroup"
        Me.ExplorerGroup.Size = New System.Drawing.Size(879, 133)
        Me.ExplorerGroup.TabIndex = 2
        Me.ExplorerGroup.TabStop = False
        Me.ExplorerGroup.Text = "Windows Explorer"
        '
        'ExpDelOFFRadio
        '
        Me.ExpDelOFFRadio.AutoSize = True
        Me.ExpDelOFFRadio.Location = New System.Drawing.Point(567, 98)
        Me.ExpDelOFFRadio.Name = "ExpDelOFFRadio"
        Me.ExpDelOFFRadio.Size = New System.Drawing.Size(193, 21)
        Me.ExpDelOFFRadio.TabIndex = 9
        Me.ExpDelOFFRadio.Text = "Enabled - Confirmation Off"
        Me.ExpDelOFFRadio.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(604, 50)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(269, 17)
        Me.LinkLabel1.TabIndex = 4
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Customized Active Desktop Restrictions..."
        Me.ToolTipProvider.SetToolTip(Me.LinkLabel1, "Features of the Windows Active Desktop can be selectively controlled by modifying" & _
                " options in the Windows registry")
        Me.LinkLabel1.Visible = False
        '
        'RegExpRemADOptBox
        '
        Me.RegExpRemADOptBox.AutoSize = True
        Me.RegExpRemADOptBox.Location = New System.Drawing.Point(6, 76)
        Me.RegExpRemADOptBox.Name = "RegExpRemADOptBox"
        Me.RegExpRemADOptBox.Size = New System.Drawing.Size(380, 21)
        Me.RegExpRemADOptBox.TabIndex = 3
        Me.RegExpRemADOptBox.Tag = "NoSetActiveDesktop"
        Me.RegExpRemADOptBox.Text = "Remove Active Desktop Options from the Settings Menu"
        Me.ToolTipProvider.SetToolTip(Me.RegExpRemADOptBox, "Default value: unchecked" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The tweak will r" & _
                "emove the Active Desktop options from Settings on the Start Menu.")
        Me.RegExpRemADOptBox.UseVisualStyleBackColor = True
        '
        'ExpDelONRadio
        '
        Me.ExpDelONRadio.AutoSize = True
        Me.ExpDelONRadio.Location = New System.Drawing.Point(368, 98)
        Me.ExpDelONRadio.Name = "ExpDelONRadio"
        Me.ExpDelONRadio.Size = New System.Drawing.Size(193, 21)
        Me.ExpDelONRadio.TabIndex = 8
        Me.ExpDelONRadio.Text = "Enabled - Confirmation On"
        Me.ExpDelONRadio.UseVisualStyleBackColor = True
        '
        'RegExpNoADChangesBox
        '
        Me.RegExpNoADChangesBox.AutoSize = True
        Me.RegExpNoADChangesBox.Location = New System.Drawing.Point(6, 49)
        Me.RegExpNoADChangesBox.Name = "RegExpNoADChangesBox"
        Me.RegExpNoADChangesBox.Size = New System.Drawing.Size(201, 21)
        Me.RegExpNoADChangesBox.TabIndex = 2
        Me.RegExpNoADChangesBox.Tag = "NoActiveDesktopChanges"
        Me.RegExpNoADChangesBox.Text = "No Active Desktop changes"
        Me.ToolTipProvider.SetToolTip(Me.RegExpNoADChangesBox, "Default: checked" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This tweak allows you to have Active Desktop enabled," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "bu" & _
                "t to restrict any changes to the settings.")
        Me.RegExpNoADChangesBox.UseVisualStyleBackColor = True
        '
        'RegExpActDeskBox
        '
        Me.RegExpActDeskBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RegExpActDeskBox.AutoSize = True
        Me.RegExpActDeskBox.Location = New System.Drawing.Point(730, 22)
        Me.RegExpActDeskBox.Name = "RegExpActDeskBox"
        Me.RegExpActDeskBox.Size = New System.Drawing.Size(143, 21)
        Me.RegExpActDeskBox.TabIndex = 1
        Me.RegExpActDeskBox.Tag = "NoActiveDesktop"
        Me.RegExpActDeskBox.Text = "No Active Desktop"
        Me.ToolTipProvider.SetToolTip(Me.RegExpActDeskBox, "Default value: checked" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Recommended value: checked" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This tweak w" & _
                "ill disable the use of the Active Desktop feature.")
        Me.RegExpActDeskBox.UseVisualStyleBackColor = True
        '
        'ExpDelDisabledRadio
        '
        Me.ExpDelDisabledRadio.AutoSize = True
        Me.ExpDelDisabledRadio.Location = New System.Drawing.Point(283, 98)
        Me.ExpDelDisabledRadio.Name = "ExpDelDisabledRadio"
        Me.ExpDelDisabledRadio.Size = New System.Drawing.Size(81, 21)
        Me.ExpDelDisabledRadio.TabIndex = 6
        Me.ExpDelDisabledRadio.Text = "Disabled"
        Me.ExpDelDisabledRadio.UseVisualStyleBackColor = True
        '
        'RegExpActDeskForceBox
        '
        Me.RegExpActDeskForceBox.AutoSize = True
        Me.RegExpActDeskForceBox.Location = New System.Drawing.Point(6, 22)
        Me.RegExpActDeskForceBox.Name = "RegExpActDeskForceBox"
        Me.RegExpActDeskForceBox.Size = New System.Drawing.Size(230, 21)
        Me.RegExpActDeskForceBox.TabIndex = 0
        Me.RegExpActDeskForceBox.Tag = "ForceActiveDesktopOn"
        Me.RegExpActDeskForceBox.Text = "Force the Use of Active Desktop"
        Me.ToolTipProvider.SetToolTip(Me.RegExpActDeskForceBox, resources.GetString("RegExpActDeskForceBox.ToolTip"))
        Me.RegExpActDeskForceBox.UseVisualStyleBackColor = True
        '
        'LockDelLabel
        '
        Me.LockDelLabel.Location = New System.Drawing.Point(6, 100)
        Me.LockDelLabel.Name = "LockDelLabel"
        Me.LockDelLabel.Size = New System.Drawing.Size(268, 19)
        Me.LockDelLabel.TabIndex = 7
        Me.LockDelLabel.Text = "File delete confirmation dialog protection:"
        Me.ToolTipProvider.SetToolTip(Me.LockDelLabel, resources.GetString("LockDelLabel.ToolTip"))
        '
        'OptimPage
        '
        Me.OptimPage.BackColor = System.Drawing.SystemColors.Control
        Me.OptimPage.Controls.Add(Me.StatsGroup)
        Me.OptimPage.Controls.Add(Me.WinSystemGroup)
        Me.OptimPage.Controls.Add(Me.CleanFilesGroup)
        Me.OptimPage.Location = New System.Drawing.Point(4, 26)
        Me.OptimPage.Name = "OptimPage"
        Me.OptimPage.Padding = New System.Windows.Forms.Padding(3)
        Me.OptimPage.Size = New System.Drawing.Size(895, 619)
        Me.OptimPage.TabIndex = 1
        Me.OptimPage.Text = "Cleanup"
        '
        'StatsGroup
        '
        Me.StatsGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatsGroup.BackColor = System.Drawing.Color.Transparent
        Me.StatsGroup.Controls.Add(Me.FreeSpaceLabel)
        Me.StatsGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StatsGroup.Location = New System.Drawing.Point(6, 533)
        Me.StatsGroup.Name = "StatsGroup"
        Me.StatsGroup.Size = New System.Drawing.Size(881, 78)
        Me.StatsGroup.TabIndex = 5
        Me.StatsGroup.TabStop = False
        Me.StatsGroup.Text = "Statistics"
        '
        'FreeSpaceLabel
        '
        Me.FreeSpaceLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FreeSpaceLabel.Enabled = False
        Me.FreeSpaceLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FreeSpaceLabel.Location = New System.Drawing.Point(6, 17)
        Me.FreeSpaceLabel.Name = "FreeSpaceLabel"
        Me.FreeSpaceLabel.Size = New System.Drawing.Size(867, 58)
        Me.FreeSpaceLabel.TabIndex = 2
        Me.FreeSpaceLabel.Text = "Free space at application launch: xxx" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Free space now: xxx" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Cleaned up: xxx"
        '
        'WinSystemGroup
        '
        Me.WinSystemGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WinSystemGroup.BackColor = System.Drawing.Color.Transparent
        Me.WinSystemGroup.Controls.Add(Me.VSSExcludeButton)
        Me.WinSystemGroup.Controls.Add(Me.VSSCheckButton)
        Me.WinSystemGroup.Controls.Add(Me.VSSCleanButton)
        Me.WinSystemGroup.Controls.Add(Me.ExceptLabel2)
        Me.WinSystemGroup.Controls.Add(Me.BackupNumericUpDown)
        Me.WinSystemGroup.Controls.Add(Me.ExceptLabel)
        Me.WinSystemGroup.Controls.Add(Me.BackupCleanButton)
        Me.WinSystemGroup.Controls.Add(Me.XPSPCleanBox)
        Me.WinSystemGroup.Controls.Add(Me.RollbackBox)
        Me.WinSystemGroup.Controls.Add(Me.HibernateLabel)
        Me.WinSystemGroup.Controls.Add(Me.HibernateEButton)
        Me.WinSystemGroup.Controls.Add(Me.HibernateDButton)
        Me.WinSystemGroup.Controls.Add(Me.NTUninstallButton)
        Me.WinSystemGroup.Controls.Add(Me.InstallerButton)
        Me.WinSystemGroup.Controls.Add(Me.WinSXSPicture)
        Me.WinSystemGroup.Controls.Add(Me.WinSXSButton)
        Me.WinSystemGroup.Location = New System.Drawing.Point(6, 132)
        Me.WinSystemGroup.Name = "WinSystemGroup"
        Me.WinSystemGroup.Size = New System.Drawing.Size(881, 277)
        Me.WinSystemGroup.TabIndex = 3
        Me.WinSystemGroup.TabStop = False
        Me.WinSystemGroup.Text = "Windows® System Files"
        '
        'VSSExcludeButton
        '
        Me.VSSExcludeButton.Location = New System.Drawing.Point(384, 162)
        Me.VSSExcludeButton.Name = "VSSExcludeButton"
        Me.VSSExcludeButton.Size = New System.Drawing.Size(233, 29)
        Me.VSSExcludeButton.TabIndex = 13
        Me.VSSExcludeButton.Text = "Exclude files from VSS backup..."
        Me.VSSExcludeButton.UseVisualStyleBackColor = True
        '
        'VSSCheckButton
        '
        Me.VSSCheckButton.Location = New System.Drawing.Point(245, 162)
        Me.VSSCheckButton.Name = "VSSCheckButton"
        Me.VSSCheckButton.Size = New System.Drawing.Size(133, 29)
        Me.VSSCheckButton.TabIndex = 12
        Me.VSSCheckButton.Text = "Check VSS State"
        Me.ToolTipProvider.SetToolTip(Me.VSSCheckButton, resources.GetString("VSSCheckButton.ToolTip"))
        Me.VSSCheckButton.UseVisualStyleBackColor = True
        '
        'VSSCleanButton
        '
        Me.VSSCleanButton.Location = New System.Drawing.Point(6, 162)
        Me.VSSCleanButton.Name = "VSSCleanButton"
        Me.VSSCleanButton.Size = New System.Drawing.Size(233, 29)
        Me.VSSCleanButton.TabIndex = 11
        Me.VSSCleanButton.Text = "Clean/Repair VSS"
        Me.ToolTipProvider.SetToolTip(Me.VSSCleanButton, "Repair and/or clean up any dead VSS (Volume Shadow Service) snapshots." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Some defect systems accumulate" & _
                " hundreds of VSS snapshots that persist" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in the system and cause Windows to become unresponsive.")
        Me.VSSCleanButton.UseVisualStyleBackColor = True
        '
        'ExceptLabel2
        '
        Me.ExceptLabel2.AutoSize = True
        Me.ExceptLabel2.Location = New System.Drawing.Point(384, 133)
        Me.ExceptLabel2.Name = "ExceptLabel2"
        Me.ExceptLabel2.Size = New System.Drawing.Size(84, 17)
        Me.ExceptLabel2.TabIndex = 10
        Me.ExceptLabel2.Text = "latest points"
        '
        'BackupNumericUpDown
        '
        Me.BackupNumericUpDown.Location = New System.Drawing.Point(333, 131)
        Me.BackupNumericUpDown.Name = "BackupNumericUpDown"
        Me.BackupNumericUpDown.Size = New System.Drawing.Size(45, 23)
        Me.BackupNumericUpDown.TabIndex = 5
        Me.ToolTipProvider.SetToolTip(Me.BackupNumericUpDown, "Select the number of latest backups to keep." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Set 0 to keep no backups." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Recommended:" & _
                " 1")
        Me.BackupNumericUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ExceptLabel
        '
        Me.ExceptLabel.AutoSize = True
        Me.ExceptLabel.Location = New System.Drawing.Point(245, 133)
        Me.ExceptLabel.Name = "ExceptLabel"
        Me.ExceptLabel.Size = New System.Drawing.Size(82, 17)
        Me.ExceptLabel.TabIndex = 9
        Me.ExceptLabel.Text = "Except from"
        '
        'BackupCleanButton
        '
        Me.BackupCleanButton.Location = New System.Drawing.Point(6, 127)
        Me.BackupCleanButton.Name = "BackupCleanButton"
        Me.BackupCleanButton.Size = New System.Drawing.Size(233, 29)
        Me.BackupCleanButton.TabIndex = 5
        Me.BackupCleanButton.Text = "Delete System Restore Points" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This command works only for Win" & _
            "dows Server 2008 and Windows Server 2008 R2."
        Me.BackupCleanButton.UseVisualStyleBackColor = True
        '
        'XPSPCleanBox
        '
        Me.XPSPCleanBox.AutoSize = True
        Me.XPSPCleanBox.Location = New System.Drawing.Point(245, 97)
        Me.XPSPCleanBox.Name = "XPSPCleanBox"
        Me.XPSPCleanBox.Size = New System.Drawing.Size(292, 21)
        Me.XPSPCleanBox.TabIndex = 4
        Me.XPSPCleanBox.Text = "Also remove XP Service Pack backup files"
        Me.ToolTipProvider.SetToolTip(Me.XPSPCleanBox, resources.GetString("XPSPCleanBox.ToolTip"))
        Me.XPSPCleanBox.UseVisualStyleBackColor = True
        '
        'RollbackBox
        '
        Me.RollbackBox.AutoSize = True
        Me.RollbackBox.Location = New System.Drawing.Point(245, 62)
        Me.RollbackBox.Name = "RollbackBox"
        Me.RollbackBox.Size = New System.Drawing.Size(190, 21)
        Me.RollbackBox.TabIndex = 8
        Me.RollbackBox.Text = "Also remove Rollback Info"
        Me.ToolTipProvider.SetToolTip(Me.RollbackBox, resources.GetString("RollbackBox.ToolTip"))
        Me.RollbackBox.UseVisualStyleBackColor = True
        '
        'HibernateLabel
        '
        Me.HibernateLabel.AutoSize = True
        Me.HibernateLabel.Location = New System.Drawing.Point(6, 242)
        Me.HibernateLabel.Name = "HibernateLabel"
        Me.HibernateLabel.Size = New System.Drawing.Size(85, 17)
        Me.HibernateLabel.TabIndex = 7
        Me.HibernateLabel.Text = "Hibernation:"
        Me.ToolTipProvider.SetToolTip(Me.HibernateLabel, "Default state: On in XP, Usually Off in Vista and 7" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sets the s" & _
                "tatus of the Hibernation shutdown feature." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Recommended: If you don'" & _
                "t need this feature, disable it to save space." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'HibernateEButton
        '
        Me.HibernateEButton.Location = New System.Drawing.Point(178, 236)
        Me.HibernateEButton.Name = "HibernateEButton"
        Me.HibernateEButton.Size = New System.Drawing.Size(75, 29)
        Me.HibernateEButton.TabIndex = 6
        Me.HibernateEButton.Text = "Enable"
        Me.ToolTipProvider.SetToolTip(Me.HibernateEButton, "Re-enables the Windows Hibernation feature")
        Me.HibernateEButton.UseVisualStyleBackColor = True
        '
        'HibernateDButton
        '
        Me.HibernateDButton.Location = New System.Drawing.Point(97, 236)
        Me.HibernateDButton.Name = "HibernateDButton"
        Me.HibernateDButton.Size = New System.Drawing.Size(75, 29)
        Me.HibernateDButton.TabIndex = 5
        Me.HibernateDButton.Text = "Disable"
        Me.ToolTipProvider.SetToolTip(Me.HibernateDButton, "Disables the Windows Hibernation feature and deletes the associated data")
        Me.HibernateDButton.UseVisualStyleBackColor = True
        '
        'NTUninstallButton
        '
        Me.NTUninstallButton.Location = New System.Drawing.Point(6, 92)
        Me.NTUninstallButton.Name = "NTUninstallButton"
        Me.NTUninstallButton.Size = New System.Drawing.Size(233, 29)
        Me.NTUninstallButton.TabIndex = 3
        Me.NTUninstallButton.Text = "Remove Update Backups (XP)"
        Me.ToolTipProvider.SetToolTip(Me.NTUninstallButton, resources.GetString("NTUninstallButton.ToolTip"))
        Me.NTUninstallButton.UseVisualStyleBackColor = True
        '
        'InstallerButton
        '
        Me.InstallerButton.Location = New System.Drawing.Point(6, 57)
        Me.InstallerButton.Name = "InstallerButton"
        Me.InstallerButton.Size = New System.Drawing.Size(233, 29)
        Me.InstallerButton.TabIndex = 2
        Me.InstallerButton.Text = "Clean Windows Installer Folder"
        Me.InstallerButton.UseVisualStyleBackColor = True
        '
        'WinSXSPicture
        '
        Me.WinSXSPicture.Image = My.Resources.Resources._24
        Me.WinSXSPicture.Location = New System.Drawing.Point(181, 27)
        Me.WinSXSPicture.Name = "WinSXSPicture"
        Me.WinSXSPicture.Size = New System.Drawing.Size(19, 19)
        Me.WinSXSPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.WinSXSPicture.TabIndex = 1
        Me.WinSXSPicture.TabStop = False
        '
        'WinSXSButton
        '
        Me.WinSXSButton.Location = New System.Drawing.Point(6, 22)
        Me.WinSXSButton.Name = "WinSXSButton"
        Me.WinSXSButton.Size = New System.Drawing.Size(169, 29)
        Me.WinSXSButton.TabIndex = 0
        Me.WinSXSButton.Text = "Clean WinSXS Folder"
        Me.ToolTipProvider.SetToolTip(Me.WinSXSButton, resources.GetString("WinSXSButton.ToolTip"))
        Me.WinSXSButton.UseVisualStyleBackColor = True
        '
        'CleanFilesGroup
        '
        Me.CleanFilesGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CleanFilesGroup.BackColor = System.Drawing.Color.Transparent
        Me.CleanFilesGroup.Controls.Add(Me.Button1)
        Me.CleanFilesGroup.Controls.Add(Me.CleanupButton)
        Me.CleanFilesGroup.Controls.Add(Me.CleanLabel)
        Me.CleanFilesGroup.Controls.Add(Me.CleanProgressBar)
        Me.CleanFilesGroup.Controls.Add(Me.CleanTempButton)
        Me.CleanFilesGroup.Location = New System.Drawing.Point(6, 16)
        Me.CleanFilesGroup.Name = "CleanFilesGroup"
        Me.CleanFilesGroup.Size = New System.Drawing.Size(881, 110)
        Me.CleanFilesGroup.TabIndex = 1
        Me.CleanFilesGroup.TabStop = False
        Me.CleanFilesGroup.Text = "Temporary Files"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(366, 22)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(213, 29)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "IE Temporary Files Cleanup"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'CleanupButton
        '
        Me.CleanupButton.Location = New System.Drawing.Point(225, 22)
        Me.CleanupButton.Name = "CleanupButton"
        Me.CleanupButton.Size = New System.Drawing.Size(135, 29)
        Me.CleanupButton.TabIndex = 6
        Me.CleanupButton.Text = "Advanced cleanup"
        Me.ToolTipProvider.SetToolTip(Me.CleanupButton, "Starts the Windows Cleanup manager with the hidden options enabled")
        Me.CleanupButton.UseVisualStyleBackColor = True
        '
        'CleanLabel
        '
        Me.CleanLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CleanLabel.BackColor = System.Drawing.Color.Transparent
        Me.CleanLabel.Location = New System.Drawing.Point(6, 83)
        Me.CleanLabel.Name = "CleanLabel"
        Me.CleanLabel.Size = New System.Drawing.Size(867, 19)
        Me.CleanLabel.TabIndex = 2
        Me.CleanLabel.Text = "Click Cleanup..."
        Me.CleanLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CleanProgressBar
        '
        Me.CleanProgressBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CleanProgressBar.Location = New System.Drawing.Point(6, 57)
        Me.CleanProgressBar.Name = "CleanProgressBar"
        Me.CleanProgressBar.Size = New System.Drawing.Size(867, 23)
        Me.CleanProgressBar.TabIndex = 1
        '
        'CleanTempButton
        '
        Me.CleanTempButton.Location = New System.Drawing.Point(6, 22)
        Me.CleanTempButton.Name = "CleanTempButton"
        Me.CleanTempButton.Size = New System.Drawing.Size(213, 29)
        Me.CleanTempButton.TabIndex = 0
        Me.CleanTempButton.Text = "Clean up temporary folders"
        Me.ToolTipProvider.SetToolTip(Me.CleanTempButton, "Click to clean your personal temporary folder plus your Windows Temporary folder!")
        Me.CleanTempButton.UseVisualStyleBackColor = True
        '
        'InternetPage
        '
        Me.InternetPage.BackColor = System.Drawing.SystemColors.Control
        Me.InternetPage.Controls.Add(Me.GroupBox2)
        Me.InternetPage.Location = New System.Drawing.Point(4, 26)
        Me.InternetPage.Name = "InternetPage"
        Me.InternetPage.Padding = New System.Windows.Forms.Padding(3)
        Me.InternetPage.Size = New System.Drawing.Size(895, 619)
        Me.InternetPage.TabIndex = 3
        Me.InternetPage.Text = "Internet"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.DNSTextBox)
        Me.GroupBox2.Controls.Add(Me.HostsDescrLabel)
        Me.GroupBox2.Controls.Add(Me.DNSAdapterLabel)
        Me.GroupBox2.Controls.Add(Me.HostsComboBox)
        Me.GroupBox2.Controls.Add(Me.AdapterComboBox)
        Me.GroupBox2.Controls.Add(Me.DNSComboBox)
        Me.GroupBox2.Controls.Add(Me.DNSPictureBox)
        Me.GroupBox2.Controls.Add(Me.HostsLabel)
        Me.GroupBox2.Controls.Add(Me.DNSButton)
        Me.GroupBox2.Controls.Add(Me.DNSLabel)
        Me.GroupBox2.Controls.Add(Me.HostApplyButton)
        Me.GroupBox2.Controls.Add(Me.HostUpdButton)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 16)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(881, 160)
        Me.GroupBox2.TabIndex = 16
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Passive Protection"
        '
        'DNSTextBox
        '
        Me.DNSTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DNSTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DNSTextBox.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.DNSTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.333333!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.DNSTextBox.ForeColor = System.Drawing.Color.SteelBlue
        Me.DNSTextBox.Location = New System.Drawing.Point(287, 74)
        Me.DNSTextBox.Multiline = True
        Me.DNSTextBox.Name = "DNSTextBox"
        Me.DNSTextBox.ReadOnly = True
        Me.DNSTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DNSTextBox.ShortcutsEnabled = False
        Me.DNSTextBox.Size = New System.Drawing.Size(443, 80)
        Me.DNSTextBox.TabIndex = 17
        Me.DNSTextBox.TabStop = False
        Me.DNSTextBox.Text = "Select an adapter for details."
        Me.DNSTextBox.WordWrap = False
        '
        'HostsDescrLabel
        '
        Me.HostsDescrLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.HostsDescrLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.HostsDescrLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.333333!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.HostsDescrLabel.ForeColor = System.Drawing.Color.SteelBlue
        Me.HostsDescrLabel.Location = New System.Drawing.Point(284, 19)
        Me.HostsDescrLabel.Name = "HostsDescrLabel"
        Me.HostsDescrLabel.Size = New System.Drawing.Size(365, 23)
        Me.HostsDescrLabel.TabIndex = 7
        Me.HostsDescrLabel.Text = "Select a filter for a description."
        Me.HostsDescrLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DNSAdapterLabel
        '
        Me.DNSAdapterLabel.Location = New System.Drawing.Point(284, 51)
        Me.DNSAdapterLabel.Name = "DNSAdapterLabel"
        Me.DNSAdapterLabel.Size = New System.Drawing.Size(132, 20)
        Me.DNSAdapterLabel.TabIndex = 15
        Me.DNSAdapterLabel.Text = "Adapter to apply to:"
        '
        'HostsComboBox
        '
        Me.HostsComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.HostsComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.333333!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.HostsComboBox.Items.AddRange(New Object() {"None", "Default", "hpHosts", "MVPS", "PGL"})
        Me.HostsComboBox.Location = New System.Drawing.Point(137, 17)
        Me.HostsComboBox.Name = "HostsComboBox"
        Me.HostsComboBox.Size = New System.Drawing.Size(141, 25)
        Me.HostsComboBox.TabIndex = 1
        '
        'AdapterComboBox
        '
        Me.AdapterComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AdapterComboBox.DropDownWidth = 427
        Me.AdapterComboBox.Location = New System.Drawing.Point(422, 46)
        Me.AdapterComboBox.Name = "AdapterComboBox"
        Me.AdapterComboBox.Size = New System.Drawing.Size(227, 25)
        Me.AdapterComboBox.TabIndex = 14
        '
        'DNSComboBox
        '
        Me.DNSComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DNSComboBox.DropDownWidth = 180
        Me.DNSComboBox.FormattingEnabled = True
        Me.DNSComboBox.Items.AddRange(New Object() {"Original / Custom", "Dynamic DNS", "Google DNS", "OpenDNS", "FoolDNS", "OpenDNS Family Shield", "Norton DNS", "DNS Advantage", "ScrubIt"})
        Me.DNSComboBox.Location = New System.Drawing.Point(137, 48)
        Me.DNSComboBox.Name = "DNSComboBox"
        Me.DNSComboBox.Size = New System.Drawing.Size(115, 25)
        Me.DNSComboBox.TabIndex = 2
        '
        'DNSPictureBox
        '
        Me.DNSPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DNSPictureBox.Image = My.Resources.Resources._24
        Me.DNSPictureBox.Location = New System.Drawing.Point(258, 51)
        Me.DNSPictureBox.Name = "DNSPictureBox"
        Me.DNSPictureBox.Size = New System.Drawing.Size(19, 19)
        Me.DNSPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.DNSPictureBox.TabIndex = 13
        Me.DNSPictureBox.TabStop = False
        Me.ToolTipProvider.SetToolTip(Me.DNSPictureBox, "Click for selected DNS info")
        '
        'HostsLabel
        '
        Me.HostsLabel.Location = New System.Drawing.Point(9, 20)
        Me.HostsLabel.Name = "HostsLabel"
        Me.HostsLabel.Size = New System.Drawing.Size(122, 22)
        Me.HostsLabel.TabIndex = 3
        Me.HostsLabel.Text = "Hosts Protection:"
        '
        'DNSButton
        '
        Me.DNSButton.Location = New System.Drawing.Point(655, 46)
        Me.DNSButton.Name = "DNSButton"
        Me.DNSButton.Size = New System.Drawing.Size(75, 26)
        Me.DNSButton.TabIndex = 9
        Me.DNSButton.Text = "Apply"
        Me.DNSButton.UseVisualStyleBackColor = True
        '
        'DNSLabel
        '
        Me.DNSLabel.Location = New System.Drawing.Point(9, 51)
        Me.DNSLabel.Name = "DNSLabel"
        Me.DNSLabel.Size = New System.Drawing.Size(122, 20)
        Me.DNSLabel.TabIndex = 4
        Me.DNSLabel.Text = "DNS Protection:"
        '
        'HostApplyButton
        '
        Me.HostApplyButton.Location = New System.Drawing.Point(655, 17)
        Me.HostApplyButton.Name = "HostApplyButton"
        Me.HostApplyButton.Size = New System.Drawing.Size(75, 25)
        Me.HostApplyButton.TabIndex = 5
        Me.HostApplyButton.Text = "Apply"
        Me.HostApplyButton.UseVisualStyleBackColor = True
        '
        'HostUpdButton
        '
        Me.HostUpdButton.Location = New System.Drawing.Point(736, 17)
        Me.HostUpdButton.Name = "HostUpdButton"
        Me.HostUpdButton.Size = New System.Drawing.Size(139, 25)
        Me.HostUpdButton.TabIndex = 6
        Me.HostUpdButton.Text = "Check for Updates"
        Me.HostUpdButton.UseVisualStyleBackColor = True
        '
        'SpecialPage
        '
        Me.SpecialPage.BackColor = System.Drawing.SystemColors.Control
        Me.SpecialPage.Controls.Add(Me.ProducivityGroup)
        Me.SpecialPage.Controls.Add(Me.GroupBox1)
        Me.SpecialPage.Controls.Add(Me.SpeSecGroup)
        Me.SpecialPage.Location = New System.Drawing.Point(4, 26)
        Me.SpecialPage.Name = "SpecialPage"
        Me.SpecialPage.Padding = New System.Windows.Forms.Padding(3)
        Me.SpecialPage.Size = New System.Drawing.Size(895, 619)
        Me.SpecialPage.TabIndex = 2
        Me.SpecialPage.Text = "Special"
        '
        'ProducivityGroup
        '
        Me.ProducivityGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProducivityGroup.Controls.Add(Me.MenuShow2Label)
        Me.ProducivityGroup.Controls.Add(Me.MenuDelayNumeric)
        Me.ProducivityGroup.Controls.Add(Me.MenuShowLabel)
        Me.ProducivityGroup.Controls.Add(Me.MouseDragPixelsLabel)
        Me.ProducivityGroup.Controls.Add(Me.DragNumeric)
        Me.ProducivityGroup.Controls.Add(Me.MouseDragLabel)
        Me.ProducivityGroup.Controls.Add(Me.OfficeCompLink)
        Me.ProducivityGroup.Controls.Add(Me.Office2Label)
        Me.ProducivityGroup.Controls.Add(Me.OfficeLabel)
        Me.ProducivityGroup.Location = New System.Drawing.Point(8, 267)
        Me.ProducivityGroup.Name = "ProducivityGroup"
        Me.ProducivityGroup.Size = New System.Drawing.Size(879, 172)
        Me.ProducivityGroup.TabIndex = 21
        Me.ProducivityGroup.TabStop = False
        Me.ProducivityGroup.Text = "Producivity"
        '
        'MenuShow2Label
        '
        Me.MenuShow2Label.AutoSize = True
        Me.MenuShow2Label.Location = New System.Drawing.Point(224, 102)
        Me.MenuShow2Label.Name = "MenuShow2Label"
        Me.MenuShow2Label.Size = New System.Drawing.Size(84, 17)
        Me.MenuShow2Label.TabIndex = 25
        Me.MenuShow2Label.Text = "milliseconds"
        '
        'MenuDelayNumeric
        '
        Me.MenuDelayNumeric.Location = New System.Drawing.Point(147, 100)
        Me.MenuDelayNumeric.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.MenuDelayNumeric.Name = "MenuDelayNumeric"
        Me.MenuDelayNumeric.Size = New System.Drawing.Size(71, 23)
        Me.MenuDelayNumeric.TabIndex = 24
        Me.MenuDelayNumeric.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTipProvider.SetToolTip(Me.MenuDelayNumeric, "Default: 200" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Recommended: 100" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Minimum: 0 Maximum: 10.000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This is the time (in milliseconds) that the menus del" & _
                "ay their appearance.")
        Me.MenuDelayNumeric.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'MenuShowLabel
        '
        Me.MenuShowLabel.Location = New System.Drawing.Point(7, 102)
        Me.MenuShowLabel.Name = "MenuShowLabel"
        Me.MenuShowLabel.Size = New System.Drawing.Size(134, 21)
        Me.MenuShowLabel.TabIndex = 22
        Me.MenuShowLabel.Text = "Menu show delay:"
        '
        'MouseDragPixelsLabel
        '
        Me.MouseDragPixelsLabel.AutoSize = True
        Me.MouseDragPixelsLabel.Location = New System.Drawing.Point(224, 73)
        Me.MouseDragPixelsLabel.Name = "MouseDragPixelsLabel"
        Me.MouseDragPixelsLabel.Size = New System.Drawing.Size(43, 17)
        Me.MouseDragPixelsLabel.TabIndex = 23
        Me.MouseDragPixelsLabel.Text = "pixels"
        '
        'DragNumeric
        '
        Me.DragNumeric.BackColor = System.Drawing.Color.White
        Me.DragNumeric.Location = New System.Drawing.Point(173, 71)
        Me.DragNumeric.Maximum = New Decimal(New Integer() {124, 0, 0, 0})
        Me.DragNumeric.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.DragNumeric.Name = "DragNumeric"
        Me.DragNumeric.Size = New System.Drawing.Size(45, 23)
        Me.DragNumeric.TabIndex = 22
        Me.DragNumeric.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.DragNumeric.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'MouseDragLabel
        '
        Me.MouseDragLabel.Location = New System.Drawing.Point(7, 73)
        Me.MouseDragLabel.Name = "MouseDragLabel"
        Me.MouseDragLabel.Size = New System.Drawing.Size(160, 21)
        Me.MouseDragLabel.TabIndex = 21
        Me.MouseDragLabel.Text = "Mouse drag sensitivity:"
        Me.ToolTipProvider.SetToolTip(Me.MouseDragLabel, resources.GetString("MouseDragLabel.ToolTip"))
        '
        'OfficeCompLink
        '
        Me.OfficeCompLink.AutoSize = True
        Me.OfficeCompLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OfficeCompLink.Location = New System.Drawing.Point(817, 36)
        Me.OfficeCompLink.Name = "OfficeCompLink"
        Me.OfficeCompLink.Size = New System.Drawing.Size(56, 17)
        Me.OfficeCompLink.TabIndex = 19
        Me.OfficeCompLink.TabStop = True
        Me.OfficeCompLink.Text = "Install..."
        Me.OfficeCompLink.Visible = False
        '
        'Office2Label
        '
        Me.Office2Label.AutoSize = True
        Me.Office2Label.Location = New System.Drawing.Point(7, 19)
        Me.Office2Label.Name = "Office2Label"
        Me.Office2Label.Size = New System.Drawing.Size(228, 17)
        Me.Office2Label.TabIndex = 20
        Me.Office2Label.Text = "Microsoft Office Compatibility Pack:"
        Me.ToolTipProvider.SetToolTip(Me.Office2Label, resources.GetString("Office2Label.ToolTip"))
        '
        'OfficeLabel
        '
        Me.OfficeLabel.AutoSize = True
        Me.OfficeLabel.Location = New System.Drawing.Point(6, 36)
        Me.OfficeLabel.Name = "OfficeLabel"
        Me.OfficeLabel.Size = New System.Drawing.Size(313, 17)
        Me.OfficeLabel.TabIndex = 17
        Me.OfficeLabel.Text = "Version of Microsoft Office detected: not present"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.AHCIBox)
        Me.GroupBox1.Controls.Add(Me.TrimBox)
        Me.GroupBox1.Controls.Add(Me.DualBootButton)
        Me.GroupBox1.Controls.Add(Me.TrimPicture)
        Me.GroupBox1.Controls.Add(Me.AHCIPicture)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 180)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(879, 81)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Performance"
        '
        'AHCIBox
        '
        Me.AHCIBox.AutoSize = True
        Me.AHCIBox.Location = New System.Drawing.Point(6, 22)
        Me.AHCIBox.Name = "AHCIBox"
        Me.AHCIBox.Size = New System.Drawing.Size(347, 21)
        Me.AHCIBox.TabIndex = 7
        Me.AHCIBox.Text = "Advanced Host Controller Interface (AHCI) enabled"
        Me.ToolTipProvider.SetToolTip(Me.AHCIBox, resources.GetString("AHCIBox.ToolTip"))
        Me.AHCIBox.UseVisualStyleBackColor = True
        '
        'TrimBox
        '
        Me.TrimBox.AutoSize = True
        Me.TrimBox.Location = New System.Drawing.Point(6, 49)
        Me.TrimBox.Name = "TrimBox"
        Me.TrimBox.Size = New System.Drawing.Size(292, 21)
        Me.TrimBox.TabIndex = 6
        Me.TrimBox.Text = "TRIM command enabled (Windows 7 only)"
        Me.ToolTipProvider.SetToolTip(Me.TrimBox, resources.GetString("TrimBox.ToolTip"))
        Me.TrimBox.UseVisualStyleBackColor = True
        '
        'DualBootButton
        '
        Me.DualBootButton.Location = New System.Drawing.Point(389, 19)
        Me.DualBootButton.Name = "DualBootButton"
        Me.DualBootButton.Size = New System.Drawing.Size(175, 24)
        Me.DualBootButton.TabIndex = 12
        Me.DualBootButton.Text = "Fix dual boot system"
        Me.ToolTipProvider.SetToolTip(Me.DualBootButton, resources.GetString("DualBootButton.ToolTip"))
        Me.DualBootButton.UseVisualStyleBackColor = True
        '
        'TrimPicture
        '
        Me.TrimPicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TrimPicture.Image = My.Resources.Resources._24
        Me.TrimPicture.Location = New System.Drawing.Point(304, 49)
        Me.TrimPicture.Name = "TrimPicture"
        Me.TrimPicture.Size = New System.Drawing.Size(19, 19)
        Me.TrimPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.TrimPicture.TabIndex = 10
        Me.TrimPicture.TabStop = False
        '
        'AHCIPicture
        '
        Me.AHCIPicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AHCIPicture.Image = My.Resources.Resources._24
        Me.AHCIPicture.Location = New System.Drawing.Point(359, 22)
        Me.AHCIPicture.Name = "AHCIPicture"
        Me.AHCIPicture.Size = New System.Drawing.Size(19, 19)
        Me.AHCIPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.AHCIPicture.TabIndex = 11
        Me.AHCIPicture.TabStop = False
        '
        'SpeSecGroup
        '
        Me.SpeSecGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SpeSecGroup.Controls.Add(Me.AntiSpyLabel)
        Me.SpeSecGroup.Controls.Add(Me.AntiSpyLabel2)
        Me.SpeSecGroup.Controls.Add(Me.RDPNumeric)
        Me.SpeSecGroup.Controls.Add(Me.RDPPicture)
        Me.SpeSecGroup.Controls.Add(Me.RemDLLPicture)
        Me.SpeSecGroup.Controls.Add(Me.RemDLLStatusLabel)
        Me.SpeSecGroup.Controls.Add(Me.RDPInsecureLabel)
        Me.SpeSecGroup.Controls.Add(Me.RemDLLLabel)
        Me.SpeSecGroup.Controls.Add(Me.RemDLLTrackBar)
        Me.SpeSecGroup.Controls.Add(Me.RDPLabel)
        Me.SpeSecGroup.Controls.Add(Me.SEHOPPicture)
        Me.SpeSecGroup.Controls.Add(Me.SpeSecSEHOPBox)
        Me.SpeSecGroup.Location = New System.Drawing.Point(8, 16)
        Me.SpeSecGroup.Name = "SpeSecGroup"
        Me.SpeSecGroup.Size = New System.Drawing.Size(879, 158)
        Me.SpeSecGroup.TabIndex = 1
        Me.SpeSecGroup.TabStop = False
        Me.SpeSecGroup.Text = "Security"
        '
        'AntiSpyLabel
        '
        Me.AntiSpyLabel.AutoSize = True
        Me.AntiSpyLabel.Location = New System.Drawing.Point(6, 116)
        Me.AntiSpyLabel.Name = "AntiSpyLabel"
        Me.AntiSpyLabel.Size = New System.Drawing.Size(220, 17)
        Me.AntiSpyLabel.TabIndex = 19
        Me.AntiSpyLabel.Text = "AntiSpyware Protection Level: OK"
        '
        'AntiSpyLabel2
        '
        Me.AntiSpyLabel2.AutoSize = True
        Me.AntiSpyLabel2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AntiSpyLabel2.Location = New System.Drawing.Point(817, 116)
        Me.AntiSpyLabel2.Name = "AntiSpyLabel2"
        Me.AntiSpyLabel2.Size = New System.Drawing.Size(56, 17)
        Me.AntiSpyLabel2.TabIndex = 18
        Me.AntiSpyLabel2.TabStop = True
        Me.AntiSpyLabel2.Text = "Install..."
        Me.AntiSpyLabel2.Visible = False
        '
        'RDPNumeric
        '
        Me.RDPNumeric.Location = New System.Drawing.Point(349, 50)
        Me.RDPNumeric.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.RDPNumeric.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RDPNumeric.Name = "RDPNumeric"
        Me.RDPNumeric.Size = New System.Drawing.Size(100, 23)
        Me.RDPNumeric.TabIndex = 17
        Me.RDPNumeric.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RDPNumeric.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RDPPicture
        '
        Me.RDPPicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RDPPicture.Image = My.Resources.Resources._24
        Me.RDPPicture.Location = New System.Drawing.Point(455, 52)
        Me.RDPPicture.Name = "RDPPicture"
        Me.RDPPicture.Size = New System.Drawing.Size(19, 19)
        Me.RDPPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.RDPPicture.TabIndex = 16
        Me.RDPPicture.TabStop = False
        '
        'RemDLLPicture
        '
        Me.RemDLLPicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RemDLLPicture.Image = My.Resources.Resources._24
        Me.RemDLLPicture.Location = New System.Drawing.Point(394, 83)
        Me.RemDLLPicture.Name = "RemDLLPicture"
        Me.RemDLLPicture.Size = New System.Drawing.Size(19, 19)
        Me.RemDLLPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.RemDLLPicture.TabIndex = 16
        Me.RemDLLPicture.TabStop = False
        '
        'RemDLLStatusLabel
        '
        Me.RemDLLStatusLabel.AutoSize = True
        Me.RemDLLStatusLabel.Location = New System.Drawing.Point(419, 83)
        Me.RemDLLStatusLabel.Name = "RemDLLStatusLabel"
        Me.RemDLLStatusLabel.Size = New System.Drawing.Size(171, 17)
        Me.RemDLLStatusLabel.TabIndex = 15
        Me.RemDLLStatusLabel.Text = "Current status: vulnerable"
        '
        'RDPInsecureLabel
        '
        Me.RDPInsecureLabel.AutoSize = True
        Me.RDPInsecureLabel.ForeColor = System.Drawing.Color.IndianRed
        Me.RDPInsecureLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RDPInsecureLabel.Location = New System.Drawing.Point(485, 52)
        Me.RDPInsecureLabel.Name = "RDPInsecureLabel"
        Me.RDPInsecureLabel.Size = New System.Drawing.Size(145, 17)
        Me.RDPInsecureLabel.TabIndex = 14
        Me.RDPInsecureLabel.Text = "Insecure: default port!"
        Me.RDPInsecureLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RemDLLLabel
        '
        Me.RemDLLLabel.AutoSize = True
        Me.RemDLLLabel.Location = New System.Drawing.Point(6, 83)
        Me.RemDLLLabel.Name = "RemDLLLabel"
        Me.RemDLLLabel.Size = New System.Drawing.Size(275, 17)
        Me.RemDLLLabel.TabIndex = 14
        Me.RemDLLLabel.Text = "Workaround For Remote DLL Vulnerability"
        Me.ToolTipProvider.SetToolTip(Me.RemDLLLabel, resources.GetString("RemDLLLabel.ToolTip"))
        '
        'RemDLLTrackBar
        '
        Me.RemDLLTrackBar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RemDLLTrackBar.Location = New System.Drawing.Point(284, 83)
        Me.RemDLLTrackBar.Maximum = 4
        Me.RemDLLTrackBar.Name = "RemDLLTrackBar"
        Me.RemDLLTrackBar.Size = New System.Drawing.Size(104, 50)
        Me.RemDLLTrackBar.TabIndex = 13
        '
        'RDPLabel
        '
        Me.RDPLabel.AutoSize = True
        Me.RDPLabel.Location = New System.Drawing.Point(6, 52)
        Me.RDPLabel.Name = "RDPLabel"
        Me.RDPLabel.Size = New System.Drawing.Size(337, 17)
        Me.RDPLabel.TabIndex = 13
        Me.RDPLabel.Text = "Improved security by changing the default RDP port:"
        Me.ToolTipProvider.SetToolTip(Me.RDPLabel, resources.GetString("RDPLabel.ToolTip"))
        '
        'SEHOPPicture
        '
        Me.SEHOPPicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SEHOPPicture.Image = My.Resources.Resources._24
        Me.SEHOPPicture.Location = New System.Drawing.Point(455, 22)
        Me.SEHOPPicture.Name = "SEHOPPicture"
        Me.SEHOPPicture.Size = New System.Drawing.Size(19, 19)
        Me.SEHOPPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SEHOPPicture.TabIndex = 12
        Me.SEHOPPicture.TabStop = False
        '
        'SpeSecSEHOPBox
        '
        Me.SpeSecSEHOPBox.AutoSize = True
        Me.SpeSecSEHOPBox.Location = New System.Drawing.Point(6, 22)
        Me.SpeSecSEHOPBox.Name = "SpeSecSEHOPBox"
        Me.SpeSecSEHOPBox.Size = New System.Drawing.Size(443, 21)
        Me.SpeSecSEHOPBox.TabIndex = 0
        Me.SpeSecSEHOPBox.Tag = "DisableExceptionChainValidation"
        Me.SpeSecSEHOPBox.Text = "Advanced Windows Security: Activate SEHOP (Win Vista && 7 only)"
        Me.ToolTipProvider.SetToolTip(Me.SpeSecSEHOPBox, resources.GetString("SpeSecSEHOPBox.ToolTip"))
        Me.SpeSecSEHOPBox.UseVisualStyleBackColor = True
        '
        'FixPage
        '
        Me.FixPage.BackColor = System.Drawing.SystemColors.Control
        Me.FixPage.Controls.Add(Me.FixGroup)
        Me.FixPage.Location = New System.Drawing.Point(4, 26)
        Me.FixPage.Name = "FixPage"
        Me.FixPage.Padding = New System.Windows.Forms.Padding(3)
        Me.FixPage.Size = New System.Drawing.Size(895, 619)
        Me.FixPage.TabIndex = 4
        Me.FixPage.Text = "Fix"
        '
        'Winsock_reset
        '
        Me.Winsock_reset.Location = New System.Drawing.Point(404, 68)
        Me.Winsock_reset.Name = "Winsock_reset"
        Me.Winsock_reset.Size = New System.Drawing.Size(135, 29)
        Me.Winsock_reset.TabIndex = 7
        Me.Winsock_reset.Text = "Winsock reset"
        Me.ToolTipProvider.SetToolTip(Me.Winsock_reset, "Use this to troubleshoot internet connectivity issues")
        Me.Winsock_reset.UseVisualStyleBackColor = True
        '
        'PrinterButton
        '
        Me.PrinterButton.Location = New System.Drawing.Point(263, 68)
        Me.PrinterButton.Name = "PrinterButton"
        Me.PrinterButton.Size = New System.Drawing.Size(135, 29)
        Me.PrinterButton.TabIndex = 6
        Me.PrinterButton.Text = "Printer queue fix"
        Me.ToolTipProvider.SetToolTip(Me.PrinterButton, "Use this to reset the spooler when prit jobs are stuck and cannot be deleted")
        Me.PrinterButton.UseVisualStyleBackColor = True
        '
        'ShellButton
        '
        Me.ShellButton.Location = New System.Drawing.Point(122, 68)
        Me.ShellButton.Name = "ShellButton"
        Me.ShellButton.Size = New System.Drawing.Size(135, 29)
        Me.ShellButton.TabIndex = 5
        Me.ShellButton.Text = "Restart Shell"
        Me.ToolTipProvider.SetToolTip(Me.ShellButton, "Use this to restart the Explorer in case you need to")
        Me.ShellButton.UseVisualStyleBackColor = True
        '
        'NewFolderButton
        '
        Me.NewFolderButton.Location = New System.Drawing.Point(545, 68)
        Me.NewFolderButton.Name = "NewFolderButton"
        Me.NewFolderButton.Size = New System.Drawing.Size(135, 29)
        Me.NewFolderButton.TabIndex = 0
        Me.NewFolderButton.Text = "Fix 'New folder'"
        Me.ToolTipProvider.SetToolTip(Me.NewFolderButton, "Fixes missing 'Create new folder' item from the shell context menu. Tested and wo" & _
                "rking on Windows 7")
        Me.NewFolderButton.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.RestorePointToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(903, 27)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(41, 23)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(99, 24)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'RestorePointToolStripMenuItem
        '
        Me.RestorePointToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateARestorePointToolStripMenuItem, Me.AutocreateARestorePointAtSStartToolStripMenuItem})
        Me.RestorePointToolStripMenuItem.Name = "RestorePointToolStripMenuItem"
        Me.RestorePointToolStripMenuItem.Size = New System.Drawing.Size(103, 23)
        Me.RestorePointToolStripMenuItem.Text = "Restore Point"
        '
        'CreateARestorePointToolStripMenuItem
        '
        Me.CreateARestorePointToolStripMenuItem.Image = CType(resources.GetObject("CreateARestorePointToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CreateARestorePointToolStripMenuItem.Name = "CreateARestorePointToolStripMenuItem"
        Me.CreateARestorePointToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.CreateARestorePointToolStripMenuItem.Size = New System.Drawing.Size(264, 24)
        Me.CreateARestorePointToolStripMenuItem.Text = "Create a Restore Point"
        Me.CreateARestorePointToolStripMenuItem.ToolTipText = "Click here to create a System Restore point"
        '
        'AutocreateARestorePointAtSStartToolStripMenuItem
        '
        Me.AutocreateARestorePointAtSStartToolStripMenuItem.CheckOnClick = True
        Me.AutocreateARestorePointAtSStartToolStripMenuItem.Name = "AutocreateARestorePointAtSStartToolStripMenuItem"
        Me.AutocreateARestorePointAtSStartToolStripMenuItem.Size = New System.Drawing.Size(264, 24)
        Me.AutocreateARestorePointAtSStartToolStripMenuItem.Text = "Auto-create a Restore Point"
        Me.AutocreateARestorePointAtSStartToolStripMenuItem.ToolTipText = "When this is on, a System Restore Point is Created every time you open the progra" & _
            "m"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BuyToolStripMenuItem, Me.RegistrationToolStripMenuItem, Me.ToolStripSeparator2, Me.CheckForUpdatesNowToolStripMenuItem, Me.AutocheckForUpdatesToolStripMenuItem, Me.ToolStripSeparator1, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(49, 23)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'BuyToolStripMenuItem
        '
        Me.BuyToolStripMenuItem.Image = CType(resources.GetObject("BuyToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BuyToolStripMenuItem.Name = "BuyToolStripMenuItem"
        Me.BuyToolStripMenuItem.Size = New System.Drawing.Size(274, 24)
        Me.BuyToolStripMenuItem.Text = "Buy"
        '
        'RegistrationToolStripMenuItem
        '
        Me.RegistrationToolStripMenuItem.Image = My.Resources.Resources._48
        Me.RegistrationToolStripMenuItem.Name = "RegistrationToolStripMenuItem"
        Me.RegistrationToolStripMenuItem.Size = New System.Drawing.Size(274, 24)
        Me.RegistrationToolStripMenuItem.Text = "Registration"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(271, 6)
        '
        'CheckForUpdatesNowToolStripMenuItem
        '
        Me.CheckForUpdatesNowToolStripMenuItem.Image = CType(resources.GetObject("CheckForUpdatesNowToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CheckForUpdatesNowToolStripMenuItem.Name = "CheckForUpdatesNowToolStripMenuItem"
        Me.CheckForUpdatesNowToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.CheckForUpdatesNowToolStripMenuItem.Size = New System.Drawing.Size(274, 24)
        Me.CheckForUpdatesNowToolStripMenuItem.Text = "Check for Updates Now"
        '
        'AutocheckForUpdatesToolStripMenuItem
        '
        Me.AutocheckForUpdatesToolStripMenuItem.CheckOnClick = True
        Me.AutocheckForUpdatesToolStripMenuItem.Name = "AutocheckForUpdatesToolStripMenuItem"
        Me.AutocheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(274, 24)
        Me.AutocheckForUpdatesToolStripMenuItem.Text = "Auto-check for Updates"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(271, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Image = CType(resources.GetObject("AboutToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(274, 24)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'ToolTipProvider
        '
        Me.ToolTipProvider.AutomaticDelay = 600
        Me.ToolTipProvider.AutoPopDelay = 20000
        Me.ToolTipProvider.InitialDelay = 600
        Me.ToolTipProvider.IsBalloon = True
        Me.ToolTipProvider.ReshowDelay = 120
        Me.ToolTipProvider.ShowAlways = True
        Me.ToolTipProvider.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTipProvider.ToolTipTitle = "Explanation:"
        '
        'FixGroup
        '
        Me.FixGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FixGroup.Controls.Add(Me.ShellButton)
        Me.FixGroup.Controls.Add(Me.Winsock_reset)
        Me.FixGroup.Controls.Add(Me.NewFolderButton)
        Me.FixGroup.Controls.Add(Me.PrinterButton)
        Me.FixGroup.Location = New System.Drawing.Point(6, 16)
        Me.FixGroup.Name = "FixGroup"
        Me.FixGroup.Size = New System.Drawing.Size(881, 155)
        Me.FixGroup.TabIndex = 8
        Me.FixGroup.TabStop = False
        Me.FixGroup.Text = "Miscellaneous fixes"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(903, 676)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Torrilin Windows Polisher"
        Me.TabControl1.ResumeLayout(False)
        Me.RegistryPage.ResumeLayout(False)
        Me.RegSecurityUACGroup.ResumeLayout(False)
        Me.RegSecurityUACGroup.PerformLayout()
        Me.RegLogGroup.ResumeLayout(False)
        Me.RegLogGroup.PerformLayout()
        Me.ExplorerGroup.ResumeLayout(False)
        Me.ExplorerGroup.PerformLayout()
        Me.OptimPage.ResumeLayout(False)
        Me.StatsGroup.ResumeLayout(False)
        Me.WinSystemGroup.ResumeLayout(False)
        Me.WinSystemGroup.PerformLayout()
        CType(Me.BackupNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WinSXSPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CleanFilesGroup.ResumeLayout(False)
        Me.InternetPage.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DNSPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SpecialPage.ResumeLayout(False)
        Me.ProducivityGroup.ResumeLayout(False)
        Me.ProducivityGroup.PerformLayout()
        CType(Me.MenuDelayNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DragNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.TrimPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AHCIPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SpeSecGroup.ResumeLayout(False)
        Me.SpeSecGroup.PerformLayout()
        CType(Me.RDPNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RDPPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RemDLLPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RemDLLTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SEHOPPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FixPage.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.FixGroup.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region
End Class
