Partial Class frmUtility
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUtility))
        Me.Tab1 = New System.Windows.Forms.TabControl
        Me.BasicTab = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtDial2 = New System.Windows.Forms.TextBox()
        Me.txtDial1 = New System.Windows.Forms.TextBox()
        Me.txtDialPw = New System.Windows.Forms.TextBox()
        Me.txtDialLogin = New System.Windows.Forms.TextBox()
        Me.txtDialIP = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkDist = New System.Windows.Forms.CheckBox
        Me.btnClearLogin = New System.Windows.Forms.Button
        Me.chkClrSelections = New System.Windows.Forms.CheckBox
        Me.optDIRECT = New System.Windows.Forms.RadioButton
        Me.optISP = New System.Windows.Forms.RadioButton
        Me.optLAN = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbAccountGroup = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtOverride = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkUseLocator = New System.Windows.Forms.CheckBox
        Me.txtport = New System.Windows.Forms.TextBox()
        Me.lblport = New System.Windows.Forms.Label
        Me.txtURL = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblName = New System.Windows.Forms.Label
        Me.btnChangeDir = New System.Windows.Forms.Button
        Me.txtCurDir = New System.Windows.Forms.TextBox()
        Me.BackupSetsTab = New System.Windows.Forms.TabPage
        Me.cmbBackupSet = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label
        Me.tab2 = New System.Windows.Forms.TabControl
        Me.ExcludesTab = New System.Windows.Forms.TabPage
        Me.GroupBox22 = New System.Windows.Forms.GroupBox
        Me.Label81 = New System.Windows.Forms.Label
        Me.btnVirtualUpdate = New System.Windows.Forms.Button
        Me.VirtualExclusionsList = New System.Windows.Forms.CheckedListBox
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.Label80 = New System.Windows.Forms.Label
        Me.btnWildFolderUpdate = New System.Windows.Forms.Button
        Me.btnWildFolderEdit = New System.Windows.Forms.Button
        Me.txtWildcardFolders = New System.Windows.Forms.TextBox()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.Label79 = New System.Windows.Forms.Label
        Me.btnWildFileUpdate = New System.Windows.Forms.Button
        Me.btnWildFileEdit = New System.Windows.Forms.Button
        Me.txtWildcardFilename = New System.Windows.Forms.TextBox()
        Me.SchedulerTab = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.cmbStartTime1 = New System.Windows.Forms.ComboBox()
        Me.btnEditSchedule = New System.Windows.Forms.Button
        Me.lbldate = New System.Windows.Forms.Label
        Me.txtStartDate = New System.Windows.Forms.TextBox()
        Me.lblstart = New System.Windows.Forms.Label
        Me.cmbAttemptWindow = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label
        Me.cmbStartTime = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label
        Me.chkSaturday = New System.Windows.Forms.CheckBox
        Me.chkFriday = New System.Windows.Forms.CheckBox
        Me.chkThursday = New System.Windows.Forms.CheckBox
        Me.chkWednesday = New System.Windows.Forms.CheckBox
        Me.chkTuesday = New System.Windows.Forms.CheckBox
        Me.chkMonday = New System.Windows.Forms.CheckBox
        Me.chkSunday = New System.Windows.Forms.CheckBox
        Me.chkFifth = New System.Windows.Forms.CheckBox
        Me.chkFourth = New System.Windows.Forms.CheckBox
        Me.chkThird = New System.Windows.Forms.CheckBox
        Me.chkSecond = New System.Windows.Forms.CheckBox
        Me.chkFirst = New System.Windows.Forms.CheckBox
        Me.chkEvery = New System.Windows.Forms.CheckBox
        Me.rbOnDemand = New System.Windows.Forms.RadioButton
        Me.rbOnceOnly = New System.Windows.Forms.RadioButton
        Me.rbMonthly = New System.Windows.Forms.RadioButton
        Me.rbWeekly = New System.Windows.Forms.RadioButton
        Me.rbDaily = New System.Windows.Forms.RadioButton
        Me.lblRequiredFields = New System.Windows.Forms.Label
        Me.chkTskScheduler = New System.Windows.Forms.CheckBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.chkDiffMode = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.btnDefault = New System.Windows.Forms.Button
        Me.cmbThresholdSize = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown()
        Me.chkThresholdValue = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.rbBit = New System.Windows.Forms.RadioButton
        Me.rbdiff = New System.Windows.Forms.RadioButton
        Me.rbIncre = New System.Windows.Forms.RadioButton
        Me.rbFull = New System.Windows.Forms.RadioButton
        Me.AutoTab = New System.Windows.Forms.TabPage
        Me.lblTotalExtns = New System.Windows.Forms.Label
        Me.lblExcludeCount = New System.Windows.Forms.Label
        Me.lblIncludeCount = New System.Windows.Forms.Label
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.cmbOverrideAS = New System.Windows.Forms.ComboBox()
        Me.Label57 = New System.Windows.Forms.Label
        Me.AutoOn = New System.Windows.Forms.RadioButton
        Me.AutoOff = New System.Windows.Forms.RadioButton
        Me.lblWait = New System.Windows.Forms.Label
        Me.btnClearExclude = New System.Windows.Forms.Button
        Me.btnClearInclude = New System.Windows.Forms.Button
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.btnAddExclude = New System.Windows.Forms.Button
        Me.Label46 = New System.Windows.Forms.Label
        Me.txtExtension = New System.Windows.Forms.TextBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnExclude = New System.Windows.Forms.Button
        Me.btnInclude = New System.Windows.Forms.Button
        Me.lstExclude = New System.Windows.Forms.ListBox()
        Me.lstInclude = New System.Windows.Forms.ListBox()
        Me.lstListAll = New System.Windows.Forms.ListBox()
        Me.PurgeTab = New System.Windows.Forms.TabPage
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.btnDefault2 = New System.Windows.Forms.Button
        Me.cmbSelection = New System.Windows.Forms.ComboBox()
        Me.txtSessionQuota = New System.Windows.Forms.TextBox()
        Me.cmbCompression = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label
        Me.cmbMBGB = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label
        Me.chkUnlimited = New System.Windows.Forms.CheckBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.lblSelection = New System.Windows.Forms.Label
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.chkShutdown = New System.Windows.Forms.CheckBox
        Me.chkLogoff = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.chkPurgeDeleted = New System.Windows.Forms.CheckBox
        Me.btnDefault1 = New System.Windows.Forms.Button
        Me.UpDownDays = New System.Windows.Forms.NumericUpDown()
        Me.chkPurgeSets = New System.Windows.Forms.CheckBox
        Me.UpDownSets = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label
        Me.chkPurgeDays = New System.Windows.Forms.CheckBox
        Me.chkKLV = New System.Windows.Forms.CheckBox
        Me.btnEditAuto = New System.Windows.Forms.Button
        Me.btnNewSet = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnSaveSet = New System.Windows.Forms.Button
        Me.AdvancedTab = New System.Windows.Forms.TabPage
        Me.GroupBox23 = New System.Windows.Forms.GroupBox
        Me.VSSOFF = New System.Windows.Forms.RadioButton
        Me.VSSON = New System.Windows.Forms.RadioButton
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.Label78 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.radOFAAsk = New System.Windows.Forms.RadioButton
        Me.radOFANo = New System.Windows.Forms.RadioButton
        Me.radOFAYes = New System.Windows.Forms.RadioButton
        Me.cmbMode = New System.Windows.Forms.ComboBox()
        Me.Label73 = New System.Windows.Forms.Label
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.radServiceAsk = New System.Windows.Forms.RadioButton
        Me.radServiceNo = New System.Windows.Forms.RadioButton
        Me.radServiceYes = New System.Windows.Forms.RadioButton
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.txtBitBackupFolderLimit = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label
        Me.cmbMaxMemory = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label
        Me.cmbSpeedLevel = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtStoreNameChars = New System.Windows.Forms.TextBox()
        Me.txtTimeout = New System.Windows.Forms.TextBox()
        Me.txtSubfolderlimit = New System.Windows.Forms.TextBox()
        Me.txtQueueLimit = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.cmbSkipTempFiles = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtRetainLogs = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label
        Me.cmbShowSchedule = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.ChangeDispTab = New System.Windows.Forms.TabPage
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.pic = New System.Windows.Forms.PictureBox
        Me.btnChange = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.txtIconFile = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label
        Me.txtExeFile = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.btnrbicon4 = New System.Windows.Forms.Button
        Me.btnrbicon3 = New System.Windows.Forms.Button
        Me.txtrbicon4 = New System.Windows.Forms.TextBox()
        Me.txtrbicon3 = New System.Windows.Forms.TextBox()
        Me.txtrbicon1 = New System.Windows.Forms.TextBox()
        Me.txtrbicon = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.btnrbicon1 = New System.Windows.Forms.Button
        Me.Label41 = New System.Windows.Forms.Label
        Me.btnrbicon = New System.Windows.Forms.Button
        Me.Label40 = New System.Windows.Forms.Label
        Me.btnAboutChange = New System.Windows.Forms.Button
        Me.btnAboutPreview = New System.Windows.Forms.Button
        Me.txtAbout = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label
        Me.btnSplashChange = New System.Windows.Forms.Button
        Me.btnSplashPreview = New System.Windows.Forms.Button
        Me.txtSplash = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label
        Me.BackupSettingsTab = New System.Windows.Forms.TabPage
        Me.btnPromptText1 = New System.Windows.Forms.Button
        Me.btnPromptText = New System.Windows.Forms.Button
        Me.chkPromptBit = New System.Windows.Forms.CheckBox
        Me.chkPromptTemp = New System.Windows.Forms.CheckBox
        Me.Label75 = New System.Windows.Forms.Label
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.chkTempFiles = New System.Windows.Forms.CheckBox
        Me.chkHiddenFiles = New System.Windows.Forms.CheckBox
        Me.chkSystemFiles = New System.Windows.Forms.CheckBox
        Me.chkReadOnlyFiles = New System.Windows.Forms.CheckBox
        Me.txtBitRefPath = New System.Windows.Forms.TextBox()
        Me.txtTempPath = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.chkStealth = New System.Windows.Forms.CheckBox
        Me.chkHideProgress = New System.Windows.Forms.CheckBox
        Me.chkSaveCat = New System.Windows.Forms.CheckBox
        Me.chkRunSchedule = New System.Windows.Forms.CheckBox
        Me.cmbPriority = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label
        Me.cmbEncryptMethod = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label
        Me.cmbLogLevel = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label
        Me.cmbTransferVerification = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label
        Me.LocksTab = New System.Windows.Forms.TabPage
        Me.Label77 = New System.Windows.Forms.Label
        Me.Label76 = New System.Windows.Forms.Label
        Me.CheckBox19 = New System.Windows.Forms.CheckBox
        Me.CheckBox18 = New System.Windows.Forms.CheckBox
        Me.CheckBox17 = New System.Windows.Forms.CheckBox
        Me.CheckBox16 = New System.Windows.Forms.CheckBox
        Me.CheckBox15 = New System.Windows.Forms.CheckBox
        Me.CheckBox14 = New System.Windows.Forms.CheckBox
        Me.CheckBox13 = New System.Windows.Forms.CheckBox
        Me.CheckBox12 = New System.Windows.Forms.CheckBox
        Me.CheckBox11 = New System.Windows.Forms.CheckBox
        Me.CheckBox10 = New System.Windows.Forms.CheckBox
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.CheckBox8 = New System.Windows.Forms.CheckBox
        Me.CheckBox9 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.ChangeTextTab = New System.Windows.Forms.TabPage
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.txtCUrl2 = New System.Windows.Forms.TextBox()
        Me.txtCcaption2 = New System.Windows.Forms.TextBox()
        Me.txtCUrl1 = New System.Windows.Forms.TextBox()
        Me.txtCcaption1 = New System.Windows.Forms.TextBox()
        Me.txtCUrl0 = New System.Windows.Forms.TextBox()
        Me.txtCcaption0 = New System.Windows.Forms.TextBox()
        Me.txtCMenuCaption = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.chkLicenseNo = New System.Windows.Forms.CheckBox
        Me.chkLicenseYes = New System.Windows.Forms.CheckBox
        Me.EditNotepad = New System.Windows.Forms.Button
        Me.Label54 = New System.Windows.Forms.Label
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.txtProUrl = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label
        Me.txtProCaption = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label
        Me.txtprintcap = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtrcap = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label
        Me.btnCopy = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnApply = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fldrbrowse = New System.Windows.Forms.FolderBrowserDialog
        Me.Ofd = New System.Windows.Forms.OpenFileDialog()
        Me.tip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnRestoreAgents = New System.Windows.Forms.Button
        Me.EXEFileBrowse = New System.Windows.Forms.OpenFileDialog()
        Me.IconFileBrowse = New System.Windows.Forms.OpenFileDialog()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.F1Help = New System.Windows.Forms.HelpProvider()
        Me.btnHelpDesk = New System.Windows.Forms.Button()
        Me.btnEstimator = New System.Windows.Forms.Button()
        Me.Tab1.SuspendLayout()
        Me.BasicTab.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.BackupSetsTab.SuspendLayout()
        Me.tab2.SuspendLayout()
        Me.ExcludesTab.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.SchedulerTab.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.AutoTab.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.PurgeTab.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.UpDownDays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownSets, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AdvancedTab.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.ChangeDispTab.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.pic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.BackupSettingsTab.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.LocksTab.SuspendLayout()
        Me.ChangeTextTab.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tab1
        '
        Me.Tab1.Controls.Add(Me.BasicTab)
        Me.Tab1.Controls.Add(Me.BackupSetsTab)
        Me.Tab1.Controls.Add(Me.AdvancedTab)
        Me.Tab1.Controls.Add(Me.ChangeDispTab)
        Me.Tab1.Controls.Add(Me.BackupSettingsTab)
        Me.Tab1.Controls.Add(Me.LocksTab)
        Me.Tab1.Controls.Add(Me.ChangeTextTab)
        Me.Tab1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Tab1.Location = New System.Drawing.Point(0, 0)
        Me.Tab1.Name = "Tab1"
        Me.Tab1.Padding = New System.Drawing.Point(10, 3)
        Me.Tab1.SelectedIndex = 0
        Me.Tab1.Size = New System.Drawing.Size(543, 408)
        Me.Tab1.TabIndex = 0
        '
        'BasicTab
        '
        Me.BasicTab.BackColor = System.Drawing.SystemColors.Control
        Me.BasicTab.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BasicTab.Controls.Add(Me.GroupBox2)
        Me.BasicTab.Controls.Add(Me.GroupBox1)
        Me.BasicTab.Controls.Add(Me.lblName)
        Me.BasicTab.Controls.Add(Me.btnChangeDir)
        Me.BasicTab.Controls.Add(Me.txtCurDir)
        Me.BasicTab.Location = New System.Drawing.Point(4, 22)
        Me.BasicTab.Name = "BasicTab"
        Me.BasicTab.Size = New System.Drawing.Size(535, 382)
        Me.BasicTab.TabIndex = 0
        Me.BasicTab.Text = "Basic Settings"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtDial2)
        Me.GroupBox2.Controls.Add(Me.txtDial1)
        Me.GroupBox2.Controls.Add(Me.txtDialPw)
        Me.GroupBox2.Controls.Add(Me.txtDialLogin)
        Me.GroupBox2.Controls.Add(Me.txtDialIP)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox2.Location = New System.Drawing.Point(16, 272)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(496, 64)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Dial-Up Networking"
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(320, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 16)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Dial-up #2"
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(320, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 16)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Dial-up #1"
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(136, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 16)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Password:"
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(136, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 16)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "DUN Login:"
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 16)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "IP Address:"
        '
        'txtDial2
        '
        Me.txtDial2.Enabled = False
        Me.txtDial2.Location = New System.Drawing.Point(384, 40)
        Me.txtDial2.Name = "txtDial2"
        Me.txtDial2.Size = New System.Drawing.Size(104, 20)
        Me.txtDial2.TabIndex = 4
        '
        'txtDial1
        '
        Me.txtDial1.Enabled = False
        Me.txtDial1.Location = New System.Drawing.Point(384, 16)
        Me.txtDial1.Name = "txtDial1"
        Me.txtDial1.Size = New System.Drawing.Size(104, 20)
        Me.txtDial1.TabIndex = 3
        '
        'txtDialPw
        '
        Me.txtDialPw.Enabled = False
        Me.txtDialPw.Location = New System.Drawing.Point(208, 40)
        Me.txtDialPw.Name = "txtDialPw"
        Me.txtDialPw.Size = New System.Drawing.Size(104, 20)
        Me.txtDialPw.TabIndex = 2
        '
        'txtDialLogin
        '
        Me.txtDialLogin.Enabled = False
        Me.txtDialLogin.Location = New System.Drawing.Point(208, 16)
        Me.txtDialLogin.Name = "txtDialLogin"
        Me.txtDialLogin.Size = New System.Drawing.Size(104, 20)
        Me.txtDialLogin.TabIndex = 1
        '
        'txtDialIP
        '
        Me.txtDialIP.Enabled = False
        Me.txtDialIP.Location = New System.Drawing.Point(8, 40)
        Me.txtDialIP.Name = "txtDialIP"
        Me.txtDialIP.Size = New System.Drawing.Size(104, 20)
        Me.txtDialIP.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkDist)
        Me.GroupBox1.Controls.Add(Me.btnClearLogin)
        Me.GroupBox1.Controls.Add(Me.chkClrSelections)
        Me.GroupBox1.Controls.Add(Me.optDIRECT)
        Me.GroupBox1.Controls.Add(Me.optISP)
        Me.GroupBox1.Controls.Add(Me.optLAN)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cmbAccountGroup)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtOverride)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.chkUseLocator)
        Me.GroupBox1.Controls.Add(Me.txtport)
        Me.GroupBox1.Controls.Add(Me.lblport)
        Me.GroupBox1.Controls.Add(Me.txtURL)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox1.Location = New System.Drawing.Point(16, 72)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(496, 192)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Provider Settings:"
        '
        'chkDist
        '
        Me.chkDist.Checked = True
        Me.chkDist.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDist.Location = New System.Drawing.Point(352, 128)
        Me.chkDist.Name = "chkDist"
        Me.chkDist.Size = New System.Drawing.Size(136, 24)
        Me.chkDist.TabIndex = 15
        Me.chkDist.Text = "Create Distribution database?"
        Me.chkDist.Visible = False
        '
        'btnClearLogin
        '
        Me.btnClearLogin.Location = New System.Drawing.Point(368, 160)
        Me.btnClearLogin.Name = "btnClearLogin"
        Me.btnClearLogin.Size = New System.Drawing.Size(120, 24)
        Me.btnClearLogin.TabIndex = 14
        Me.btnClearLogin.Text = "Clear Login Info"
        Me.btnClearLogin.Visible = False
        '
        'chkClrSelections
        '
        Me.chkClrSelections.ForeColor = System.Drawing.Color.Black
        Me.chkClrSelections.Location = New System.Drawing.Point(352, 96)
        Me.chkClrSelections.Name = "chkClrSelections"
        Me.chkClrSelections.Size = New System.Drawing.Size(136, 24)
        Me.chkClrSelections.TabIndex = 13
        Me.chkClrSelections.Text = "Clear File Selections"
        '
        'optDIRECT
        '
        Me.optDIRECT.ForeColor = System.Drawing.Color.Black
        Me.optDIRECT.Location = New System.Drawing.Point(144, 168)
        Me.optDIRECT.Name = "optDIRECT"
        Me.optDIRECT.Size = New System.Drawing.Size(192, 16)
        Me.optDIRECT.TabIndex = 12
        Me.optDIRECT.Text = "Modem-to-Modem (DIRECT)"
        '
        'optISP
        '
        Me.optISP.ForeColor = System.Drawing.Color.Black
        Me.optISP.Location = New System.Drawing.Point(144, 152)
        Me.optISP.Name = "optISP"
        Me.optISP.Size = New System.Drawing.Size(120, 16)
        Me.optISP.TabIndex = 11
        Me.optISP.Text = "Dial Up (ISP)"
        Me.tip2.SetToolTip(Me.optISP, "Dial-Up Connection (ex:AOL,MSN)")
        '
        'optLAN
        '
        Me.optLAN.ForeColor = System.Drawing.Color.Black
        Me.optLAN.Location = New System.Drawing.Point(144, 136)
        Me.optLAN.Name = "optLAN"
        Me.optLAN.Size = New System.Drawing.Size(120, 16)
        Me.optLAN.TabIndex = 10
        Me.optLAN.Text = "Always On (LAN)"
        Me.tip2.SetToolTip(Me.optLAN, "Always Connected to the Internet")
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(16, 136)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 32)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Default Connection Type:"
        '
        'cmbAccountGroup
        '
        Me.cmbAccountGroup.Location = New System.Drawing.Point(144, 104)
        Me.cmbAccountGroup.Name = "cmbAccountGroup"
        Me.cmbAccountGroup.Size = New System.Drawing.Size(168, 21)
        Me.cmbAccountGroup.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(16, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 16)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Account Group:"
        Me.tip2.SetToolTip(Me.Label3, "Account Group")
        '
        'txtOverride
        '
        Me.txtOverride.Location = New System.Drawing.Point(144, 72)
        Me.txtOverride.Name = "txtOverride"
        Me.txtOverride.Size = New System.Drawing.Size(168, 20)
        Me.txtOverride.TabIndex = 6
        Me.tip2.SetToolTip(Me.txtOverride, "Admin Override Password")
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(8, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 24)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Override Password:"
        Me.tip2.SetToolTip(Me.Label2, "Administrator Override Password (Default: Admin)")
        '
        'chkUseLocator
        '
        Me.chkUseLocator.ForeColor = System.Drawing.Color.Black
        Me.chkUseLocator.Location = New System.Drawing.Point(184, 48)
        Me.chkUseLocator.Name = "chkUseLocator"
        Me.chkUseLocator.Size = New System.Drawing.Size(128, 16)
        Me.chkUseLocator.TabIndex = 4
        Me.chkUseLocator.Text = "Use Server Locator"
        '
        'txtport
        '
        Me.txtport.Location = New System.Drawing.Point(384, 56)
        Me.txtport.Name = "txtport"
        Me.txtport.Size = New System.Drawing.Size(55, 20)
        Me.txtport.TabIndex = 3
        Me.tip2.SetToolTip(Me.txtport, "Command Port of LANRERO Server")
        '
        'lblport
        '
        Me.lblport.ForeColor = System.Drawing.Color.Black
        Me.lblport.Location = New System.Drawing.Point(344, 56)
        Me.lblport.Name = "lblport"
        Me.lblport.Size = New System.Drawing.Size(40, 24)
        Me.lblport.TabIndex = 2
        Me.lblport.Text = "Port:"
        Me.tip2.SetToolTip(Me.lblport, "Command Port of LANRERO Server")
        '
        'txtURL
        '
        Me.txtURL.Location = New System.Drawing.Point(184, 24)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(296, 20)
        Me.txtURL.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(8, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(168, 32)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = " LANRERO Server IP Address,  Domain name or DNS name:"
        '
        'lblName
        '
        Me.lblName.ForeColor = System.Drawing.Color.Maroon
        Me.lblName.Location = New System.Drawing.Point(32, 8)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(200, 24)
        Me.lblName.TabIndex = 4
        Me.lblName.Text = "Client Database to Update or Initialize:"
        '
        'btnChangeDir
        '
        Me.btnChangeDir.BackColor = System.Drawing.SystemColors.Control
        Me.btnChangeDir.Location = New System.Drawing.Point(312, 32)
        Me.btnChangeDir.Name = "btnChangeDir"
        Me.btnChangeDir.Size = New System.Drawing.Size(104, 24)
        Me.btnChangeDir.TabIndex = 3
        Me.btnChangeDir.Text = "Change Directory"
        Me.tip2.SetToolTip(Me.btnChangeDir, "Click to choose an alternate location for the Client Database.")
        Me.btnChangeDir.UseVisualStyleBackColor = False
        '
        'txtCurDir
        '
        Me.txtCurDir.Location = New System.Drawing.Point(32, 32)
        Me.txtCurDir.Name = "txtCurDir"
        Me.txtCurDir.Size = New System.Drawing.Size(272, 20)
        Me.txtCurDir.TabIndex = 2
        '
        'BackupSetsTab
        '
        Me.BackupSetsTab.BackColor = System.Drawing.SystemColors.Control
        Me.BackupSetsTab.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BackupSetsTab.Controls.Add(Me.cmbBackupSet)
        Me.BackupSetsTab.Controls.Add(Me.Label10)
        Me.BackupSetsTab.Controls.Add(Me.tab2)
        Me.BackupSetsTab.Controls.Add(Me.btnNewSet)
        Me.BackupSetsTab.Controls.Add(Me.btnDelete)
        Me.BackupSetsTab.Controls.Add(Me.btnSaveSet)
        Me.BackupSetsTab.Location = New System.Drawing.Point(4, 22)
        Me.BackupSetsTab.Name = "BackupSetsTab"
        Me.BackupSetsTab.Size = New System.Drawing.Size(535, 382)
        Me.BackupSetsTab.TabIndex = 1
        Me.BackupSetsTab.Text = "Backup Sets"
        '
        'cmbBackupSet
        '
        Me.cmbBackupSet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBackupSet.Location = New System.Drawing.Point(88, 8)
        Me.cmbBackupSet.Name = "cmbBackupSet"
        Me.cmbBackupSet.Size = New System.Drawing.Size(200, 21)
        Me.cmbBackupSet.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.Color.Maroon
        Me.Label10.Location = New System.Drawing.Point(10, 12)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 16)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Backup Set: "
        '
        'tab2
        '
        Me.tab2.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tab2.Controls.Add(Me.ExcludesTab)
        Me.tab2.Controls.Add(Me.SchedulerTab)
        Me.tab2.Controls.Add(Me.AutoTab)
        Me.tab2.Controls.Add(Me.PurgeTab)
        Me.tab2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tab2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tab2.ItemSize = New System.Drawing.Size(128, 18)
        Me.tab2.Location = New System.Drawing.Point(0, 48)
        Me.tab2.Name = "tab2"
        Me.tab2.Padding = New System.Drawing.Point(15, 3)
        Me.tab2.SelectedIndex = 0
        Me.tab2.Size = New System.Drawing.Size(531, 330)
        Me.tab2.TabIndex = 0
        '
        'ExcludesTab
        '
        Me.ExcludesTab.Controls.Add(Me.GroupBox22)
        Me.ExcludesTab.Controls.Add(Me.GroupBox21)
        Me.ExcludesTab.Controls.Add(Me.GroupBox20)
        Me.ExcludesTab.Location = New System.Drawing.Point(4, 22)
        Me.ExcludesTab.Name = "ExcludesTab"
        Me.ExcludesTab.Size = New System.Drawing.Size(523, 304)
        Me.ExcludesTab.TabIndex = 3
        Me.ExcludesTab.Text = "Backup Exclusions"
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.Label81)
        Me.GroupBox22.Controls.Add(Me.btnVirtualUpdate)
        Me.GroupBox22.Controls.Add(Me.VirtualExclusionsList)
        Me.GroupBox22.Location = New System.Drawing.Point(16, 214)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(488, 72)
        Me.GroupBox22.TabIndex = 3
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "Virtual Exclusions:  (Select the list below, and press F1 for help.)"
        '
        'Label81
        '
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!)
        Me.Label81.Location = New System.Drawing.Point(14, 22)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(144, 24)
        Me.Label81.TabIndex = 2
        Me.Label81.Text = "Select Virtual Folders for Exclusion: "
        '
        'btnVirtualUpdate
        '
        Me.btnVirtualUpdate.Location = New System.Drawing.Point(416, 16)
        Me.btnVirtualUpdate.Name = "btnVirtualUpdate"
        Me.btnVirtualUpdate.Size = New System.Drawing.Size(64, 24)
        Me.btnVirtualUpdate.TabIndex = 1
        Me.btnVirtualUpdate.Text = "Update"
        Me.tip2.SetToolTip(Me.btnVirtualUpdate, "Click to save your changes.")
        '
        'VirtualExclusionsList
        '
        Me.VirtualExclusionsList.Items.AddRange(New Object() {"Windows Folder", "Temporary Folder", "Internet Cache Folder", "System Folder", "Cookies Folder", "History Folder", "Application Data Folder"})
        Me.VirtualExclusionsList.Location = New System.Drawing.Point(174, 14)
        Me.VirtualExclusionsList.Name = "VirtualExclusionsList"
        Me.VirtualExclusionsList.Size = New System.Drawing.Size(224, 49)
        Me.VirtualExclusionsList.TabIndex = 0
        Me.tip2.SetToolTip(Me.VirtualExclusionsList, "Press the F1 Key for more information.")
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.Label80)
        Me.GroupBox21.Controls.Add(Me.btnWildFolderUpdate)
        Me.GroupBox21.Controls.Add(Me.btnWildFolderEdit)
        Me.GroupBox21.Controls.Add(Me.txtWildcardFolders)
        Me.GroupBox21.Location = New System.Drawing.Point(16, 110)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(488, 96)
        Me.GroupBox21.TabIndex = 2
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Wildcard Folder Exclusions:"
        '
        'Label80
        '
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!)
        Me.Label80.Location = New System.Drawing.Point(8, 64)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(392, 24)
        Me.Label80.TabIndex = 3
        Me.Label80.Text = "(Example: ?temp?;?sys*?;?Win*? etc. Select the field above and press the F1 Key fo" & _
            "r more information)"
        '
        'btnWildFolderUpdate
        '
        Me.btnWildFolderUpdate.Location = New System.Drawing.Point(416, 48)
        Me.btnWildFolderUpdate.Name = "btnWildFolderUpdate"
        Me.btnWildFolderUpdate.Size = New System.Drawing.Size(64, 24)
        Me.btnWildFolderUpdate.TabIndex = 2
        Me.btnWildFolderUpdate.Text = "Update"
        Me.tip2.SetToolTip(Me.btnWildFolderUpdate, "Click to save changes.")
        '
        'btnWildFolderEdit
        '
        Me.btnWildFolderEdit.Location = New System.Drawing.Point(416, 16)
        Me.btnWildFolderEdit.Name = "btnWildFolderEdit"
        Me.btnWildFolderEdit.Size = New System.Drawing.Size(64, 24)
        Me.btnWildFolderEdit.TabIndex = 1
        Me.btnWildFolderEdit.Text = "Edit"
        Me.tip2.SetToolTip(Me.btnWildFolderEdit, "Click to Edit Wildcard Folder Exclusions")
        '
        'txtWildcardFolders
        '
        Me.txtWildcardFolders.Location = New System.Drawing.Point(16, 24)
        Me.txtWildcardFolders.Multiline = True
        Me.txtWildcardFolders.Name = "txtWildcardFolders"
        Me.txtWildcardFolders.ReadOnly = True
        Me.txtWildcardFolders.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtWildcardFolders.Size = New System.Drawing.Size(384, 32)
        Me.txtWildcardFolders.TabIndex = 0
        Me.tip2.SetToolTip(Me.txtWildcardFolders, "Press the F1 Key for more information.")
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.Label79)
        Me.GroupBox20.Controls.Add(Me.btnWildFileUpdate)
        Me.GroupBox20.Controls.Add(Me.btnWildFileEdit)
        Me.GroupBox20.Controls.Add(Me.txtWildcardFilename)
        Me.GroupBox20.Location = New System.Drawing.Point(16, 8)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(488, 96)
        Me.GroupBox20.TabIndex = 1
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Wildcard File Exclusions:"
        '
        'Label79
        '
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!)
        Me.Label79.Location = New System.Drawing.Point(8, 64)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(384, 24)
        Me.Label79.TabIndex = 3
        Me.Label79.Text = "(Example: *.sys;*~;*.tmp;_.*  etc. Select the field above and press the F1 Key for" & _
            " more information )"
        '
        'btnWildFileUpdate
        '
        Me.btnWildFileUpdate.Location = New System.Drawing.Point(408, 48)
        Me.btnWildFileUpdate.Name = "btnWildFileUpdate"
        Me.btnWildFileUpdate.Size = New System.Drawing.Size(64, 24)
        Me.btnWildFileUpdate.TabIndex = 2
        Me.btnWildFileUpdate.Text = "Update"
        Me.tip2.SetToolTip(Me.btnWildFileUpdate, "Click to save your changes.")
        '
        'btnWildFileEdit
        '
        Me.btnWildFileEdit.Location = New System.Drawing.Point(408, 16)
        Me.btnWildFileEdit.Name = "btnWildFileEdit"
        Me.btnWildFileEdit.Size = New System.Drawing.Size(64, 24)
        Me.btnWildFileEdit.TabIndex = 1
        Me.btnWildFileEdit.Text = "Edit"
        Me.tip2.SetToolTip(Me.btnWildFileEdit, "Click to Edit Wildcard File Exclusions")
        '
        'txtWildcardFilename
        '
        Me.txtWildcardFilename.Location = New System.Drawing.Point(16, 24)
        Me.txtWildcardFilename.Multiline = True
        Me.txtWildcardFilename.Name = "txtWildcardFilename"
        Me.txtWildcardFilename.ReadOnly = True
        Me.txtWildcardFilename.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtWildcardFilename.Size = New System.Drawing.Size(376, 32)
        Me.txtWildcardFilename.TabIndex = 0
        Me.tip2.SetToolTip(Me.txtWildcardFilename, "Press the F1 Key for more information.")
        '
        'SchedulerTab
        '
        Me.SchedulerTab.BackColor = System.Drawing.SystemColors.Control
        Me.SchedulerTab.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SchedulerTab.Controls.Add(Me.GroupBox4)
        Me.SchedulerTab.Controls.Add(Me.GroupBox6)
        Me.SchedulerTab.Controls.Add(Me.GroupBox3)
        Me.SchedulerTab.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SchedulerTab.Location = New System.Drawing.Point(4, 22)
        Me.SchedulerTab.Name = "SchedulerTab"
        Me.SchedulerTab.Size = New System.Drawing.Size(523, 304)
        Me.SchedulerTab.TabIndex = 0
        Me.SchedulerTab.Text = "Backup Type/Scheduler"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cmbStartTime1)
        Me.GroupBox4.Controls.Add(Me.btnEditSchedule)
        Me.GroupBox4.Controls.Add(Me.lbldate)
        Me.GroupBox4.Controls.Add(Me.txtStartDate)
        Me.GroupBox4.Controls.Add(Me.lblstart)
        Me.GroupBox4.Controls.Add(Me.cmbAttemptWindow)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.cmbStartTime)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.chkSaturday)
        Me.GroupBox4.Controls.Add(Me.chkFriday)
        Me.GroupBox4.Controls.Add(Me.chkThursday)
        Me.GroupBox4.Controls.Add(Me.chkWednesday)
        Me.GroupBox4.Controls.Add(Me.chkTuesday)
        Me.GroupBox4.Controls.Add(Me.chkMonday)
        Me.GroupBox4.Controls.Add(Me.chkSunday)
        Me.GroupBox4.Controls.Add(Me.chkFifth)
        Me.GroupBox4.Controls.Add(Me.chkFourth)
        Me.GroupBox4.Controls.Add(Me.chkThird)
        Me.GroupBox4.Controls.Add(Me.chkSecond)
        Me.GroupBox4.Controls.Add(Me.chkFirst)
        Me.GroupBox4.Controls.Add(Me.chkEvery)
        Me.GroupBox4.Controls.Add(Me.rbOnDemand)
        Me.GroupBox4.Controls.Add(Me.rbOnceOnly)
        Me.GroupBox4.Controls.Add(Me.rbMonthly)
        Me.GroupBox4.Controls.Add(Me.rbWeekly)
        Me.GroupBox4.Controls.Add(Me.rbDaily)
        Me.GroupBox4.Controls.Add(Me.lblRequiredFields)
        Me.GroupBox4.Controls.Add(Me.chkTskScheduler)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox4.Location = New System.Drawing.Point(8, 136)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(496, 160)
        Me.GroupBox4.TabIndex = 19
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Schedule"
        '
        'cmbStartTime1
        '
        Me.cmbStartTime1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStartTime1.Items.AddRange(New Object() {"23:45", "23:30", "23:15", "23:00", "22:45", "22:30", "22:15", "22:00", "21:45", "21:30", "21:15", "21:00", "20:45", "20:30", "20:15", "20:00", "19:45", "19:30", "19:15", "19:00", "18:45", "18:30", "18:15", "18:00", "17:45", "17:30", "17:15", "17:00", "16:45", "16:30", "16:15", "16:00", "15:45", "15:30", "15:15", "15:00", "14:45", "14:30", "14:15", "14:00", "13:45", "13:30", "13:15", "13:00", "12:45", "12:30", "12:15", "12:00", "11:45", "11:30", "11:15", "11:00", "10:45", "10:30", "10:15", "10:00", "09:45", "09:30", "09:15", "09:00", "08:45", "08:30", "08:15", "08:00", "07:45", "07:30", "07:15", "07:00", "06:45", "06:30", "06:15", "06:00", "05:45", "05:30", "05:15", "05:00", "04:45", "04:30", "04:15", "04:00", "03:45", "03:30", "03:15", "03:00", "02:45", "02:30", "02:15", "02:00", "01:45", "01:30", "01:15", "01:00", "00:45", "00:30", "00:15", "00:00"})
        Me.cmbStartTime1.Location = New System.Drawing.Point(360, 32)
        Me.cmbStartTime1.Name = "cmbStartTime1"
        Me.cmbStartTime1.Size = New System.Drawing.Size(96, 21)
        Me.cmbStartTime1.TabIndex = 26
        '
        'btnEditSchedule
        '
        Me.btnEditSchedule.ForeColor = System.Drawing.Color.Black
        Me.btnEditSchedule.Location = New System.Drawing.Point(384, 128)
        Me.btnEditSchedule.Name = "btnEditSchedule"
        Me.btnEditSchedule.Size = New System.Drawing.Size(96, 21)
        Me.btnEditSchedule.TabIndex = 25
        Me.btnEditSchedule.Text = "&Edit Settings"
        Me.btnEditSchedule.Visible = False
        '
        'lbldate
        '
        Me.lbldate.Location = New System.Drawing.Point(152, 128)
        Me.lbldate.Name = "lbldate"
        Me.lbldate.Size = New System.Drawing.Size(72, 16)
        Me.lbldate.TabIndex = 24
        Me.lbldate.Text = "(mm/dd/yyyy)"
        Me.lbldate.Visible = False
        '
        'txtStartDate
        '
        Me.txtStartDate.Location = New System.Drawing.Point(72, 120)
        Me.txtStartDate.Name = "txtStartDate"
        Me.txtStartDate.Size = New System.Drawing.Size(80, 20)
        Me.txtStartDate.TabIndex = 23
        Me.txtStartDate.Visible = False
        '
        'lblstart
        '
        Me.lblstart.ForeColor = System.Drawing.Color.Black
        Me.lblstart.Location = New System.Drawing.Point(8, 120)
        Me.lblstart.Name = "lblstart"
        Me.lblstart.Size = New System.Drawing.Size(64, 16)
        Me.lblstart.TabIndex = 22
        Me.lblstart.Text = "Start Date:"
        Me.lblstart.Visible = False
        '
        'cmbAttemptWindow
        '
        Me.cmbAttemptWindow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAttemptWindow.Location = New System.Drawing.Point(360, 72)
        Me.cmbAttemptWindow.Name = "cmbAttemptWindow"
        Me.cmbAttemptWindow.Size = New System.Drawing.Size(104, 21)
        Me.cmbAttemptWindow.TabIndex = 21
        Me.tip2.SetToolTip(Me.cmbAttemptWindow, "The Attempt Window is the number of hours Remote Backup will attempt to perform t" & _
                "he backup.")
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(360, 56)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(100, 16)
        Me.Label13.TabIndex = 20
        Me.Label13.Text = "Attempt Window"
        Me.tip2.SetToolTip(Me.Label13, "No. of hours to Attempt contact the Server before quitting.")
        '
        'cmbStartTime
        '
        Me.cmbStartTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStartTime.Items.AddRange(New Object() {"12:00 AM", "12:15 AM", "12:30 AM", "12:45 AM", "1:00 AM", "1:15 AM", "1:30 AM", "1:45 AM", "2:00 AM", "2:15 AM", "2:30 AM", "2:45 AM", "3:00 AM", "3:15 AM", "3:30 AM", "3:45 AM", "4:00 AM", "4:15 AM", "4:30 AM", "4:45 AM", "5:00 AM", "5:15 AM", "5:30 AM", "5:45 AM", "6:00 AM", "6:15 AM", "6:30 AM", "6:45 AM", "7:00 AM", "7:15 AM", "7:30 AM", "7:45 AM", "8:00 AM", "8:15 AM", "8:30 AM", "8:45 AM", "9:00 AM", "9:15 AM", "9:30 AM", "9:45 AM", "10:00 AM", "10:15 AM", "10:30 AM", "10:45 AM", "11:00 AM", "11:15 AM", "11:30 AM", "11:45 AM", "12:00 PM", "12:15 PM", "12:30 PM", "12:45 PM", "1:00 PM", "1:15 PM", "1:30 PM", "1:45 PM", "2:00 PM", "2:15 PM", "2:30 PM", "2:45 PM", "3:00 PM", "3:15 PM", "3:30 PM", "3:45 PM", "4:00 PM", "4:15 PM", "4:30 PM", "4:45 PM", "5:00 PM", "5:15 PM", "5:30 PM", "5:45 PM", "6:00 PM", "6:15 PM", "6:30 PM", "6:45 PM", "7:00 PM", "7:15 PM", "7:30 PM", "7:45 PM", "8:00 PM", "8:15 PM", "8:30 PM", "8:45 PM", "9:00 PM", "9:15 PM", "9:30 PM", "9:45 PM", "10:00 PM", "10:15 PM", "10:30 PM", "10:45 PM", "11:00 PM", "11:15 PM", "11:30 PM", "11:45 PM"})
        Me.cmbStartTime.Location = New System.Drawing.Point(360, 32)
        Me.cmbStartTime.Name = "cmbStartTime"
        Me.cmbStartTime.Size = New System.Drawing.Size(104, 21)
        Me.cmbStartTime.TabIndex = 19
        Me.cmbStartTime.Visible = False
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(360, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(112, 16)
        Me.Label14.TabIndex = 18
        Me.Label14.Text = "Start Time"
        '
        'chkSaturday
        '
        Me.chkSaturday.ForeColor = System.Drawing.Color.Black
        Me.chkSaturday.Location = New System.Drawing.Point(240, 112)
        Me.chkSaturday.Name = "chkSaturday"
        Me.chkSaturday.Size = New System.Drawing.Size(96, 16)
        Me.chkSaturday.TabIndex = 17
        Me.chkSaturday.Text = "Saturday"
        '
        'chkFriday
        '
        Me.chkFriday.ForeColor = System.Drawing.Color.Black
        Me.chkFriday.Location = New System.Drawing.Point(240, 96)
        Me.chkFriday.Name = "chkFriday"
        Me.chkFriday.Size = New System.Drawing.Size(96, 16)
        Me.chkFriday.TabIndex = 16
        Me.chkFriday.Text = "Friday"
        '
        'chkThursday
        '
        Me.chkThursday.ForeColor = System.Drawing.Color.Black
        Me.chkThursday.Location = New System.Drawing.Point(240, 80)
        Me.chkThursday.Name = "chkThursday"
        Me.chkThursday.Size = New System.Drawing.Size(96, 16)
        Me.chkThursday.TabIndex = 15
        Me.chkThursday.Text = "Thursday"
        '
        'chkWednesday
        '
        Me.chkWednesday.ForeColor = System.Drawing.Color.Black
        Me.chkWednesday.Location = New System.Drawing.Point(240, 64)
        Me.chkWednesday.Name = "chkWednesday"
        Me.chkWednesday.Size = New System.Drawing.Size(96, 16)
        Me.chkWednesday.TabIndex = 14
        Me.chkWednesday.Text = "Wednesday"
        '
        'chkTuesday
        '
        Me.chkTuesday.ForeColor = System.Drawing.Color.Black
        Me.chkTuesday.Location = New System.Drawing.Point(240, 48)
        Me.chkTuesday.Name = "chkTuesday"
        Me.chkTuesday.Size = New System.Drawing.Size(96, 16)
        Me.chkTuesday.TabIndex = 13
        Me.chkTuesday.Text = "Tuesday"
        '
        'chkMonday
        '
        Me.chkMonday.ForeColor = System.Drawing.Color.Black
        Me.chkMonday.Location = New System.Drawing.Point(240, 32)
        Me.chkMonday.Name = "chkMonday"
        Me.chkMonday.Size = New System.Drawing.Size(96, 16)
        Me.chkMonday.TabIndex = 12
        Me.chkMonday.Text = "Monday"
        '
        'chkSunday
        '
        Me.chkSunday.ForeColor = System.Drawing.Color.Black
        Me.chkSunday.Location = New System.Drawing.Point(240, 16)
        Me.chkSunday.Name = "chkSunday"
        Me.chkSunday.Size = New System.Drawing.Size(96, 16)
        Me.chkSunday.TabIndex = 11
        Me.chkSunday.Text = "Sunday"
        '
        'chkFifth
        '
        Me.chkFifth.ForeColor = System.Drawing.Color.Black
        Me.chkFifth.Location = New System.Drawing.Point(120, 96)
        Me.chkFifth.Name = "chkFifth"
        Me.chkFifth.Size = New System.Drawing.Size(96, 16)
        Me.chkFifth.TabIndex = 10
        Me.chkFifth.Text = "Fifth"
        '
        'chkFourth
        '
        Me.chkFourth.ForeColor = System.Drawing.Color.Black
        Me.chkFourth.Location = New System.Drawing.Point(120, 80)
        Me.chkFourth.Name = "chkFourth"
        Me.chkFourth.Size = New System.Drawing.Size(96, 16)
        Me.chkFourth.TabIndex = 9
        Me.chkFourth.Text = "Fourth"
        '
        'chkThird
        '
        Me.chkThird.ForeColor = System.Drawing.Color.Black
        Me.chkThird.Location = New System.Drawing.Point(120, 64)
        Me.chkThird.Name = "chkThird"
        Me.chkThird.Size = New System.Drawing.Size(96, 16)
        Me.chkThird.TabIndex = 8
        Me.chkThird.Text = "Third"
        '
        'chkSecond
        '
        Me.chkSecond.ForeColor = System.Drawing.Color.Black
        Me.chkSecond.Location = New System.Drawing.Point(120, 48)
        Me.chkSecond.Name = "chkSecond"
        Me.chkSecond.Size = New System.Drawing.Size(96, 16)
        Me.chkSecond.TabIndex = 7
        Me.chkSecond.Text = "Second"
        '
        'chkFirst
        '
        Me.chkFirst.ForeColor = System.Drawing.Color.Black
        Me.chkFirst.Location = New System.Drawing.Point(120, 32)
        Me.chkFirst.Name = "chkFirst"
        Me.chkFirst.Size = New System.Drawing.Size(96, 16)
        Me.chkFirst.TabIndex = 6
        Me.chkFirst.Text = "First"
        '
        'chkEvery
        '
        Me.chkEvery.ForeColor = System.Drawing.Color.Black
        Me.chkEvery.Location = New System.Drawing.Point(120, 16)
        Me.chkEvery.Name = "chkEvery"
        Me.chkEvery.Size = New System.Drawing.Size(96, 16)
        Me.chkEvery.TabIndex = 5
        Me.chkEvery.Text = "Every"
        '
        'rbOnDemand
        '
        Me.rbOnDemand.ForeColor = System.Drawing.Color.Black
        Me.rbOnDemand.Location = New System.Drawing.Point(8, 80)
        Me.rbOnDemand.Name = "rbOnDemand"
        Me.rbOnDemand.Size = New System.Drawing.Size(88, 16)
        Me.rbOnDemand.TabIndex = 4
        Me.rbOnDemand.Text = "On Demand"
        Me.tip2.SetToolTip(Me.rbOnDemand, "Only On Demand (Manual)")
        '
        'rbOnceOnly
        '
        Me.rbOnceOnly.ForeColor = System.Drawing.Color.Black
        Me.rbOnceOnly.Location = New System.Drawing.Point(8, 64)
        Me.rbOnceOnly.Name = "rbOnceOnly"
        Me.rbOnceOnly.Size = New System.Drawing.Size(88, 16)
        Me.rbOnceOnly.TabIndex = 3
        Me.rbOnceOnly.Text = "Once Only"
        Me.tip2.SetToolTip(Me.rbOnceOnly, "Only Backup Once")
        '
        'rbMonthly
        '
        Me.rbMonthly.ForeColor = System.Drawing.Color.Black
        Me.rbMonthly.Location = New System.Drawing.Point(8, 48)
        Me.rbMonthly.Name = "rbMonthly"
        Me.rbMonthly.Size = New System.Drawing.Size(88, 16)
        Me.rbMonthly.TabIndex = 2
        Me.rbMonthly.Text = "Monthly"
        Me.tip2.SetToolTip(Me.rbMonthly, "Backup Set Monthly")
        '
        'rbWeekly
        '
        Me.rbWeekly.ForeColor = System.Drawing.Color.Black
        Me.rbWeekly.Location = New System.Drawing.Point(8, 32)
        Me.rbWeekly.Name = "rbWeekly"
        Me.rbWeekly.Size = New System.Drawing.Size(88, 16)
        Me.rbWeekly.TabIndex = 1
        Me.rbWeekly.Text = "Weekly"
        Me.tip2.SetToolTip(Me.rbWeekly, "Backup Set Weekly")
        '
        'rbDaily
        '
        Me.rbDaily.ForeColor = System.Drawing.Color.Black
        Me.rbDaily.Location = New System.Drawing.Point(8, 16)
        Me.rbDaily.Name = "rbDaily"
        Me.rbDaily.Size = New System.Drawing.Size(88, 16)
        Me.rbDaily.TabIndex = 0
        Me.rbDaily.Text = "Daily"
        Me.tip2.SetToolTip(Me.rbDaily, "Backup Set Daily")
        '
        'lblRequiredFields
        '
        Me.lblRequiredFields.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRequiredFields.ForeColor = System.Drawing.Color.Red
        Me.lblRequiredFields.Location = New System.Drawing.Point(232, 136)
        Me.lblRequiredFields.Name = "lblRequiredFields"
        Me.lblRequiredFields.Size = New System.Drawing.Size(105, 16)
        Me.lblRequiredFields.TabIndex = 16
        Me.lblRequiredFields.Text = "* RequiredFields"
        Me.lblRequiredFields.Visible = False
        '
        'chkTskScheduler
        '
        Me.chkTskScheduler.ForeColor = System.Drawing.Color.Black
        Me.chkTskScheduler.Location = New System.Drawing.Point(360, 104)
        Me.chkTskScheduler.Name = "chkTskScheduler"
        Me.chkTskScheduler.Size = New System.Drawing.Size(128, 16)
        Me.chkTskScheduler.TabIndex = 20
        Me.chkTskScheduler.Text = "Use Task Scheduler"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chkDiffMode)
        Me.GroupBox6.Controls.Add(Me.Label11)
        Me.GroupBox6.Controls.Add(Me.btnDefault)
        Me.GroupBox6.Controls.Add(Me.cmbThresholdSize)
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Controls.Add(Me.NumericUpDown3)
        Me.GroupBox6.Controls.Add(Me.chkThresholdValue)
        Me.GroupBox6.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox6.Location = New System.Drawing.Point(8, 72)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(496, 56)
        Me.GroupBox6.TabIndex = 18
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "BitBackup Threshold Settings"
        '
        'chkDiffMode
        '
        Me.chkDiffMode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDiffMode.Location = New System.Drawing.Point(312, 16)
        Me.chkDiffMode.Name = "chkDiffMode"
        Me.chkDiffMode.Size = New System.Drawing.Size(80, 32)
        Me.chkDiffMode.TabIndex = 12
        Me.chkDiffMode.Text = "Differential Mode"
        '
        'Label11
        '
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(280, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(16, 16)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "%"
        '
        'btnDefault
        '
        Me.btnDefault.BackColor = System.Drawing.SystemColors.Control
        Me.btnDefault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDefault.Location = New System.Drawing.Point(400, 16)
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(80, 24)
        Me.btnDefault.TabIndex = 10
        Me.btnDefault.Text = "Make Default"
        Me.tip2.SetToolTip(Me.btnDefault, "Make Settings as Default for New Sets created on client.")
        Me.btnDefault.UseVisualStyleBackColor = False
        '
        'cmbThresholdSize
        '
        Me.cmbThresholdSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbThresholdSize.Enabled = False
        Me.cmbThresholdSize.Items.AddRange(New Object() {"25", "50", "75", "100"})
        Me.cmbThresholdSize.Location = New System.Drawing.Point(232, 20)
        Me.cmbThresholdSize.Name = "cmbThresholdSize"
        Me.cmbThresholdSize.Size = New System.Drawing.Size(48, 21)
        Me.cmbThresholdSize.TabIndex = 9
        '
        'Label12
        '
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(168, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(64, 32)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Threshold Size (%):"
        Me.tip2.SetToolTip(Me.Label12, "% of BitBackup size to whole file size that triggers re-sending entire file.")
        '
        'NumericUpDown3
        '
        Me.NumericUpDown3.Enabled = False
        Me.NumericUpDown3.Location = New System.Drawing.Point(104, 20)
        Me.NumericUpDown3.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown3.TabIndex = 7
        Me.NumericUpDown3.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'chkThresholdValue
        '
        Me.chkThresholdValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkThresholdValue.Location = New System.Drawing.Point(8, 16)
        Me.chkThresholdValue.Name = "chkThresholdValue"
        Me.chkThresholdValue.Size = New System.Drawing.Size(96, 32)
        Me.chkThresholdValue.TabIndex = 6
        Me.chkThresholdValue.Text = "Roll-Forward Threshold:"
        Me.tip2.SetToolTip(Me.chkThresholdValue, "Number of BitBackups to do before re-sending entire file.")
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rbBit)
        Me.GroupBox3.Controls.Add(Me.rbdiff)
        Me.GroupBox3.Controls.Add(Me.rbIncre)
        Me.GroupBox3.Controls.Add(Me.rbFull)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox3.Location = New System.Drawing.Point(8, 16)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(496, 48)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Backup Type"
        '
        'rbBit
        '
        Me.rbBit.ForeColor = System.Drawing.Color.Black
        Me.rbBit.Location = New System.Drawing.Point(376, 16)
        Me.rbBit.Name = "rbBit"
        Me.rbBit.Size = New System.Drawing.Size(80, 24)
        Me.rbBit.TabIndex = 3
        Me.rbBit.Text = "BitBackup"
        Me.tip2.SetToolTip(Me.rbBit, "Only the changes within files - partial-file backup.")
        '
        'rbdiff
        '
        Me.rbdiff.ForeColor = System.Drawing.Color.Black
        Me.rbdiff.Location = New System.Drawing.Point(152, 16)
        Me.rbdiff.Name = "rbdiff"
        Me.rbdiff.Size = New System.Drawing.Size(80, 24)
        Me.rbdiff.TabIndex = 2
        Me.rbdiff.Text = "Differential"
        Me.tip2.SetToolTip(Me.rbdiff, "Only files that have changed, do not mark as backed up.")
        '
        'rbIncre
        '
        Me.rbIncre.ForeColor = System.Drawing.Color.Black
        Me.rbIncre.Location = New System.Drawing.Point(32, 16)
        Me.rbIncre.Name = "rbIncre"
        Me.rbIncre.Size = New System.Drawing.Size(88, 24)
        Me.rbIncre.TabIndex = 1
        Me.rbIncre.Text = "Incremental"
        Me.tip2.SetToolTip(Me.rbIncre, "Only files that have changed, mark as backed up.")
        '
        'rbFull
        '
        Me.rbFull.ForeColor = System.Drawing.Color.Black
        Me.rbFull.Location = New System.Drawing.Point(272, 16)
        Me.rbFull.Name = "rbFull"
        Me.rbFull.Size = New System.Drawing.Size(48, 24)
        Me.rbFull.TabIndex = 0
        Me.rbFull.Text = "Full"
        Me.tip2.SetToolTip(Me.rbFull, "All files in the backup set, even those that don't need it.")
        '
        'AutoTab
        '
        Me.AutoTab.BackColor = System.Drawing.SystemColors.Control
        Me.AutoTab.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.AutoTab.Controls.Add(Me.lblTotalExtns)
        Me.AutoTab.Controls.Add(Me.lblExcludeCount)
        Me.AutoTab.Controls.Add(Me.lblIncludeCount)
        Me.AutoTab.Controls.Add(Me.GroupBox15)
        Me.AutoTab.Controls.Add(Me.lblWait)
        Me.AutoTab.Controls.Add(Me.btnClearExclude)
        Me.AutoTab.Controls.Add(Me.btnClearInclude)
        Me.AutoTab.Controls.Add(Me.Label49)
        Me.AutoTab.Controls.Add(Me.Label48)
        Me.AutoTab.Controls.Add(Me.Label47)
        Me.AutoTab.Controls.Add(Me.GroupBox8)
        Me.AutoTab.Controls.Add(Me.btnExclude)
        Me.AutoTab.Controls.Add(Me.btnInclude)
        Me.AutoTab.Controls.Add(Me.lstExclude)
        Me.AutoTab.Controls.Add(Me.lstInclude)
        Me.AutoTab.Controls.Add(Me.lstListAll)
        Me.AutoTab.Location = New System.Drawing.Point(4, 22)
        Me.AutoTab.Name = "AutoTab"
        Me.AutoTab.Size = New System.Drawing.Size(523, 304)
        Me.AutoTab.TabIndex = 2
        Me.AutoTab.Text = "AutoSelect Filter"
        '
        'lblTotalExtns
        '
        Me.lblTotalExtns.ForeColor = System.Drawing.Color.Maroon
        Me.lblTotalExtns.Location = New System.Drawing.Point(88, 48)
        Me.lblTotalExtns.Name = "lblTotalExtns"
        Me.lblTotalExtns.Size = New System.Drawing.Size(88, 16)
        Me.lblTotalExtns.TabIndex = 33
        '
        'lblExcludeCount
        '
        Me.lblExcludeCount.ForeColor = System.Drawing.Color.Maroon
        Me.lblExcludeCount.Location = New System.Drawing.Point(352, 136)
        Me.lblExcludeCount.Name = "lblExcludeCount"
        Me.lblExcludeCount.Size = New System.Drawing.Size(80, 16)
        Me.lblExcludeCount.TabIndex = 32
        '
        'lblIncludeCount
        '
        Me.lblIncludeCount.ForeColor = System.Drawing.Color.Maroon
        Me.lblIncludeCount.Location = New System.Drawing.Point(352, 48)
        Me.lblIncludeCount.Name = "lblIncludeCount"
        Me.lblIncludeCount.Size = New System.Drawing.Size(80, 16)
        Me.lblIncludeCount.TabIndex = 31
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label35)
        Me.GroupBox15.Controls.Add(Me.cmbOverrideAS)
        Me.GroupBox15.Controls.Add(Me.Label57)
        Me.GroupBox15.Controls.Add(Me.AutoOn)
        Me.GroupBox15.Controls.Add(Me.AutoOff)
        Me.GroupBox15.Location = New System.Drawing.Point(8, 0)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(496, 40)
        Me.GroupBox15.TabIndex = 30
        Me.GroupBox15.TabStop = False
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(296, 16)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(112, 16)
        Me.Label35.TabIndex = 32
        Me.Label35.Text = "Override AutoSelect?"
        '
        'cmbOverrideAS
        '
        Me.cmbOverrideAS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOverrideAS.Items.AddRange(New Object() {"Yes", "No"})
        Me.cmbOverrideAS.Location = New System.Drawing.Point(416, 14)
        Me.cmbOverrideAS.Name = "cmbOverrideAS"
        Me.cmbOverrideAS.Size = New System.Drawing.Size(56, 21)
        Me.cmbOverrideAS.TabIndex = 31
        '
        'Label57
        '
        Me.Label57.Location = New System.Drawing.Point(8, 16)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(64, 16)
        Me.Label57.TabIndex = 30
        Me.Label57.Text = "AutoSelect:"
        '
        'AutoOn
        '
        Me.AutoOn.ForeColor = System.Drawing.Color.Black
        Me.AutoOn.Location = New System.Drawing.Point(80, 16)
        Me.AutoOn.Name = "AutoOn"
        Me.AutoOn.Size = New System.Drawing.Size(72, 16)
        Me.AutoOn.TabIndex = 28
        Me.AutoOn.Text = "Turn ON"
        Me.tip2.SetToolTip(Me.AutoOn, "Turn ON AutoSelect feature")
        '
        'AutoOff
        '
        Me.AutoOff.Checked = True
        Me.AutoOff.ForeColor = System.Drawing.Color.Black
        Me.AutoOff.Location = New System.Drawing.Point(160, 16)
        Me.AutoOff.Name = "AutoOff"
        Me.AutoOff.Size = New System.Drawing.Size(72, 16)
        Me.AutoOff.TabIndex = 29
        Me.AutoOff.TabStop = True
        Me.AutoOff.Text = "Turn OFF"
        Me.tip2.SetToolTip(Me.AutoOff, "Turn OFF AutoSelect Feature")
        '
        'lblWait
        '
        Me.lblWait.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWait.ForeColor = System.Drawing.Color.DarkRed
        Me.lblWait.Location = New System.Drawing.Point(192, 176)
        Me.lblWait.Name = "lblWait"
        Me.lblWait.Size = New System.Drawing.Size(80, 32)
        Me.lblWait.TabIndex = 22
        Me.lblWait.Text = "Loading....  Please Wait"
        Me.lblWait.Visible = False
        '
        'btnClearExclude
        '
        Me.btnClearExclude.BackColor = System.Drawing.SystemColors.Control
        Me.btnClearExclude.Location = New System.Drawing.Point(464, 160)
        Me.btnClearExclude.Name = "btnClearExclude"
        Me.btnClearExclude.Size = New System.Drawing.Size(48, 24)
        Me.btnClearExclude.TabIndex = 21
        Me.btnClearExclude.Text = "Clear"
        Me.tip2.SetToolTip(Me.btnClearExclude, "Remove selected items from the Exclude List")
        Me.btnClearExclude.UseVisualStyleBackColor = False
        '
        'btnClearInclude
        '
        Me.btnClearInclude.BackColor = System.Drawing.SystemColors.Control
        Me.btnClearInclude.Location = New System.Drawing.Point(464, 72)
        Me.btnClearInclude.Name = "btnClearInclude"
        Me.btnClearInclude.Size = New System.Drawing.Size(48, 24)
        Me.btnClearInclude.TabIndex = 20
        Me.btnClearInclude.Text = "Clear"
        Me.tip2.SetToolTip(Me.btnClearInclude, "Remove selected items from the Include List")
        Me.btnClearInclude.UseVisualStyleBackColor = False
        '
        'Label49
        '
        Me.Label49.ForeColor = System.Drawing.Color.Maroon
        Me.Label49.Location = New System.Drawing.Point(280, 136)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(72, 16)
        Me.Label49.TabIndex = 19
        Me.Label49.Text = "Exclude List:"
        '
        'Label48
        '
        Me.Label48.ForeColor = System.Drawing.Color.Maroon
        Me.Label48.Location = New System.Drawing.Point(280, 48)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(72, 16)
        Me.Label48.TabIndex = 18
        Me.Label48.Text = "Include List:"
        '
        'Label47
        '
        Me.Label47.ForeColor = System.Drawing.Color.Maroon
        Me.Label47.Location = New System.Drawing.Point(8, 48)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(80, 16)
        Me.Label47.TabIndex = 17
        Me.Label47.Text = "All Extensions:"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.btnAddExclude)
        Me.GroupBox8.Controls.Add(Me.Label46)
        Me.GroupBox8.Controls.Add(Me.txtExtension)
        Me.GroupBox8.Controls.Add(Me.txtName)
        Me.GroupBox8.Controls.Add(Me.Label45)
        Me.GroupBox8.Controls.Add(Me.Label44)
        Me.GroupBox8.Controls.Add(Me.btnAdd)
        Me.GroupBox8.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox8.Location = New System.Drawing.Point(8, 223)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(488, 72)
        Me.GroupBox8.TabIndex = 16
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Add New Extensions"
        '
        'btnAddExclude
        '
        Me.btnAddExclude.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAddExclude.Location = New System.Drawing.Point(408, 42)
        Me.btnAddExclude.Name = "btnAddExclude"
        Me.btnAddExclude.Size = New System.Drawing.Size(64, 24)
        Me.btnAddExclude.TabIndex = 6
        Me.btnAddExclude.Text = "Exclude"
        Me.tip2.SetToolTip(Me.btnAddExclude, "Click to Add new extension to the Exclude List")
        '
        'Label46
        '
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(200, 48)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(88, 16)
        Me.Label46.TabIndex = 5
        Me.Label46.Text = "(Example: .mdb)"
        '
        'txtExtension
        '
        Me.txtExtension.Location = New System.Drawing.Point(88, 48)
        Me.txtExtension.Name = "txtExtension"
        Me.txtExtension.Size = New System.Drawing.Size(104, 20)
        Me.txtExtension.TabIndex = 4
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(88, 24)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(304, 20)
        Me.txtName.TabIndex = 3
        '
        'Label45
        '
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(16, 48)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(64, 16)
        Me.Label45.TabIndex = 2
        Me.Label45.Text = "Extension:"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label44
        '
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(16, 24)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(64, 16)
        Me.Label44.TabIndex = 1
        Me.Label44.Text = "Name:"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.SystemColors.Control
        Me.btnAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAdd.Location = New System.Drawing.Point(408, 12)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(64, 24)
        Me.btnAdd.TabIndex = 0
        Me.btnAdd.Text = "Include"
        Me.tip2.SetToolTip(Me.btnAdd, "Click to Add new extension to the Include List")
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'btnExclude
        '
        Me.btnExclude.Image = CType(resources.GetObject("btnExclude.Image"), System.Drawing.Image)
        Me.btnExclude.Location = New System.Drawing.Point(208, 120)
        Me.btnExclude.Name = "btnExclude"
        Me.btnExclude.Size = New System.Drawing.Size(40, 40)
        Me.btnExclude.TabIndex = 15
        Me.tip2.SetToolTip(Me.btnExclude, "Click to add selected Extension(s) to Exclude List")
        '
        'btnInclude
        '
        Me.btnInclude.Image = CType(resources.GetObject("btnInclude.Image"), System.Drawing.Image)
        Me.btnInclude.Location = New System.Drawing.Point(208, 72)
        Me.btnInclude.Name = "btnInclude"
        Me.btnInclude.Size = New System.Drawing.Size(40, 40)
        Me.btnInclude.TabIndex = 14
        Me.tip2.SetToolTip(Me.btnInclude, "Click to add selected Extension(s) to Include List")
        '
        'lstExclude
        '
        Me.lstExclude.HorizontalScrollbar = True
        Me.lstExclude.Location = New System.Drawing.Point(280, 152)
        Me.lstExclude.Name = "lstExclude"
        Me.lstExclude.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstExclude.Size = New System.Drawing.Size(176, 69)
        Me.lstExclude.Sorted = True
        Me.lstExclude.TabIndex = 13
        '
        'lstInclude
        '
        Me.lstInclude.HorizontalScrollbar = True
        Me.lstInclude.Location = New System.Drawing.Point(280, 64)
        Me.lstInclude.Name = "lstInclude"
        Me.lstInclude.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstInclude.Size = New System.Drawing.Size(176, 69)
        Me.lstInclude.Sorted = True
        Me.lstInclude.TabIndex = 12
        '
        'lstListAll
        '
        Me.lstListAll.HorizontalScrollbar = True
        Me.lstListAll.Location = New System.Drawing.Point(8, 64)
        Me.lstListAll.Name = "lstListAll"
        Me.lstListAll.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstListAll.Size = New System.Drawing.Size(176, 134)
        Me.lstListAll.Sorted = True
        Me.lstListAll.TabIndex = 11
        '
        'PurgeTab
        '
        Me.PurgeTab.BackColor = System.Drawing.SystemColors.Control
        Me.PurgeTab.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PurgeTab.Controls.Add(Me.GroupBox17)
        Me.PurgeTab.Controls.Add(Me.GroupBox12)
        Me.PurgeTab.Controls.Add(Me.GroupBox5)
        Me.PurgeTab.Controls.Add(Me.btnEditAuto)
        Me.PurgeTab.Location = New System.Drawing.Point(4, 22)
        Me.PurgeTab.Name = "PurgeTab"
        Me.PurgeTab.Size = New System.Drawing.Size(523, 304)
        Me.PurgeTab.TabIndex = 1
        Me.PurgeTab.Text = "Purge/Retention Settings & Adv. Options"
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.btnDefault2)
        Me.GroupBox17.Controls.Add(Me.cmbSelection)
        Me.GroupBox17.Controls.Add(Me.txtSessionQuota)
        Me.GroupBox17.Controls.Add(Me.cmbCompression)
        Me.GroupBox17.Controls.Add(Me.Label17)
        Me.GroupBox17.Controls.Add(Me.cmbMBGB)
        Me.GroupBox17.Controls.Add(Me.Label34)
        Me.GroupBox17.Controls.Add(Me.chkUnlimited)
        Me.GroupBox17.Controls.Add(Me.Label19)
        Me.GroupBox17.Controls.Add(Me.lblSelection)
        Me.GroupBox17.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox17.Location = New System.Drawing.Point(16, 144)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(472, 88)
        Me.GroupBox17.TabIndex = 35
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Adv Options"
        '
        'btnDefault2
        '
        Me.btnDefault2.ForeColor = System.Drawing.Color.Black
        Me.btnDefault2.Location = New System.Drawing.Point(344, 16)
        Me.btnDefault2.Name = "btnDefault2"
        Me.btnDefault2.Size = New System.Drawing.Size(88, 23)
        Me.btnDefault2.TabIndex = 35
        Me.btnDefault2.Text = "Make Default"
        Me.tip2.SetToolTip(Me.btnDefault2, "Make Settings as Default for New Sets created on client.")
        Me.btnDefault2.UseVisualStyleBackColor = True
        '
        'cmbSelection
        '
        Me.cmbSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSelection.Items.AddRange(New Object() {"Archive Bit", "Modified Date/Time", "Fast Pick"})
        Me.cmbSelection.Location = New System.Drawing.Point(176, 40)
        Me.cmbSelection.Name = "cmbSelection"
        Me.cmbSelection.Size = New System.Drawing.Size(144, 21)
        Me.cmbSelection.TabIndex = 34
        '
        'txtSessionQuota
        '
        Me.txtSessionQuota.Location = New System.Drawing.Point(176, 64)
        Me.txtSessionQuota.Name = "txtSessionQuota"
        Me.txtSessionQuota.Size = New System.Drawing.Size(88, 20)
        Me.txtSessionQuota.TabIndex = 22
        '
        'cmbCompression
        '
        Me.cmbCompression.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCompression.Items.AddRange(New Object() {"Low", "Medium", "High"})
        Me.cmbCompression.Location = New System.Drawing.Point(176, 16)
        Me.cmbCompression.Name = "cmbCompression"
        Me.cmbCompression.Size = New System.Drawing.Size(80, 21)
        Me.cmbCompression.TabIndex = 32
        '
        'Label17
        '
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(32, 64)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(104, 16)
        Me.Label17.TabIndex = 21
        Me.Label17.Text = "Session Quota:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tip2.SetToolTip(Me.Label17, "Most data that can be sent in one session.")
        '
        'cmbMBGB
        '
        Me.cmbMBGB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMBGB.Items.AddRange(New Object() {"MB", "GB"})
        Me.cmbMBGB.Location = New System.Drawing.Point(264, 64)
        Me.cmbMBGB.Name = "cmbMBGB"
        Me.cmbMBGB.Size = New System.Drawing.Size(48, 21)
        Me.cmbMBGB.TabIndex = 23
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(312, 64)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(32, 22)
        Me.Label34.TabIndex = 24
        Me.Label34.Text = "OR"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkUnlimited
        '
        Me.chkUnlimited.ForeColor = System.Drawing.Color.Black
        Me.chkUnlimited.Location = New System.Drawing.Point(344, 68)
        Me.chkUnlimited.Name = "chkUnlimited"
        Me.chkUnlimited.Size = New System.Drawing.Size(112, 16)
        Me.chkUnlimited.TabIndex = 25
        Me.chkUnlimited.Text = "Set to 'Unlimited'"
        Me.tip2.SetToolTip(Me.chkUnlimited, "No limit on amount of data that can be sent in one session.")
        '
        'Label19
        '
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(32, 16)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(104, 16)
        Me.Label19.TabIndex = 31
        Me.Label19.Text = "Compression Level: "
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tip2.SetToolTip(Me.Label19, "Level of Compression (Default: Medium)")
        '
        'lblSelection
        '
        Me.lblSelection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSelection.Location = New System.Drawing.Point(8, 40)
        Me.lblSelection.Name = "lblSelection"
        Me.lblSelection.Size = New System.Drawing.Size(128, 16)
        Me.lblSelection.TabIndex = 33
        Me.lblSelection.Text = "File Selection Criteria:"
        Me.lblSelection.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.chkShutdown)
        Me.GroupBox12.Controls.Add(Me.chkLogoff)
        Me.GroupBox12.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox12.Location = New System.Drawing.Point(16, 240)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(472, 56)
        Me.GroupBox12.TabIndex = 30
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "LogOff/Shutdown"
        '
        'chkShutdown
        '
        Me.chkShutdown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShutdown.Location = New System.Drawing.Point(256, 24)
        Me.chkShutdown.Name = "chkShutdown"
        Me.chkShutdown.Size = New System.Drawing.Size(144, 16)
        Me.chkShutdown.TabIndex = 1
        Me.chkShutdown.Text = "Backup and Shutdown"
        '
        'chkLogoff
        '
        Me.chkLogoff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLogoff.Location = New System.Drawing.Point(64, 24)
        Me.chkLogoff.Name = "chkLogoff"
        Me.chkLogoff.Size = New System.Drawing.Size(136, 16)
        Me.chkLogoff.TabIndex = 0
        Me.chkLogoff.Text = "Backup and Logoff"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkPurgeDeleted)
        Me.GroupBox5.Controls.Add(Me.btnDefault1)
        Me.GroupBox5.Controls.Add(Me.UpDownDays)
        Me.GroupBox5.Controls.Add(Me.chkPurgeSets)
        Me.GroupBox5.Controls.Add(Me.UpDownSets)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.chkPurgeDays)
        Me.GroupBox5.Controls.Add(Me.chkKLV)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox5.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(472, 120)
        Me.GroupBox5.TabIndex = 19
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Purge/Retention Settings"
        '
        'chkPurgeDeleted
        '
        Me.chkPurgeDeleted.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPurgeDeleted.Location = New System.Drawing.Point(320, 48)
        Me.chkPurgeDeleted.Name = "chkPurgeDeleted"
        Me.chkPurgeDeleted.Size = New System.Drawing.Size(136, 32)
        Me.chkPurgeDeleted.TabIndex = 9
        Me.chkPurgeDeleted.Text = "Purge if deleted/unmarked"
        Me.tip2.SetToolTip(Me.chkPurgeDeleted, "If selected, purges/deletes files from server that are deleted from harddrive on " & _
                "the client system and/or unselected from backupset ONLY if that file is ready fo" & _
                "r purging.")
        Me.ToolTip1.SetToolTip(Me.chkPurgeDeleted, "If selected, purges/deletes files from server that are deleted from harddrive on th" & _
                "e client system and/or unselected from backupset ONLY if that file is ready for " & _
                "purging.")
        '
        'btnDefault1
        '
        Me.btnDefault1.BackColor = System.Drawing.SystemColors.Control
        Me.btnDefault1.ForeColor = System.Drawing.Color.Black
        Me.btnDefault1.Location = New System.Drawing.Point(344, 16)
        Me.btnDefault1.Name = "btnDefault1"
        Me.btnDefault1.Size = New System.Drawing.Size(88, 23)
        Me.btnDefault1.TabIndex = 8
        Me.btnDefault1.Text = "Make Default"
        Me.tip2.SetToolTip(Me.btnDefault1, "Make Settings as Default for New Sets created on client.")
        Me.btnDefault1.UseVisualStyleBackColor = False
        '
        'UpDownDays
        '
        Me.UpDownDays.Location = New System.Drawing.Point(160, 56)
        Me.UpDownDays.Maximum = New Decimal(New Integer() {32765, 0, 0, 0})
        Me.UpDownDays.Name = "UpDownDays"
        Me.UpDownDays.Size = New System.Drawing.Size(72, 20)
        Me.UpDownDays.TabIndex = 7
        Me.tip2.SetToolTip(Me.UpDownDays, "Value should be numeric. Accepted Range is from 0 to 32765 days. For Unlimited, " & _
                "set the value to 0.")
        Me.UpDownDays.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chkPurgeSets
        '
        Me.chkPurgeSets.ForeColor = System.Drawing.Color.Black
        Me.chkPurgeSets.Location = New System.Drawing.Point(8, 80)
        Me.chkPurgeSets.Name = "chkPurgeSets"
        Me.chkPurgeSets.Size = New System.Drawing.Size(224, 32)
        Me.chkPurgeSets.TabIndex = 6
        Me.chkPurgeSets.Text = "Number Of Backup Sets to  Keep Online: "
        Me.tip2.SetToolTip(Me.chkPurgeSets, "Using this setting, the file retention period is not determined by date, but by " & _
                "the number of backups sets on the LANRERO Server. ")
        '
        'UpDownSets
        '
        Me.UpDownSets.Location = New System.Drawing.Point(240, 80)
        Me.UpDownSets.Maximum = New Decimal(New Integer() {32765, 0, 0, 0})
        Me.UpDownSets.Name = "UpDownSets"
        Me.UpDownSets.Size = New System.Drawing.Size(72, 20)
        Me.UpDownSets.TabIndex = 5
        Me.tip2.SetToolTip(Me.UpDownSets, "Value should be numeric. Accepted Range is from 0 to 32765 sets. For Unlimited, s" & _
                "et the value to 0.")
        Me.UpDownSets.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(237, 56)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(48, 16)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "Days"
        '
        'chkPurgeDays
        '
        Me.chkPurgeDays.ForeColor = System.Drawing.Color.Black
        Me.chkPurgeDays.Location = New System.Drawing.Point(8, 48)
        Me.chkPurgeDays.Name = "chkPurgeDays"
        Me.chkPurgeDays.Size = New System.Drawing.Size(144, 32)
        Me.chkPurgeDays.TabIndex = 1
        Me.chkPurgeDays.Text = "Purge Files Older Than"
        Me.tip2.SetToolTip(Me.chkPurgeDays, "Use this setting to set the retention period of the files in this Backup Set to " & _
                "a number of days")
        '
        'chkKLV
        '
        Me.chkKLV.ForeColor = System.Drawing.Color.Black
        Me.chkKLV.Location = New System.Drawing.Point(8, 16)
        Me.chkKLV.Name = "chkKLV"
        Me.chkKLV.Size = New System.Drawing.Size(280, 24)
        Me.chkKLV.TabIndex = 0
        Me.chkKLV.Text = "Keep Latest Version of all files online"
        Me.tip2.SetToolTip(Me.chkKLV, "Retains most recent version of all files online.")
        '
        'btnEditAuto
        '
        Me.btnEditAuto.BackColor = System.Drawing.SystemColors.Control
        Me.btnEditAuto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEditAuto.Location = New System.Drawing.Point(488, 96)
        Me.btnEditAuto.Name = "btnEditAuto"
        Me.btnEditAuto.Size = New System.Drawing.Size(40, 24)
        Me.btnEditAuto.TabIndex = 29
        Me.btnEditAuto.Text = "Edit AutoSelect"
        Me.tip2.SetToolTip(Me.btnEditAuto, "Edit AutoSelect Filter.")
        Me.btnEditAuto.UseVisualStyleBackColor = False
        Me.btnEditAuto.Visible = False
        '
        'btnNewSet
        '
        Me.btnNewSet.BackColor = System.Drawing.SystemColors.Control
        Me.btnNewSet.Location = New System.Drawing.Point(304, 8)
        Me.btnNewSet.Name = "btnNewSet"
        Me.btnNewSet.Size = New System.Drawing.Size(72, 24)
        Me.btnNewSet.TabIndex = 15
        Me.btnNewSet.Text = "New Set"
        Me.tip2.SetToolTip(Me.btnNewSet, "Click to create new backup set")
        Me.btnNewSet.UseVisualStyleBackColor = False
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.SystemColors.Control
        Me.btnDelete.Location = New System.Drawing.Point(448, 8)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(72, 24)
        Me.btnDelete.TabIndex = 16
        Me.btnDelete.Text = "Delete Set"
        Me.tip2.SetToolTip(Me.btnDelete, "Delete Backup Set")
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnSaveSet
        '
        Me.btnSaveSet.BackColor = System.Drawing.SystemColors.Control
        Me.btnSaveSet.Location = New System.Drawing.Point(376, 8)
        Me.btnSaveSet.Name = "btnSaveSet"
        Me.btnSaveSet.Size = New System.Drawing.Size(72, 24)
        Me.btnSaveSet.TabIndex = 17
        Me.btnSaveSet.Text = "Save Set"
        Me.tip2.SetToolTip(Me.btnSaveSet, "Save Changes made to Backup Set.")
        Me.btnSaveSet.UseVisualStyleBackColor = False
        '
        'AdvancedTab
        '
        Me.AdvancedTab.BackColor = System.Drawing.SystemColors.Control
        Me.AdvancedTab.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.AdvancedTab.Controls.Add(Me.GroupBox23)
        Me.AdvancedTab.Controls.Add(Me.LinkLabel1)
        Me.AdvancedTab.Controls.Add(Me.GroupBox19)
        Me.AdvancedTab.Controls.Add(Me.cmbMode)
        Me.AdvancedTab.Controls.Add(Me.Label73)
        Me.AdvancedTab.Controls.Add(Me.GroupBox14)
        Me.AdvancedTab.Controls.Add(Me.GroupBox9)
        Me.AdvancedTab.Controls.Add(Me.txtStoreNameChars)
        Me.AdvancedTab.Controls.Add(Me.txtTimeout)
        Me.AdvancedTab.Controls.Add(Me.txtSubfolderlimit)
        Me.AdvancedTab.Controls.Add(Me.txtQueueLimit)
        Me.AdvancedTab.Controls.Add(Me.Label26)
        Me.AdvancedTab.Controls.Add(Me.Label32)
        Me.AdvancedTab.Controls.Add(Me.cmbSkipTempFiles)
        Me.AdvancedTab.Controls.Add(Me.Label28)
        Me.AdvancedTab.Controls.Add(Me.txtRetainLogs)
        Me.AdvancedTab.Controls.Add(Me.Label24)
        Me.AdvancedTab.Controls.Add(Me.cmbShowSchedule)
        Me.AdvancedTab.Controls.Add(Me.Label25)
        Me.AdvancedTab.Controls.Add(Me.Label65)
        Me.AdvancedTab.Controls.Add(Me.Label66)
        Me.AdvancedTab.Controls.Add(Me.Label67)
        Me.AdvancedTab.Controls.Add(Me.Label68)
        Me.AdvancedTab.Controls.Add(Me.Label69)
        Me.AdvancedTab.Controls.Add(Me.Label70)
        Me.AdvancedTab.Controls.Add(Me.Label71)
        Me.AdvancedTab.Location = New System.Drawing.Point(4, 22)
        Me.AdvancedTab.Name = "AdvancedTab"
        Me.AdvancedTab.Size = New System.Drawing.Size(535, 382)
        Me.AdvancedTab.TabIndex = 6
        Me.AdvancedTab.Text = "Advanced"
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.VSSOFF)
        Me.GroupBox23.Controls.Add(Me.VSSON)
        Me.GroupBox23.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox23.Location = New System.Drawing.Point(226, 274)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(277, 89)
        Me.GroupBox23.TabIndex = 57
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "Backup Open or Locked Files?"
        '
        'VSSOFF
        '
        Me.VSSOFF.AutoSize = True
        Me.VSSOFF.ForeColor = System.Drawing.Color.Black
        Me.VSSOFF.Location = New System.Drawing.Point(6, 49)
        Me.VSSOFF.Name = "VSSOFF"
        Me.VSSOFF.Size = New System.Drawing.Size(242, 17)
        Me.VSSOFF.TabIndex = 1
        Me.VSSOFF.TabStop = True
        Me.VSSOFF.Text = "NO. Disables VSS Open Files option on client."
        Me.VSSOFF.UseVisualStyleBackColor = True
        '
        'VSSON
        '
        Me.VSSON.AutoSize = True
        Me.VSSON.ForeColor = System.Drawing.Color.Black
        Me.VSSON.Location = New System.Drawing.Point(6, 24)
        Me.VSSON.Name = "VSSON"
        Me.VSSON.Size = New System.Drawing.Size(243, 17)
        Me.VSSON.TabIndex = 0
        Me.VSSON.TabStop = True
        Me.VSSON.Text = "YES. Enables VSS based Open Files Solution."
        Me.VSSON.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(36, 363)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(122, 13)
        Me.LinkLabel1.TabIndex = 56
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "More Advanced Options"
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.Label78)
        Me.GroupBox19.Controls.Add(Me.Label74)
        Me.GroupBox19.Controls.Add(Me.Label55)
        Me.GroupBox19.Controls.Add(Me.radOFAAsk)
        Me.GroupBox19.Controls.Add(Me.radOFANo)
        Me.GroupBox19.Controls.Add(Me.radOFAYes)
        Me.GroupBox19.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox19.Location = New System.Drawing.Point(510, 271)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(280, 104)
        Me.GroupBox19.TabIndex = 55
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "'Open Files Agent' option during Install:"
        Me.GroupBox19.Visible = False
        '
        'Label78
        '
        Me.Label78.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label78.Location = New System.Drawing.Point(80, 80)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(184, 16)
        Me.Label78.TabIndex = 5
        Me.Label78.Text = "- Prompt the user for action"
        '
        'Label74
        '
        Me.Label74.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label74.Location = New System.Drawing.Point(80, 50)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(184, 16)
        Me.Label74.TabIndex = 4
        Me.Label74.Text = "- Don't Install"
        '
        'Label55
        '
        Me.Label55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label55.Location = New System.Drawing.Point(80, 24)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(184, 16)
        Me.Label55.TabIndex = 3
        Me.Label55.Text = "- Always Install without prompt."
        '
        'radOFAAsk
        '
        Me.radOFAAsk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radOFAAsk.Location = New System.Drawing.Point(16, 72)
        Me.radOFAAsk.Name = "radOFAAsk"
        Me.radOFAAsk.Size = New System.Drawing.Size(56, 24)
        Me.radOFAAsk.TabIndex = 2
        Me.radOFAAsk.Text = "ASK"
        '
        'radOFANo
        '
        Me.radOFANo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radOFANo.Location = New System.Drawing.Point(16, 45)
        Me.radOFANo.Name = "radOFANo"
        Me.radOFANo.Size = New System.Drawing.Size(56, 24)
        Me.radOFANo.TabIndex = 1
        Me.radOFANo.Text = "NO"
        '
        'radOFAYes
        '
        Me.radOFAYes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radOFAYes.Location = New System.Drawing.Point(16, 20)
        Me.radOFAYes.Name = "radOFAYes"
        Me.radOFAYes.Size = New System.Drawing.Size(56, 24)
        Me.radOFAYes.TabIndex = 0
        Me.radOFAYes.Text = "YES"
        '
        'cmbMode
        '
        Me.cmbMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMode.Items.AddRange(New Object() {"Simple", "Advanced"})
        Me.cmbMode.Location = New System.Drawing.Point(104, 322)
        Me.cmbMode.Name = "cmbMode"
        Me.cmbMode.Size = New System.Drawing.Size(80, 21)
        Me.cmbMode.TabIndex = 54
        '
        'Label73
        '
        Me.Label73.Location = New System.Drawing.Point(16, 322)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(72, 24)
        Me.Label73.TabIndex = 53
        Me.Label73.Text = "Start Mode: "
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tip2.SetToolTip(Me.Label73, "Default Client to start with Simple or Advanced Interface")
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Label72)
        Me.GroupBox14.Controls.Add(Me.Label64)
        Me.GroupBox14.Controls.Add(Me.Label63)
        Me.GroupBox14.Controls.Add(Me.radServiceAsk)
        Me.GroupBox14.Controls.Add(Me.radServiceNo)
        Me.GroupBox14.Controls.Add(Me.radServiceYes)
        Me.GroupBox14.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox14.Location = New System.Drawing.Point(224, 136)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(280, 128)
        Me.GroupBox14.TabIndex = 51
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "'Install Client as Service' option during Install:"
        '
        'Label72
        '
        Me.Label72.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label72.Location = New System.Drawing.Point(64, 98)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(208, 24)
        Me.Label72.TabIndex = 61
        Me.Label72.Text = "- Prompt the user for selection."
        '
        'Label64
        '
        Me.Label64.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label64.Location = New System.Drawing.Point(64, 58)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(208, 32)
        Me.Label64.TabIndex = 60
        Me.Label64.Text = "- Does not prompt, Installs in Application Mode by default."
        '
        'Label63
        '
        Me.Label63.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label63.Location = New System.Drawing.Point(64, 20)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(208, 32)
        Me.Label63.TabIndex = 59
        Me.Label63.Text = "- Does not prompt, Installs in Services Mode by default."
        '
        'radServiceAsk
        '
        Me.radServiceAsk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radServiceAsk.Location = New System.Drawing.Point(8, 95)
        Me.radServiceAsk.Name = "radServiceAsk"
        Me.radServiceAsk.Size = New System.Drawing.Size(56, 24)
        Me.radServiceAsk.TabIndex = 58
        Me.radServiceAsk.Text = "ASK"
        '
        'radServiceNo
        '
        Me.radServiceNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radServiceNo.Location = New System.Drawing.Point(8, 58)
        Me.radServiceNo.Name = "radServiceNo"
        Me.radServiceNo.Size = New System.Drawing.Size(48, 24)
        Me.radServiceNo.TabIndex = 57
        Me.radServiceNo.Text = "NO"
        Me.tip2.SetToolTip(Me.radServiceNo, "Select 'No' if you do not want the installer to prompt this, and install in Appli" & _
                "cation mode as default. ")
        '
        'radServiceYes
        '
        Me.radServiceYes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radServiceYes.Location = New System.Drawing.Point(8, 20)
        Me.radServiceYes.Name = "radServiceYes"
        Me.radServiceYes.Size = New System.Drawing.Size(48, 24)
        Me.radServiceYes.TabIndex = 56
        Me.radServiceYes.Text = "YES"
        Me.tip2.SetToolTip(Me.radServiceYes, "Select 'Yes' to have the installer prompt this.")
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.txtBitBackupFolderLimit)
        Me.GroupBox9.Controls.Add(Me.Label27)
        Me.GroupBox9.Controls.Add(Me.cmbMaxMemory)
        Me.GroupBox9.Controls.Add(Me.Label29)
        Me.GroupBox9.Controls.Add(Me.cmbSpeedLevel)
        Me.GroupBox9.Controls.Add(Me.Label30)
        Me.GroupBox9.Controls.Add(Me.Label33)
        Me.GroupBox9.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox9.Location = New System.Drawing.Point(224, 10)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(280, 120)
        Me.GroupBox9.TabIndex = 50
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "BitBackup"
        '
        'txtBitBackupFolderLimit
        '
        Me.txtBitBackupFolderLimit.Location = New System.Drawing.Point(192, 16)
        Me.txtBitBackupFolderLimit.Name = "txtBitBackupFolderLimit"
        Me.txtBitBackupFolderLimit.Size = New System.Drawing.Size(80, 20)
        Me.txtBitBackupFolderLimit.TabIndex = 53
        '
        'Label27
        '
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(16, 16)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(168, 16)
        Me.Label27.TabIndex = 12
        Me.Label27.Text = "BitBackup Folder Limit:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tip2.SetToolTip(Me.Label27, "Number of files stored in each BitBackup folder (local storage). (Default: 5000)")
        '
        'cmbMaxMemory
        '
        Me.cmbMaxMemory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMaxMemory.Items.AddRange(New Object() {"16", "14", "12", "10", "8", "6", "4", "2"})
        Me.cmbMaxMemory.Location = New System.Drawing.Point(192, 56)
        Me.cmbMaxMemory.Name = "cmbMaxMemory"
        Me.cmbMaxMemory.Size = New System.Drawing.Size(80, 21)
        Me.cmbMaxMemory.TabIndex = 54
        '
        'Label29
        '
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(16, 56)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(168, 16)
        Me.Label29.TabIndex = 14
        Me.Label29.Text = "BitBackup - MaxMemoryUsage:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tip2.SetToolTip(Me.Label29, "Max. Memory Usage for BitBackup generation in size of MB. (Default: 16)")
        '
        'cmbSpeedLevel
        '
        Me.cmbSpeedLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSpeedLevel.Items.AddRange(New Object() {"8", "6", "4", "2"})
        Me.cmbSpeedLevel.Location = New System.Drawing.Point(192, 88)
        Me.cmbSpeedLevel.Name = "cmbSpeedLevel"
        Me.cmbSpeedLevel.Size = New System.Drawing.Size(80, 21)
        Me.cmbSpeedLevel.TabIndex = 55
        '
        'Label30
        '
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(16, 88)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(168, 16)
        Me.Label30.TabIndex = 16
        Me.Label30.Text = "BitBackup - SpeedLevel:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tip2.SetToolTip(Me.Label30, "Specifies the Speed Level for BitBackup generation. (Default: 4)")
        '
        'Label33
        '
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(72, 32)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(80, 16)
        Me.Label33.TabIndex = 18
        Me.Label33.Text = "(100-10000)"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtStoreNameChars
        '
        Me.txtStoreNameChars.Location = New System.Drawing.Point(104, 144)
        Me.txtStoreNameChars.Name = "txtStoreNameChars"
        Me.txtStoreNameChars.Size = New System.Drawing.Size(72, 20)
        Me.txtStoreNameChars.TabIndex = 49
        '
        'txtTimeout
        '
        Me.txtTimeout.Location = New System.Drawing.Point(104, 104)
        Me.txtTimeout.Name = "txtTimeout"
        Me.txtTimeout.Size = New System.Drawing.Size(72, 20)
        Me.txtTimeout.TabIndex = 48
        '
        'txtSubfolderlimit
        '
        Me.txtSubfolderlimit.Location = New System.Drawing.Point(104, 64)
        Me.txtSubfolderlimit.Name = "txtSubfolderlimit"
        Me.txtSubfolderlimit.Size = New System.Drawing.Size(72, 20)
        Me.txtSubfolderlimit.TabIndex = 47
        '
        'txtQueueLimit
        '
        Me.txtQueueLimit.Location = New System.Drawing.Point(104, 24)
        Me.txtQueueLimit.Name = "txtQueueLimit"
        Me.txtQueueLimit.Size = New System.Drawing.Size(72, 20)
        Me.txtQueueLimit.TabIndex = 46
        '
        'Label26
        '
        Me.Label26.ForeColor = System.Drawing.Color.DarkRed
        Me.Label26.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label26.Location = New System.Drawing.Point(16, 40)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(80, 16)
        Me.Label26.TabIndex = 45
        Me.Label26.Text = "(1 - 10000)"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label32
        '
        Me.Label32.ForeColor = System.Drawing.Color.DarkRed
        Me.Label32.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label32.Location = New System.Drawing.Point(8, 254)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(96, 16)
        Me.Label32.TabIndex = 44
        Me.Label32.Text = "(Days, Max: 365)"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbSkipTempFiles
        '
        Me.cmbSkipTempFiles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSkipTempFiles.Items.AddRange(New Object() {"True", "False"})
        Me.cmbSkipTempFiles.Location = New System.Drawing.Point(104, 282)
        Me.cmbSkipTempFiles.Name = "cmbSkipTempFiles"
        Me.cmbSkipTempFiles.Size = New System.Drawing.Size(72, 21)
        Me.cmbSkipTempFiles.TabIndex = 52
        '
        'Label28
        '
        Me.Label28.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label28.Location = New System.Drawing.Point(8, 282)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(80, 32)
        Me.Label28.TabIndex = 39
        Me.Label28.Text = "Exclude TempFiles: "
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tip2.SetToolTip(Me.Label28, "Exclude Temp Files (*.tmp) during backup.")
        '
        'txtRetainLogs
        '
        Me.txtRetainLogs.Location = New System.Drawing.Point(104, 238)
        Me.txtRetainLogs.Name = "txtRetainLogs"
        Me.txtRetainLogs.Size = New System.Drawing.Size(72, 20)
        Me.txtRetainLogs.TabIndex = 51
        '
        'Label24
        '
        Me.Label24.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label24.Location = New System.Drawing.Point(8, 238)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(80, 16)
        Me.Label24.TabIndex = 37
        Me.Label24.Text = "RetainLogs:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tip2.SetToolTip(Me.Label24, "Number of Days to retain logs on the client. (Default: 3)")
        '
        'cmbShowSchedule
        '
        Me.cmbShowSchedule.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShowSchedule.Items.AddRange(New Object() {"False", "True"})
        Me.cmbShowSchedule.Location = New System.Drawing.Point(104, 197)
        Me.cmbShowSchedule.Name = "cmbShowSchedule"
        Me.cmbShowSchedule.Size = New System.Drawing.Size(72, 21)
        Me.cmbShowSchedule.TabIndex = 50
        '
        'Label25
        '
        Me.Label25.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label25.Location = New System.Drawing.Point(0, 197)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(88, 16)
        Me.Label25.TabIndex = 35
        Me.Label25.Text = "ShowSchedule:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tip2.SetToolTip(Me.Label25, "Shows the Tray Scheduler Window. ")
        '
        'Label65
        '
        Me.Label65.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label65.Location = New System.Drawing.Point(24, 144)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(64, 24)
        Me.Label65.TabIndex = 33
        Me.Label65.Text = "StoreNameChars:"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tip2.SetToolTip(Me.Label65, "Number of Characters to retain from the Original Filename. (Default: 0)")
        '
        'Label66
        '
        Me.Label66.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label66.Location = New System.Drawing.Point(16, 104)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(72, 16)
        Me.Label66.TabIndex = 31
        Me.Label66.Text = "Timeout:"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tip2.SetToolTip(Me.Label66, "Timeout Value on client. (Default: 60)")
        '
        'Label67
        '
        Me.Label67.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label67.Location = New System.Drawing.Point(8, 64)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(80, 16)
        Me.Label67.TabIndex = 29
        Me.Label67.Text = "SubfolderLimit:"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tip2.SetToolTip(Me.Label67, "Number of files stored in each Backup folder on Server. (Default: 10000)")
        '
        'Label68
        '
        Me.Label68.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label68.Location = New System.Drawing.Point(16, 24)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(72, 24)
        Me.Label68.TabIndex = 27
        Me.Label68.Text = "QueueLimit:"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tip2.SetToolTip(Me.Label68, "Number of files transfered at a time. (Default: 250)")
        '
        'Label69
        '
        Me.Label69.ForeColor = System.Drawing.Color.DarkRed
        Me.Label69.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label69.Location = New System.Drawing.Point(16, 168)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(64, 16)
        Me.Label69.TabIndex = 43
        Me.Label69.Text = "(0 - 55)"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label70
        '
        Me.Label70.ForeColor = System.Drawing.Color.DarkRed
        Me.Label70.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label70.Location = New System.Drawing.Point(16, 120)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(72, 16)
        Me.Label70.TabIndex = 42
        Me.Label70.Text = "(60 - 6000)"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label71
        '
        Me.Label71.ForeColor = System.Drawing.Color.DarkRed
        Me.Label71.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label71.Location = New System.Drawing.Point(16, 80)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(72, 16)
        Me.Label71.TabIndex = 41
        Me.Label71.Text = "(1 - 10000)"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ChangeDispTab
        '
        Me.ChangeDispTab.BackColor = System.Drawing.SystemColors.Control
        Me.ChangeDispTab.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ChangeDispTab.Controls.Add(Me.GroupBox11)
        Me.ChangeDispTab.Controls.Add(Me.GroupBox7)
        Me.ChangeDispTab.Controls.Add(Me.btnAboutChange)
        Me.ChangeDispTab.Controls.Add(Me.btnAboutPreview)
        Me.ChangeDispTab.Controls.Add(Me.txtAbout)
        Me.ChangeDispTab.Controls.Add(Me.Label39)
        Me.ChangeDispTab.Controls.Add(Me.btnSplashChange)
        Me.ChangeDispTab.Controls.Add(Me.btnSplashPreview)
        Me.ChangeDispTab.Controls.Add(Me.txtSplash)
        Me.ChangeDispTab.Controls.Add(Me.Label38)
        Me.ChangeDispTab.Location = New System.Drawing.Point(4, 22)
        Me.ChangeDispTab.Name = "ChangeDispTab"
        Me.ChangeDispTab.Size = New System.Drawing.Size(535, 382)
        Me.ChangeDispTab.TabIndex = 4
        Me.ChangeDispTab.Text = "Change Display"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label53)
        Me.GroupBox11.Controls.Add(Me.pic)
        Me.GroupBox11.Controls.Add(Me.btnChange)
        Me.GroupBox11.Controls.Add(Me.Button2)
        Me.GroupBox11.Controls.Add(Me.Button1)
        Me.GroupBox11.Controls.Add(Me.txtIconFile)
        Me.GroupBox11.Controls.Add(Me.Label52)
        Me.GroupBox11.Controls.Add(Me.txtExeFile)
        Me.GroupBox11.Controls.Add(Me.Label51)
        Me.GroupBox11.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox11.Location = New System.Drawing.Point(24, 240)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(480, 120)
        Me.GroupBox11.TabIndex = 21
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Change EXE Icons"
        '
        'Label53
        '
        Me.Label53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label53.Location = New System.Drawing.Point(16, 80)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(80, 16)
        Me.Label53.TabIndex = 8
        Me.Label53.Text = "(32x32 pixels)"
        '
        'pic
        '
        Me.pic.Location = New System.Drawing.Point(384, 88)
        Me.pic.Name = "pic"
        Me.pic.Size = New System.Drawing.Size(16, 16)
        Me.pic.TabIndex = 7
        Me.pic.TabStop = False
        Me.pic.Visible = False
        '
        'btnChange
        '
        Me.btnChange.BackColor = System.Drawing.SystemColors.Control
        Me.btnChange.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnChange.Location = New System.Drawing.Point(192, 88)
        Me.btnChange.Name = "btnChange"
        Me.btnChange.Size = New System.Drawing.Size(96, 24)
        Me.btnChange.TabIndex = 6
        Me.btnChange.Text = "Change"
        Me.btnChange.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.Location = New System.Drawing.Point(416, 56)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(32, 24)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = ". . . "
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Location = New System.Drawing.Point(416, 24)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(32, 24)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = ". . . "
        Me.Button1.UseVisualStyleBackColor = False
        '
        'txtIconFile
        '
        Me.txtIconFile.Location = New System.Drawing.Point(80, 56)
        Me.txtIconFile.Name = "txtIconFile"
        Me.txtIconFile.Size = New System.Drawing.Size(328, 20)
        Me.txtIconFile.TabIndex = 3
        '
        'Label52
        '
        Me.Label52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label52.Location = New System.Drawing.Point(16, 60)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(56, 16)
        Me.Label52.TabIndex = 2
        Me.Label52.Text = "Icon File: "
        '
        'txtExeFile
        '
        Me.txtExeFile.Location = New System.Drawing.Point(80, 24)
        Me.txtExeFile.Name = "txtExeFile"
        Me.txtExeFile.Size = New System.Drawing.Size(328, 20)
        Me.txtExeFile.TabIndex = 1
        '
        'Label51
        '
        Me.Label51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label51.Location = New System.Drawing.Point(16, 30)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(64, 16)
        Me.Label51.TabIndex = 0
        Me.Label51.Text = "EXE File:"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.btnrbicon4)
        Me.GroupBox7.Controls.Add(Me.btnrbicon3)
        Me.GroupBox7.Controls.Add(Me.txtrbicon4)
        Me.GroupBox7.Controls.Add(Me.txtrbicon3)
        Me.GroupBox7.Controls.Add(Me.txtrbicon1)
        Me.GroupBox7.Controls.Add(Me.txtrbicon)
        Me.GroupBox7.Controls.Add(Me.Label43)
        Me.GroupBox7.Controls.Add(Me.Label42)
        Me.GroupBox7.Controls.Add(Me.btnrbicon1)
        Me.GroupBox7.Controls.Add(Me.Label41)
        Me.GroupBox7.Controls.Add(Me.btnrbicon)
        Me.GroupBox7.Controls.Add(Me.Label40)
        Me.GroupBox7.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox7.Location = New System.Drawing.Point(24, 104)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(480, 120)
        Me.GroupBox7.TabIndex = 20
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Icons"
        '
        'btnrbicon4
        '
        Me.btnrbicon4.BackColor = System.Drawing.SystemColors.Control
        Me.btnrbicon4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnrbicon4.Location = New System.Drawing.Point(408, 88)
        Me.btnrbicon4.Name = "btnrbicon4"
        Me.btnrbicon4.Size = New System.Drawing.Size(64, 24)
        Me.btnrbicon4.TabIndex = 13
        Me.btnrbicon4.Text = "Replace"
        Me.btnrbicon4.UseVisualStyleBackColor = False
        '
        'btnrbicon3
        '
        Me.btnrbicon3.BackColor = System.Drawing.SystemColors.Control
        Me.btnrbicon3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnrbicon3.Location = New System.Drawing.Point(408, 64)
        Me.btnrbicon3.Name = "btnrbicon3"
        Me.btnrbicon3.Size = New System.Drawing.Size(64, 24)
        Me.btnrbicon3.TabIndex = 12
        Me.btnrbicon3.Text = "Replace"
        Me.btnrbicon3.UseVisualStyleBackColor = False
        '
        'txtrbicon4
        '
        Me.txtrbicon4.Location = New System.Drawing.Point(144, 88)
        Me.txtrbicon4.Name = "txtrbicon4"
        Me.txtrbicon4.Size = New System.Drawing.Size(256, 20)
        Me.txtrbicon4.TabIndex = 11
        '
        'txtrbicon3
        '
        Me.txtrbicon3.Location = New System.Drawing.Point(144, 64)
        Me.txtrbicon3.Name = "txtrbicon3"
        Me.txtrbicon3.Size = New System.Drawing.Size(256, 20)
        Me.txtrbicon3.TabIndex = 10
        '
        'txtrbicon1
        '
        Me.txtrbicon1.Location = New System.Drawing.Point(144, 40)
        Me.txtrbicon1.Name = "txtrbicon1"
        Me.txtrbicon1.Size = New System.Drawing.Size(256, 20)
        Me.txtrbicon1.TabIndex = 9
        '
        'txtrbicon
        '
        Me.txtrbicon.Location = New System.Drawing.Point(144, 16)
        Me.txtrbicon.Name = "txtrbicon"
        Me.txtrbicon.Size = New System.Drawing.Size(256, 20)
        Me.txtrbicon.TabIndex = 8
        '
        'Label43
        '
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(8, 88)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(136, 24)
        Me.Label43.TabIndex = 7
        Me.Label43.Text = "rbicon4.ico (16x16 pixels)"
        Me.tip2.SetToolTip(Me.Label43, "Standard .ICO file type, 16x16 pixels. This usually is the mirror image of rbicon" & _
                "3.ico, and are used in progress screens by swapping them back and forth, indicat" & _
                "ing progress.")
        '
        'Label42
        '
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label42.Location = New System.Drawing.Point(8, 64)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(136, 24)
        Me.Label42.TabIndex = 6
        Me.Label42.Text = "rbicon3.ico (16x16 pixels)"
        Me.tip2.SetToolTip(Me.Label42, "Standard .ICO file type, 16x16 pixels. This usually is the mirror image of rbicon" & _
                "4.ico, and are used in progress screens by swapping them back and forth, indicat" & _
                "ing progress.")
        '
        'btnrbicon1
        '
        Me.btnrbicon1.BackColor = System.Drawing.SystemColors.Control
        Me.btnrbicon1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnrbicon1.Location = New System.Drawing.Point(408, 40)
        Me.btnrbicon1.Name = "btnrbicon1"
        Me.btnrbicon1.Size = New System.Drawing.Size(64, 24)
        Me.btnrbicon1.TabIndex = 5
        Me.btnrbicon1.Text = "Replace"
        Me.btnrbicon1.UseVisualStyleBackColor = False
        '
        'Label41
        '
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(8, 40)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(136, 16)
        Me.Label41.TabIndex = 3
        Me.Label41.Text = "rbicon1.ico (16x16 pixels)"
        Me.tip2.SetToolTip(Me.Label41, "This is a standard .ICO file type, 16x16 pixels. This icon shows up in the System" & _
                " Tray and in the Add/Remove Programs interface.")
        '
        'btnrbicon
        '
        Me.btnrbicon.BackColor = System.Drawing.SystemColors.Control
        Me.btnrbicon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnrbicon.Location = New System.Drawing.Point(408, 16)
        Me.btnrbicon.Name = "btnrbicon"
        Me.btnrbicon.Size = New System.Drawing.Size(64, 24)
        Me.btnrbicon.TabIndex = 2
        Me.btnrbicon.Text = "Replace"
        Me.btnrbicon.UseVisualStyleBackColor = False
        '
        'Label40
        '
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(8, 16)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(136, 24)
        Me.Label40.TabIndex = 0
        Me.Label40.Text = "rbicon.ico (32x32 pixels) "
        Me.tip2.SetToolTip(Me.Label40, "This is a standard .ICO file type, 32x32 pixels. This icon will show up in the c" & _
                "aptions of all the screens.")
        '
        'btnAboutChange
        '
        Me.btnAboutChange.BackColor = System.Drawing.SystemColors.Control
        Me.btnAboutChange.Location = New System.Drawing.Point(472, 56)
        Me.btnAboutChange.Name = "btnAboutChange"
        Me.btnAboutChange.Size = New System.Drawing.Size(56, 24)
        Me.btnAboutChange.TabIndex = 19
        Me.btnAboutChange.Text = "Replace"
        Me.tip2.SetToolTip(Me.btnAboutChange, "Select file to replace")
        Me.btnAboutChange.UseVisualStyleBackColor = False
        '
        'btnAboutPreview
        '
        Me.btnAboutPreview.BackColor = System.Drawing.SystemColors.Control
        Me.btnAboutPreview.Location = New System.Drawing.Point(400, 56)
        Me.btnAboutPreview.Name = "btnAboutPreview"
        Me.btnAboutPreview.Size = New System.Drawing.Size(64, 24)
        Me.btnAboutPreview.TabIndex = 18
        Me.btnAboutPreview.Text = "Preview"
        Me.tip2.SetToolTip(Me.btnAboutPreview, "Click to View the About Screen")
        Me.btnAboutPreview.UseVisualStyleBackColor = False
        '
        'txtAbout
        '
        Me.txtAbout.Location = New System.Drawing.Point(112, 56)
        Me.txtAbout.Name = "txtAbout"
        Me.txtAbout.Size = New System.Drawing.Size(280, 20)
        Me.txtAbout.TabIndex = 17
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(16, 56)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(96, 27)
        Me.Label39.TabIndex = 16
        Me.Label39.Text = "Replace About Screen:"
        '
        'btnSplashChange
        '
        Me.btnSplashChange.BackColor = System.Drawing.SystemColors.Control
        Me.btnSplashChange.Location = New System.Drawing.Point(472, 24)
        Me.btnSplashChange.Name = "btnSplashChange"
        Me.btnSplashChange.Size = New System.Drawing.Size(56, 24)
        Me.btnSplashChange.TabIndex = 15
        Me.btnSplashChange.Text = "Replace"
        Me.tip2.SetToolTip(Me.btnSplashChange, "Select file to replace")
        Me.btnSplashChange.UseVisualStyleBackColor = False
        '
        'btnSplashPreview
        '
        Me.btnSplashPreview.BackColor = System.Drawing.SystemColors.Control
        Me.btnSplashPreview.Location = New System.Drawing.Point(400, 24)
        Me.btnSplashPreview.Name = "btnSplashPreview"
        Me.btnSplashPreview.Size = New System.Drawing.Size(64, 24)
        Me.btnSplashPreview.TabIndex = 14
        Me.btnSplashPreview.Text = "Preview"
        Me.tip2.SetToolTip(Me.btnSplashPreview, "Click to view the Splash screen")
        Me.btnSplashPreview.UseVisualStyleBackColor = False
        '
        'txtSplash
        '
        Me.txtSplash.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSplash.Location = New System.Drawing.Point(112, 24)
        Me.txtSplash.Name = "txtSplash"
        Me.txtSplash.Size = New System.Drawing.Size(280, 20)
        Me.txtSplash.TabIndex = 13
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(16, 24)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(96, 32)
        Me.Label38.TabIndex = 12
        Me.Label38.Text = "Replace Splash Screen: "
        '
        'BackupSettingsTab
        '
        Me.BackupSettingsTab.BackColor = System.Drawing.SystemColors.Control
        Me.BackupSettingsTab.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BackupSettingsTab.Controls.Add(Me.btnPromptText1)
        Me.BackupSettingsTab.Controls.Add(Me.btnPromptText)
        Me.BackupSettingsTab.Controls.Add(Me.chkPromptBit)
        Me.BackupSettingsTab.Controls.Add(Me.chkPromptTemp)
        Me.BackupSettingsTab.Controls.Add(Me.Label75)
        Me.BackupSettingsTab.Controls.Add(Me.GroupBox18)
        Me.BackupSettingsTab.Controls.Add(Me.txtBitRefPath)
        Me.BackupSettingsTab.Controls.Add(Me.txtTempPath)
        Me.BackupSettingsTab.Controls.Add(Me.Label16)
        Me.BackupSettingsTab.Controls.Add(Me.Label18)
        Me.BackupSettingsTab.Controls.Add(Me.chkStealth)
        Me.BackupSettingsTab.Controls.Add(Me.chkHideProgress)
        Me.BackupSettingsTab.Controls.Add(Me.chkSaveCat)
        Me.BackupSettingsTab.Controls.Add(Me.chkRunSchedule)
        Me.BackupSettingsTab.Controls.Add(Me.cmbPriority)
        Me.BackupSettingsTab.Controls.Add(Me.Label20)
        Me.BackupSettingsTab.Controls.Add(Me.cmbEncryptMethod)
        Me.BackupSettingsTab.Controls.Add(Me.Label21)
        Me.BackupSettingsTab.Controls.Add(Me.cmbLogLevel)
        Me.BackupSettingsTab.Controls.Add(Me.Label22)
        Me.BackupSettingsTab.Controls.Add(Me.cmbTransferVerification)
        Me.BackupSettingsTab.Controls.Add(Me.Label23)
        Me.BackupSettingsTab.Location = New System.Drawing.Point(4, 22)
        Me.BackupSettingsTab.Name = "BackupSettingsTab"
        Me.BackupSettingsTab.Size = New System.Drawing.Size(535, 382)
        Me.BackupSettingsTab.TabIndex = 5
        Me.BackupSettingsTab.Text = "Backup Settings"
        '
        'btnPromptText1
        '
        Me.btnPromptText1.Location = New System.Drawing.Point(426, 245)
        Me.btnPromptText1.Name = "btnPromptText1"
        Me.btnPromptText1.Size = New System.Drawing.Size(99, 22)
        Me.btnPromptText1.TabIndex = 41
        Me.btnPromptText1.Text = "Customize Text"
        Me.tip2.SetToolTip(Me.btnPromptText1, "Customize Text displayed to user with this prompt.")
        Me.btnPromptText1.UseVisualStyleBackColor = True
        '
        'btnPromptText
        '
        Me.btnPromptText.Location = New System.Drawing.Point(426, 200)
        Me.btnPromptText.Name = "btnPromptText"
        Me.btnPromptText.Size = New System.Drawing.Size(99, 22)
        Me.btnPromptText.TabIndex = 40
        Me.btnPromptText.Text = "Customize Text"
        Me.tip2.SetToolTip(Me.btnPromptText, "Customize Text displayed to user with this prompt.")
        Me.btnPromptText.UseVisualStyleBackColor = True
        '
        'chkPromptBit
        '
        Me.chkPromptBit.AutoSize = True
        Me.chkPromptBit.Location = New System.Drawing.Point(139, 250)
        Me.chkPromptBit.Name = "chkPromptBit"
        Me.chkPromptBit.Size = New System.Drawing.Size(284, 17)
        Me.chkPromptBit.TabIndex = 39
        Me.chkPromptBit.Text = "Prompt user for BitBackup Ref. Path during installation."
        Me.chkPromptBit.UseVisualStyleBackColor = True
        '
        'chkPromptTemp
        '
        Me.chkPromptTemp.AutoSize = True
        Me.chkPromptTemp.Location = New System.Drawing.Point(139, 205)
        Me.chkPromptTemp.Name = "chkPromptTemp"
        Me.chkPromptTemp.Size = New System.Drawing.Size(262, 17)
        Me.chkPromptTemp.TabIndex = 38
        Me.chkPromptTemp.Text = "Prompt user for Temporary Path during installation."
        Me.chkPromptTemp.UseVisualStyleBackColor = True
        '
        'Label75
        '
        Me.Label75.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label75.Location = New System.Drawing.Point(24, 296)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(104, 32)
        Me.Label75.TabIndex = 37
        Me.Label75.Text = "Exclude by File Attributes: "
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tip2.SetToolTip(Me.Label75, "Exclude Files based on File Attributes")
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.chkTempFiles)
        Me.GroupBox18.Controls.Add(Me.chkHiddenFiles)
        Me.GroupBox18.Controls.Add(Me.chkSystemFiles)
        Me.GroupBox18.Controls.Add(Me.chkReadOnlyFiles)
        Me.GroupBox18.Location = New System.Drawing.Point(136, 280)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(320, 88)
        Me.GroupBox18.TabIndex = 36
        Me.GroupBox18.TabStop = False
        '
        'chkTempFiles
        '
        Me.chkTempFiles.Location = New System.Drawing.Point(176, 56)
        Me.chkTempFiles.Name = "chkTempFiles"
        Me.chkTempFiles.Size = New System.Drawing.Size(112, 16)
        Me.chkTempFiles.TabIndex = 40
        Me.chkTempFiles.Text = "Temporary "
        Me.tip2.SetToolTip(Me.chkTempFiles, "Exclude Files with Temporary Attribute")
        '
        'chkHiddenFiles
        '
        Me.chkHiddenFiles.Location = New System.Drawing.Point(24, 24)
        Me.chkHiddenFiles.Name = "chkHiddenFiles"
        Me.chkHiddenFiles.Size = New System.Drawing.Size(88, 24)
        Me.chkHiddenFiles.TabIndex = 0
        Me.chkHiddenFiles.Text = "Hidden"
        Me.tip2.SetToolTip(Me.chkHiddenFiles, "Exclude Files with Hidden Attribute")
        '
        'chkSystemFiles
        '
        Me.chkSystemFiles.Location = New System.Drawing.Point(24, 56)
        Me.chkSystemFiles.Name = "chkSystemFiles"
        Me.chkSystemFiles.Size = New System.Drawing.Size(88, 16)
        Me.chkSystemFiles.TabIndex = 38
        Me.chkSystemFiles.Text = "System"
        Me.tip2.SetToolTip(Me.chkSystemFiles, "Exclude Files with System Attribute")
        '
        'chkReadOnlyFiles
        '
        Me.chkReadOnlyFiles.Location = New System.Drawing.Point(176, 24)
        Me.chkReadOnlyFiles.Name = "chkReadOnlyFiles"
        Me.chkReadOnlyFiles.Size = New System.Drawing.Size(104, 24)
        Me.chkReadOnlyFiles.TabIndex = 39
        Me.chkReadOnlyFiles.Text = "Read-Only"
        Me.tip2.SetToolTip(Me.chkReadOnlyFiles, "Exclude Files with Read-Only Attribute")
        '
        'txtBitRefPath
        '
        Me.txtBitRefPath.Location = New System.Drawing.Point(136, 228)
        Me.txtBitRefPath.Name = "txtBitRefPath"
        Me.txtBitRefPath.Size = New System.Drawing.Size(248, 20)
        Me.txtBitRefPath.TabIndex = 35
        Me.tip2.SetToolTip(Me.txtBitRefPath, "Important - Make sure this path exists on the client system.")
        '
        'txtTempPath
        '
        Me.txtTempPath.Location = New System.Drawing.Point(136, 183)
        Me.txtTempPath.Name = "txtTempPath"
        Me.txtTempPath.Size = New System.Drawing.Size(248, 20)
        Me.txtTempPath.TabIndex = 34
        Me.tip2.SetToolTip(Me.txtTempPath, "Important - Make sure this path exists on the client system.")
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(16, 228)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(112, 24)
        Me.Label16.TabIndex = 35
        Me.Label16.Text = "BitBackup Ref. Path: "
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tip2.SetToolTip(Me.Label16, "The location of the BitBackup Reference Files.(Local Storage)")
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(16, 183)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(112, 24)
        Me.Label18.TabIndex = 34
        Me.Label18.Text = "Temporary File Path:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tip2.SetToolTip(Me.Label18, "This is the location on the Client's hard drive where temporary files are stored " & _
                "during backup processing.")
        '
        'chkStealth
        '
        Me.chkStealth.Location = New System.Drawing.Point(312, 144)
        Me.chkStealth.Name = "chkStealth"
        Me.chkStealth.Size = New System.Drawing.Size(176, 24)
        Me.chkStealth.TabIndex = 33
        Me.chkStealth.Text = "'Stealth' Mode"
        Me.tip2.SetToolTip(Me.chkStealth, "Select this option to have the Client run with no screens at all, including no s" & _
                "tartup screens")
        '
        'chkHideProgress
        '
        Me.chkHideProgress.Location = New System.Drawing.Point(312, 96)
        Me.chkHideProgress.Name = "chkHideProgress"
        Me.chkHideProgress.Size = New System.Drawing.Size(192, 48)
        Me.chkHideProgress.TabIndex = 32
        Me.chkHideProgress.Text = "Hide the Backup Progress screen during scheduled backups"
        Me.tip2.SetToolTip(Me.chkHideProgress, "Select this option to hide the screen that displays progress during backups.")
        '
        'chkSaveCat
        '
        Me.chkSaveCat.Checked = True
        Me.chkSaveCat.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSaveCat.Location = New System.Drawing.Point(312, 64)
        Me.chkSaveCat.Name = "chkSaveCat"
        Me.chkSaveCat.Size = New System.Drawing.Size(184, 24)
        Me.chkSaveCat.TabIndex = 31
        Me.chkSaveCat.Text = "Always Store Catalog"
        Me.tip2.SetToolTip(Me.chkSaveCat, "Select this option to have Rbackup back up the Client's catalog to the LANRERO Server" & _
                " even if there are no files to back up.")
        '
        'chkRunSchedule
        '
        Me.chkRunSchedule.Checked = True
        Me.chkRunSchedule.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRunSchedule.Location = New System.Drawing.Point(312, 32)
        Me.chkRunSchedule.Name = "chkRunSchedule"
        Me.chkRunSchedule.Size = New System.Drawing.Size(184, 24)
        Me.chkRunSchedule.TabIndex = 30
        Me.chkRunSchedule.Text = "Run Schedule at Startup"
        Me.tip2.SetToolTip(Me.chkRunSchedule, "Select this option to have the Client start automatically with Windows.")
        '
        'cmbPriority
        '
        Me.cmbPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPriority.Items.AddRange(New Object() {"Low", "Normal", "High"})
        Me.cmbPriority.Location = New System.Drawing.Point(136, 128)
        Me.cmbPriority.Name = "cmbPriority"
        Me.cmbPriority.Size = New System.Drawing.Size(96, 21)
        Me.cmbPriority.TabIndex = 28
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(16, 128)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(104, 16)
        Me.Label20.TabIndex = 26
        Me.Label20.Text = "Processing Priority"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tip2.SetToolTip(Me.Label20, "Selects the priority given to backup tasks by CPU. (Default: Normal)")
        '
        'cmbEncryptMethod
        '
        Me.cmbEncryptMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEncryptMethod.Items.AddRange(New Object() {"DES (8.2 Compatible)", "DES (8.3 Standard)", "TDES (Triple-DES)", "Blowfish (Variable-Key)", "AES 128-bit", "AES 192-bit", "AES 256-bit (Most secure)"})
        Me.cmbEncryptMethod.Location = New System.Drawing.Point(136, 32)
        Me.cmbEncryptMethod.Name = "cmbEncryptMethod"
        Me.cmbEncryptMethod.Size = New System.Drawing.Size(136, 21)
        Me.cmbEncryptMethod.TabIndex = 25
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(16, 32)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(104, 16)
        Me.Label21.TabIndex = 24
        Me.Label21.Text = "Encryption Method"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tip2.SetToolTip(Me.Label21, "Default Encryption Method (Default: Blowfish)")
        '
        'cmbLogLevel
        '
        Me.cmbLogLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLogLevel.Items.AddRange(New Object() {"Standard", "Detailed", "Verbose", "Trace"})
        Me.cmbLogLevel.Location = New System.Drawing.Point(136, 96)
        Me.cmbLogLevel.Name = "cmbLogLevel"
        Me.cmbLogLevel.Size = New System.Drawing.Size(96, 21)
        Me.cmbLogLevel.TabIndex = 27
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(16, 96)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(104, 16)
        Me.Label22.TabIndex = 22
        Me.Label22.Text = "LogLevel"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tip2.SetToolTip(Me.Label22, "Sets the LogLevel mode on client. (Default: Standard)")
        '
        'cmbTransferVerification
        '
        Me.cmbTransferVerification.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTransferVerification.Items.AddRange(New Object() {"At-End", "File-By-File"})
        Me.cmbTransferVerification.Location = New System.Drawing.Point(136, 64)
        Me.cmbTransferVerification.Name = "cmbTransferVerification"
        Me.cmbTransferVerification.Size = New System.Drawing.Size(96, 21)
        Me.cmbTransferVerification.TabIndex = 26
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 64)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(112, 16)
        Me.Label23.TabIndex = 20
        Me.Label23.Text = "Transfer Verification"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tip2.SetToolTip(Me.Label23, "Transfer Verification Mode (Default: File-By-File)")
        '
        'LocksTab
        '
        Me.LocksTab.BackColor = System.Drawing.SystemColors.Control
        Me.LocksTab.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LocksTab.Controls.Add(Me.Label77)
        Me.LocksTab.Controls.Add(Me.Label76)
        Me.LocksTab.Controls.Add(Me.CheckBox19)
        Me.LocksTab.Controls.Add(Me.CheckBox18)
        Me.LocksTab.Controls.Add(Me.CheckBox17)
        Me.LocksTab.Controls.Add(Me.CheckBox16)
        Me.LocksTab.Controls.Add(Me.CheckBox15)
        Me.LocksTab.Controls.Add(Me.CheckBox14)
        Me.LocksTab.Controls.Add(Me.CheckBox13)
        Me.LocksTab.Controls.Add(Me.CheckBox12)
        Me.LocksTab.Controls.Add(Me.CheckBox11)
        Me.LocksTab.Controls.Add(Me.CheckBox10)
        Me.LocksTab.Controls.Add(Me.CheckBox7)
        Me.LocksTab.Controls.Add(Me.CheckBox8)
        Me.LocksTab.Controls.Add(Me.CheckBox9)
        Me.LocksTab.Controls.Add(Me.CheckBox4)
        Me.LocksTab.Controls.Add(Me.CheckBox5)
        Me.LocksTab.Controls.Add(Me.CheckBox6)
        Me.LocksTab.Controls.Add(Me.CheckBox3)
        Me.LocksTab.Controls.Add(Me.CheckBox2)
        Me.LocksTab.Controls.Add(Me.CheckBox1)
        Me.LocksTab.Location = New System.Drawing.Point(4, 22)
        Me.LocksTab.Name = "LocksTab"
        Me.LocksTab.Size = New System.Drawing.Size(535, 382)
        Me.LocksTab.TabIndex = 2
        Me.LocksTab.Text = "Client Locks"
        '
        'Label77
        '
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.Brown
        Me.Label77.Location = New System.Drawing.Point(464, 340)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(40, 24)
        Me.Label77.TabIndex = 57
        Me.Label77.Text = "*Beta!"
        Me.tip2.SetToolTip(Me.Label77, "Note: SharePoint Plugin is still in Beta. ")
        Me.Label77.Visible = False
        '
        'Label76
        '
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.Brown
        Me.Label76.Location = New System.Drawing.Point(464, 304)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(40, 24)
        Me.Label76.TabIndex = 56
        Me.Label76.Text = "*Beta!"
        Me.tip2.SetToolTip(Me.Label76, "Note: Simple Interface mode is still in Beta. ")
        Me.Label76.Visible = False
        '
        'CheckBox19
        '
        Me.CheckBox19.Location = New System.Drawing.Point(280, 336)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.Size = New System.Drawing.Size(176, 24)
        Me.CheckBox19.TabIndex = 27
        Me.CheckBox19.Text = "Lock 'SharePoint' plugin"
        '
        'CheckBox18
        '
        Me.CheckBox18.Location = New System.Drawing.Point(280, 296)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.Size = New System.Drawing.Size(176, 24)
        Me.CheckBox18.TabIndex = 26
        Me.CheckBox18.Text = "Lock 'Simple Interface' mode"
        '
        'CheckBox17
        '
        Me.CheckBox17.Location = New System.Drawing.Point(280, 256)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(240, 24)
        Me.CheckBox17.TabIndex = 25
        Me.CheckBox17.Text = "Lock 'Exchange Server' plugin"
        '
        'CheckBox16
        '
        Me.CheckBox16.Location = New System.Drawing.Point(280, 216)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(240, 32)
        Me.CheckBox16.TabIndex = 24
        Me.CheckBox16.Text = "Lock 'SQL Server' plugin"
        '
        'CheckBox15
        '
        Me.CheckBox15.Location = New System.Drawing.Point(280, 176)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(248, 24)
        Me.CheckBox15.TabIndex = 23
        Me.CheckBox15.Text = "Lock 'Active Directory' plugin"
        '
        'CheckBox14
        '
        Me.CheckBox14.Location = New System.Drawing.Point(280, 136)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(248, 24)
        Me.CheckBox14.TabIndex = 22
        Me.CheckBox14.Text = "Lock 'System State' plugin"
        '
        'CheckBox13
        '
        Me.CheckBox13.Location = New System.Drawing.Point(280, 96)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(256, 24)
        Me.CheckBox13.TabIndex = 21
        Me.CheckBox13.Text = "Lock 'Options: Delete Files from Server' option"
        '
        'CheckBox12
        '
        Me.CheckBox12.Location = New System.Drawing.Point(280, 56)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(240, 16)
        Me.CheckBox12.TabIndex = 20
        Me.CheckBox12.Text = "Lock Option - Encryption Key/Method"
        '
        'CheckBox11
        '
        Me.CheckBox11.Location = New System.Drawing.Point(280, 56)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(240, 16)
        Me.CheckBox11.TabIndex = 19
        Me.CheckBox11.Text = "Lock 'Run: Run Estimator' Option"
        Me.CheckBox11.Visible = False
        '
        'CheckBox10
        '
        Me.CheckBox10.Location = New System.Drawing.Point(280, 16)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(240, 16)
        Me.CheckBox10.TabIndex = 18
        Me.CheckBox10.Text = "Lock 'Run: Copy to Disk' Option"
        '
        'CheckBox7
        '
        Me.CheckBox7.Location = New System.Drawing.Point(24, 256)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(232, 16)
        Me.CheckBox7.TabIndex = 15
        Me.CheckBox7.Text = "Lock 'Restore: Redirect Restore' Option"
        '
        'CheckBox8
        '
        Me.CheckBox8.Location = New System.Drawing.Point(24, 296)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(232, 16)
        Me.CheckBox8.TabIndex = 16
        Me.CheckBox8.Text = "Lock 'Run: Run Schedule' Option"
        '
        'CheckBox9
        '
        Me.CheckBox9.Location = New System.Drawing.Point(24, 336)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(232, 16)
        Me.CheckBox9.TabIndex = 17
        Me.CheckBox9.Text = "Lock 'Run: Run Now' Option"
        '
        'CheckBox4
        '
        Me.CheckBox4.Location = New System.Drawing.Point(24, 136)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(232, 16)
        Me.CheckBox4.TabIndex = 12
        Me.CheckBox4.Text = "Lock Entire BackupSet Menu"
        '
        'CheckBox5
        '
        Me.CheckBox5.Location = New System.Drawing.Point(24, 176)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(232, 16)
        Me.CheckBox5.TabIndex = 13
        Me.CheckBox5.Text = "Lock Auto-Select Feature"
        '
        'CheckBox6
        '
        Me.CheckBox6.Location = New System.Drawing.Point(24, 216)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(232, 16)
        Me.CheckBox6.TabIndex = 14
        Me.CheckBox6.Text = "Lock 'Restore: Select Files' Option"
        '
        'CheckBox3
        '
        Me.CheckBox3.Location = New System.Drawing.Point(24, 96)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(232, 16)
        Me.CheckBox3.TabIndex = 11
        Me.CheckBox3.Text = "Lock 'Files: New' Backup Set Option"
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(24, 56)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(232, 16)
        Me.CheckBox2.TabIndex = 10
        Me.CheckBox2.Text = "Lock Ability to Change/Add File Selections"
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(24, 16)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(232, 16)
        Me.CheckBox1.TabIndex = 9
        Me.CheckBox1.Text = "Lock Scheduler Window"
        '
        'ChangeTextTab
        '
        Me.ChangeTextTab.BackColor = System.Drawing.SystemColors.Control
        Me.ChangeTextTab.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ChangeTextTab.Controls.Add(Me.GroupBox16)
        Me.ChangeTextTab.Controls.Add(Me.GroupBox13)
        Me.ChangeTextTab.Controls.Add(Me.GroupBox10)
        Me.ChangeTextTab.Controls.Add(Me.txtprintcap)
        Me.ChangeTextTab.Controls.Add(Me.Label37)
        Me.ChangeTextTab.Controls.Add(Me.txtrcap)
        Me.ChangeTextTab.Controls.Add(Me.Label36)
        Me.ChangeTextTab.Location = New System.Drawing.Point(4, 22)
        Me.ChangeTextTab.Name = "ChangeTextTab"
        Me.ChangeTextTab.Size = New System.Drawing.Size(535, 382)
        Me.ChangeTextTab.TabIndex = 3
        Me.ChangeTextTab.Text = "Change Text"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.Label62)
        Me.GroupBox16.Controls.Add(Me.Label61)
        Me.GroupBox16.Controls.Add(Me.txtCUrl2)
        Me.GroupBox16.Controls.Add(Me.txtCcaption2)
        Me.GroupBox16.Controls.Add(Me.txtCUrl1)
        Me.GroupBox16.Controls.Add(Me.txtCcaption1)
        Me.GroupBox16.Controls.Add(Me.txtCUrl0)
        Me.GroupBox16.Controls.Add(Me.txtCcaption0)
        Me.GroupBox16.Controls.Add(Me.txtCMenuCaption)
        Me.GroupBox16.Controls.Add(Me.Label60)
        Me.GroupBox16.Controls.Add(Me.Label59)
        Me.GroupBox16.Controls.Add(Me.Label58)
        Me.GroupBox16.Controls.Add(Me.Label56)
        Me.GroupBox16.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox16.Location = New System.Drawing.Point(24, 184)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(488, 136)
        Me.GroupBox16.TabIndex = 55
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Custom Top-Level Menu Options"
        '
        'Label62
        '
        Me.Label62.Location = New System.Drawing.Point(296, 44)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(88, 16)
        Me.Label62.TabIndex = 12
        Me.Label62.Text = "URL/Link"
        '
        'Label61
        '
        Me.Label61.Location = New System.Drawing.Point(112, 44)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(80, 16)
        Me.Label61.TabIndex = 11
        Me.Label61.Text = "Caption"
        '
        'txtCUrl2
        '
        Me.txtCUrl2.Location = New System.Drawing.Point(216, 112)
        Me.txtCUrl2.Name = "txtCUrl2"
        Me.txtCUrl2.Size = New System.Drawing.Size(264, 20)
        Me.txtCUrl2.TabIndex = 10
        '
        'txtCcaption2
        '
        Me.txtCcaption2.Location = New System.Drawing.Point(88, 112)
        Me.txtCcaption2.Name = "txtCcaption2"
        Me.txtCcaption2.Size = New System.Drawing.Size(120, 20)
        Me.txtCcaption2.TabIndex = 9
        '
        'txtCUrl1
        '
        Me.txtCUrl1.Location = New System.Drawing.Point(216, 88)
        Me.txtCUrl1.Name = "txtCUrl1"
        Me.txtCUrl1.Size = New System.Drawing.Size(264, 20)
        Me.txtCUrl1.TabIndex = 8
        '
        'txtCcaption1
        '
        Me.txtCcaption1.Location = New System.Drawing.Point(88, 88)
        Me.txtCcaption1.Name = "txtCcaption1"
        Me.txtCcaption1.Size = New System.Drawing.Size(120, 20)
        Me.txtCcaption1.TabIndex = 7
        '
        'txtCUrl0
        '
        Me.txtCUrl0.Location = New System.Drawing.Point(216, 64)
        Me.txtCUrl0.Name = "txtCUrl0"
        Me.txtCUrl0.Size = New System.Drawing.Size(264, 20)
        Me.txtCUrl0.TabIndex = 6
        '
        'txtCcaption0
        '
        Me.txtCcaption0.Location = New System.Drawing.Point(88, 64)
        Me.txtCcaption0.Name = "txtCcaption0"
        Me.txtCcaption0.Size = New System.Drawing.Size(120, 20)
        Me.txtCcaption0.TabIndex = 5
        '
        'txtCMenuCaption
        '
        Me.txtCMenuCaption.Location = New System.Drawing.Point(200, 16)
        Me.txtCMenuCaption.Name = "txtCMenuCaption"
        Me.txtCMenuCaption.Size = New System.Drawing.Size(216, 20)
        Me.txtCMenuCaption.TabIndex = 4
        '
        'Label60
        '
        Me.Label60.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label60.Location = New System.Drawing.Point(8, 112)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(72, 16)
        Me.Label60.TabIndex = 3
        Me.Label60.Text = "Sub-menu 2"
        '
        'Label59
        '
        Me.Label59.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label59.Location = New System.Drawing.Point(8, 88)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(72, 16)
        Me.Label59.TabIndex = 2
        Me.Label59.Text = "Sub-menu 1"
        '
        'Label58
        '
        Me.Label58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label58.Location = New System.Drawing.Point(8, 64)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(80, 16)
        Me.Label58.TabIndex = 1
        Me.Label58.Text = "Sub-menu 0"
        '
        'Label56
        '
        Me.Label56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label56.Location = New System.Drawing.Point(74, 20)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(120, 16)
        Me.Label56.TabIndex = 0
        Me.Label56.Text = "Custom Menu Caption:"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.chkLicenseNo)
        Me.GroupBox13.Controls.Add(Me.chkLicenseYes)
        Me.GroupBox13.Controls.Add(Me.EditNotepad)
        Me.GroupBox13.Controls.Add(Me.Label54)
        Me.GroupBox13.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox13.Location = New System.Drawing.Point(24, 328)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(488, 48)
        Me.GroupBox13.TabIndex = 54
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Supplemental Service and License Agreement"
        '
        'chkLicenseNo
        '
        Me.chkLicenseNo.Checked = True
        Me.chkLicenseNo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLicenseNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLicenseNo.Location = New System.Drawing.Point(216, 24)
        Me.chkLicenseNo.Name = "chkLicenseNo"
        Me.chkLicenseNo.Size = New System.Drawing.Size(48, 16)
        Me.chkLicenseNo.TabIndex = 57
        Me.chkLicenseNo.Text = "No"
        '
        'chkLicenseYes
        '
        Me.chkLicenseYes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLicenseYes.Location = New System.Drawing.Point(152, 24)
        Me.chkLicenseYes.Name = "chkLicenseYes"
        Me.chkLicenseYes.Size = New System.Drawing.Size(56, 16)
        Me.chkLicenseYes.TabIndex = 56
        Me.chkLicenseYes.Text = "Yes"
        '
        'EditNotepad
        '
        Me.EditNotepad.BackColor = System.Drawing.SystemColors.Control
        Me.EditNotepad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EditNotepad.Location = New System.Drawing.Point(288, 16)
        Me.EditNotepad.Name = "EditNotepad"
        Me.EditNotepad.Size = New System.Drawing.Size(136, 24)
        Me.EditNotepad.TabIndex = 55
        Me.EditNotepad.Text = "Edit with Notepad"
        Me.tip2.SetToolTip(Me.EditNotepad, "Open User License with Notepad")
        Me.EditNotepad.UseVisualStyleBackColor = False
        '
        'Label54
        '
        Me.Label54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label54.Location = New System.Drawing.Point(8, 24)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(144, 16)
        Me.Label54.TabIndex = 53
        Me.Label54.Text = "Include User License : "
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.txtProUrl)
        Me.GroupBox10.Controls.Add(Me.Label31)
        Me.GroupBox10.Controls.Add(Me.txtProCaption)
        Me.GroupBox10.Controls.Add(Me.Label50)
        Me.GroupBox10.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox10.Location = New System.Drawing.Point(24, 104)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(488, 72)
        Me.GroupBox10.TabIndex = 52
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Custom Sub-menu Option (under Help menu)"
        Me.tip2.SetToolTip(Me.GroupBox10, "To Add a Custom Menu Option in the client software. This menu option gets display" & _
                "ed under the 'Help' Menu on the client interface.")
        '
        'txtProUrl
        '
        Me.txtProUrl.Location = New System.Drawing.Point(160, 40)
        Me.txtProUrl.Name = "txtProUrl"
        Me.txtProUrl.Size = New System.Drawing.Size(320, 20)
        Me.txtProUrl.TabIndex = 3
        '
        'Label31
        '
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(16, 40)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(128, 24)
        Me.Label31.TabIndex = 2
        Me.Label31.Text = "Menu Link (URL):"
        Me.tip2.SetToolTip(Me.Label31, "The URL/website to open when this custom menu is selected or clicked")
        '
        'txtProCaption
        '
        Me.txtProCaption.Location = New System.Drawing.Point(160, 16)
        Me.txtProCaption.Name = "txtProCaption"
        Me.txtProCaption.Size = New System.Drawing.Size(320, 20)
        Me.txtProCaption.TabIndex = 1
        '
        'Label50
        '
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(20, 21)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(120, 16)
        Me.Label50.TabIndex = 0
        Me.Label50.Text = "Menu Caption: "
        Me.tip2.SetToolTip(Me.Label50, "Caption/Text of the Custom Menu option to be displayed")
        '
        'txtprintcap
        '
        Me.txtprintcap.AcceptsReturn = True
        Me.txtprintcap.Location = New System.Drawing.Point(224, 40)
        Me.txtprintcap.MaxLength = 280
        Me.txtprintcap.Multiline = True
        Me.txtprintcap.Name = "txtprintcap"
        Me.txtprintcap.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtprintcap.Size = New System.Drawing.Size(288, 56)
        Me.txtprintcap.TabIndex = 7
        Me.txtprintcap.Text = "* IMPORTANT: Your Encryption Key information is displayed below.  Please print th" & _
            "is page or write down the key info AND store it in a safe location."
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(24, 48)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(184, 32)
        Me.Label37.TabIndex = 6
        Me.Label37.Text = "Text at the top of Print Key Form: (printcap.ini) Max. 280 chars"
        Me.tip2.SetToolTip(Me.Label37, "Change the Text at the top of the Print Key Form")
        '
        'txtrcap
        '
        Me.txtrcap.Location = New System.Drawing.Point(224, 8)
        Me.txtrcap.MaxLength = 75
        Me.txtrcap.Name = "txtrcap"
        Me.txtrcap.Size = New System.Drawing.Size(288, 20)
        Me.txtrcap.TabIndex = 5
        Me.txtrcap.Text = "Remote Backup"
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(24, 8)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(192, 32)
        Me.Label36.TabIndex = 4
        Me.Label36.Text = "Company Name in Screen Captions:  (rcap.ini) Max. 75 chars"
        Me.tip2.SetToolTip(Me.Label36, "Replace the words, ""Remote Backup"" in the caption area, at the top of the screens." & _
                "")
        '
        'btnCopy
        '
        Me.btnCopy.BackColor = System.Drawing.SystemColors.Control
        Me.btnCopy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopy.Location = New System.Drawing.Point(260, 416)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(123, 24)
        Me.btnCopy.TabIndex = 10
        Me.btnCopy.Text = "Build Client &Installer"
        Me.tip2.SetToolTip(Me.btnCopy, "Click to Build Client Installer")
        Me.btnCopy.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(141, 416)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(81, 24)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(16, 416)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(17, 24)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        Me.btnOK.Visible = False
        '
        'btnApply
        '
        Me.btnApply.BackColor = System.Drawing.SystemColors.Control
        Me.btnApply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApply.Location = New System.Drawing.Point(45, 416)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnApply.Size = New System.Drawing.Size(81, 24)
        Me.btnApply.TabIndex = 7
        Me.btnApply.Text = "Apply"
        Me.tip2.SetToolTip(Me.btnApply, "Click 'Apply' to Initialize Client Database, and Save Custom Changes")
        Me.btnApply.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Bitmap Files |*.bmp"
        '
        'fldrbrowse
        '
        Me.fldrbrowse.Description = "Select folder that contains client database (backup.mdb):"
        Me.fldrbrowse.ShowNewFolderButton = False
        '
        'Ofd
        '
        Me.Ofd.Filter = "Icon Files|*.ico"
        Me.Ofd.Title = "Select Icon File to replace:"
        '
        'btnRestoreAgents
        '
        Me.btnRestoreAgents.Location = New System.Drawing.Point(390, 416)
        Me.btnRestoreAgents.Name = "btnRestoreAgents"
        Me.btnRestoreAgents.Size = New System.Drawing.Size(121, 23)
        Me.btnRestoreAgents.TabIndex = 11
        Me.btnRestoreAgents.Text = "Build Restore Agent"
        Me.tip2.SetToolTip(Me.btnRestoreAgents, "Click to Build Web or Disk Restore Agents")
        Me.btnRestoreAgents.UseVisualStyleBackColor = True
        '
        'EXEFileBrowse
        '
        Me.EXEFileBrowse.Filter = "EXE Files|*.exe"
        '
        'IconFileBrowse
        '
        Me.IconFileBrowse.Filter = "Icon Files|*.ico"
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Timer1
        '
        Me.Timer1.Interval = 5000
        '
        'ImageList2
        '
        Me.ImageList2.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList2.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        '
        'btnHelpDesk
        '
        Me.btnHelpDesk.Location = New System.Drawing.Point(390, 445)
        Me.btnHelpDesk.Name = "btnHelpDesk"
        Me.btnHelpDesk.Size = New System.Drawing.Size(121, 22)
        Me.btnHelpDesk.TabIndex = 12
        Me.btnHelpDesk.Text = "Customize HelpDesk"
        Me.btnHelpDesk.UseVisualStyleBackColor = True
        '
        'btnEstimator
        '
        Me.btnEstimator.Location = New System.Drawing.Point(260, 444)
        Me.btnEstimator.Name = "btnEstimator"
        Me.btnEstimator.Size = New System.Drawing.Size(122, 22)
        Me.btnEstimator.TabIndex = 13
        Me.btnEstimator.Text = "Customize Estimator"
        Me.btnEstimator.UseVisualStyleBackColor = True
        '
        'frmUtility
        '
        Me.AcceptButton = Me.btnApply
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(543, 473)
        Me.Controls.Add(Me.btnEstimator)
        Me.Controls.Add(Me.btnHelpDesk)
        Me.Controls.Add(Me.btnRestoreAgents)
        Me.Controls.Add(Me.Tab1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.btnCopy)
        Me.Controls.Add(Me.btnCancel)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(551, 500)
        Me.MinimumSize = New System.Drawing.Size(551, 500)
        Me.Name = "frmUtility"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Customize Client Installer"
        Me.Tab1.ResumeLayout(False)
        Me.BasicTab.ResumeLayout(False)
        Me.BasicTab.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.BackupSetsTab.ResumeLayout(False)
        Me.tab2.ResumeLayout(False)
        Me.ExcludesTab.ResumeLayout(False)
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.SchedulerTab.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.AutoTab.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.PurgeTab.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.UpDownDays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownSets, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AdvancedTab.ResumeLayout(False)
        Me.AdvancedTab.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.ChangeDispTab.ResumeLayout(False)
        Me.ChangeDispTab.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.pic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.BackupSettingsTab.ResumeLayout(False)
        Me.BackupSettingsTab.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.LocksTab.ResumeLayout(False)
        Me.ChangeTextTab.ResumeLayout(False)
        Me.ChangeTextTab.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
