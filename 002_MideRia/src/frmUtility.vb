' Declares the state and external entry points behind the utility settings form: Shared connection
' and build settings, fixed registry subkey paths, Jet-style parameterized SQL for backup sets,
' Win32 and native encryption-library imports, and the form's control fields. The SQL text fixes
' the data shape: BackupSet and Schedule rows point at a SetNames row through SetNameID, and
' BUType lives on SetNames itself. Registry, INI and encryption routines are only declared here,
' so the paths, file names and key-length bounds below are the contract any caller must follow.
Imports Microsoft.VisualBasic.Compatibility
Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32


Partial Public Class frmUtility
    Inherits System.Windows.Forms.Form

#Region "Common Declarations"
    ''' <summary>
    ''' Every Shared field down to BuildOption exists once per application domain, not once per
    ''' form, so a value written through any instance or through frmUtility.Name is seen everywhere
    ''' and survives the form closing; none of them is guarded for access from several threads.
    ''' </summary>
    Public Shared setdbpath As String
    Public Shared sServerPort As String
    Public Shared mFTPPort As String
    Public Shared ServerDBName As String
    Public Shared gDSName As String
    Public Shared gDBUser As String
    Public Shared gDBPass As String
    Public Shared gDBType As String
    Public Shared sIPAddr As String
    Public Shared gLocalIP As String
    Public Shared DBLoaded As Boolean
    Public Shared strlock As String
    Public Shared strSwitch As String
    Public Shared strTempPath As String
    Public Shared strBitRefPath As String
    Public Shared EncryptionIndex As Integer
    Public Shared currentaccount As String
    Public Shared IncludeLicense As Boolean
    Public Shared BuildOption As Integer
#End Region

#Region "frmUtility Declarations"

    ''' <summary>
    ''' Both bounds are 8, so the only key length inside the range is exactly 8 bytes; a 6-byte or
    ''' 10-byte key would fail any check made between these two values.
    ''' </summary>
    Public Const CARRMINKEYBYTES As Integer = 8
    Public Const CARRMAXKEYBYTES As Integer = 8
    ''' <summary>
    ''' 32768 is 2^15 bytes. Because it is a Long, an expression such as chunkSize * 70000 is
    ''' computed in Long and gives 2,293,760,000, which would overflow Integer's 2,147,483,647
    ''' limit.
    ''' </summary>
    Public Const chunkSize As Long = 32768
    ''' <summary>
    ''' Not Shared, unlike the fields above, so each form instance keeps its own copy.
    ''' </summary>
    Public carrickReturnedVal As Long
    Public Const gVersion As String = "1.5"
    Public Const gId As String = "carr15020201"
    Public Const gSerialnumber As String = "0000000000"
    Private Const DataKey As String = "XXXXXXXX"

    Public pchange As Boolean
    Public locatoraddress As String
    Public guselocator As Boolean
    ''' <summary>
    ''' These are subkey paths without a hive; the hive, such as Registry.CurrentUser or
    ''' Registry.LocalMachine, is chosen where a path is opened, and writing under LocalMachine
    ''' normally needs administrative rights. Utility and Settings are children of the same key,
    ''' while REG_INSTALL is a sibling of that parent.
    ''' </summary>
    Public Const REG_UTILITY As String = "Software\FennoVik, Inc.\LANREROServer\Utility"
    Public Const REG_SETTINGS As String = "Software\FennoVik, Inc.\LANREROServer\Settings"
    Public Const REG_INSTALL As String = "Software\FennoVik, Inc.\Install"
    Private mlngSaveAccountID As Long
    Private sDUN1 As String
    Private sDUN2 As String
    Private sOvrPW As String
    Private bApplyOK As Boolean
    Private bLoading As Boolean
    Public programfolder As String
    ''' <summary>
    ''' WinForms controls belong to the thread that created them, so code running on this thread
    ''' must reach the form's controls through Invoke or BeginInvoke.
    ''' </summary>
    Public thrLoadExtensions As System.Threading.Thread
    Private Const NormalColor As Long = -2147483630

    ''' <summary>
    ''' Shared like the first region, so set selection state is common to every instance of the
    ''' form.
    ''' </summary>
    Public Shared LoadingSet As Boolean
    Public Shared mCurrentSetID As Long
    Public Shared glngDisplaySetID As Integer
    Public Shared gRBackupINI As String
    Public Shared gRBackupReg As String
    ''' <summary>
    ''' Both are bare file names. The private-profile API looks up a name without a folder in the
    ''' Windows directory, so a full path has to be built before reading or writing if the file
    ''' lives elsewhere.
    ''' </summary>
    Private Const INI_FILE_NAME As String = "rbackup.ini"
    Private Const REG_FILE_NAME As String = "rbackup.reg"

    ''' <summary>
    ''' The leading parameters clause is Jet/Access SQL that declares named, typed parameters. Here
    ''' Long means a 32-bit integer, and values are bound by name when the query runs; the bracketed
    ''' names in the body must match those declarations exactly.
    ''' </summary>
    Public Const sInsertNewSet As String = "parameters newName String, newID Long; insert into SetNames (ID, Name) Values ([newID], [newName])"
    ''' <summary>
    ''' Returns the largest ID. With IDs 3, 5 and 6 it yields 6, and on an empty SetNames table MAX
    ''' yields Null rather than 0, so callers reading it must handle DBNull.
    ''' </summary>
    Public Const sSelectNewSetID As String = "select max(ID) from SetNames"
    ''' <summary>
    ''' Copies every BackupSet row of oldID under newID, keeping path, name, extension, Type and
    ''' Status but forcing Permanent to the text Y. The doubled quotes are VB escaping for one quote
    ''' character inside the string; an oldID with no rows copies nothing without error.
    ''' </summary>
    Public Const sCopySets As String = "parameters oldID Long, newID long; insert into BackupSet (SetNameID, FilePath, FileName, FileExt, Type, Status, Permanent) select [newID], BackupSet.FilePath, FileName, BackupSet.FileExt, BackupSet.Type, BackupSet.Status, ""Y"" from BackupSet where BackupSet.SetNameID = [oldID]"
    ''' <summary>
    ''' When no SetNames row has the given ID, the update affects zero rows and raises no error, so
    ''' a silent no-op is possible.
    ''' </summary>
    Public Const sSetBUType As String = "parameters SetNameID Long, SetType Integer; Update Setnames set BUType = [SetType] where Setnames.ID = [SetNameID]"
    ''' <summary>
    ''' Each execution inserts exactly one Schedule row with fixed starting values: StoreMethod 1,
    ''' CompLevel 6, Permanent True, SetsOnServer 20 and the remaining columns 0. Running it twice
    ''' for one ID gives two rows unless a key on SetNameID rejects the second.
    ''' </summary>
    Public Const sAddSchedule As String = "parameters SNameID Long; insert into Schedule (SetNameID, StoreMethod, CompLevel, EncryptMethod, Permanent, SetsOnServer, PatchNumber, PatchThreshold, PatchMode, Shutdown) Values ([SNameID], 1, 6, 0, True, 20, 0, 0, 0, 0)"
    ''' <summary>
    ''' This statement touches only SetNames. BackupSet and Schedule rows carrying the same
    ''' SetNameID remain unless a database relationship cascades the delete or other statements
    ''' remove them.
    ''' </summary>
    Public Const sDeleteSetName As String = "parameters SetNameID Long; delete from SetNames where ID = [SetNameID]"

    Public strsplash As String
    Public strabout As String
    Public strrbicon As String
    Public strrbicon1 As String
    Public strrbicon3 As String
    Public strrbicon4 As String
    Public licensefile As String
    ''' <summary>
    ''' Declared without bounds, so it is Nothing until assigned or ReDim'd; indexing it or reading
    ''' Length before then throws NullReferenceException.
    ''' </summary>
    Public strAccountArr() As String
    Public strTaskUser As String
    Public strTaskPass As String
    Public strFlags As String
    Public btaskLoading As Boolean
    Public incount As Double
    Public excount As Double
    Public totalcount As Double

    Private gfilename As String
    Private gfileext As String
    ''' <summary>
    ''' LARGEICON is 0, so leaving out SMALLICON gives the large icon. SHGFI_ICON Or SHGFI_SMALLICON
    ''' is &amp;H101.
    ''' </summary>
    Private Const SHGFI_ICON = &H100
    Private Const SHGFI_SMALLICON = &H1
    Private Const SHGFI_LARGEICON = &H0
    ''' <summary>
    ''' When called with SHGFI_ICON, the icon handle placed in the returned structure must later be
    ''' released with DestroyIcon. cbFileInfo should be the marshalled size of SHFILEINFO.
    ''' </summary>
    Private Declare Auto Function SHGetFileInfo Lib "shell32.dll" (ByVal pszPath As String, ByVal dwFileAttributes As Integer, ByRef psfi As SHFILEINFO, ByVal cbFileInfo As Integer, ByVal uFlags As Integer) As IntPtr
#End Region
#Region "frmUtility Controls"

    ''' <summary>
    ''' Bound explicitly to the wide-character W export. In the profile API, Nothing for lpKeyName
    ''' removes the whole section and Nothing for lpString removes the key; a return of 0 means the
    ''' write failed.
    ''' </summary>
    Private Declare Unicode Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringW" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' lpReturnedString must be a pre-sized buffer, for example Space(255) with nSize 255. The
    ''' return value is the number of characters copied, not counting the terminator, so the result
    ''' is normally cut with Left to that count.
    ''' </summary>
    Private Declare Unicode Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringW" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' With no Ansi, Unicode or Auto modifier, a VB Declare marshals String arguments as ANSI,
    ''' which applies to every string parameter in this group.
    ''' </summary>
    Public Declare Function CARRCREATEKEYSPACE Lib "cardes32.DLL" () As Integer

    ''' <summary>
    ''' keyLen should match the 8-byte bounds above; the Integer handle parameter has the same type
    ''' CARRCREATEKEYSPACE returns.
    ''' </summary>
    Public Declare Function CARRINITIALIZEKEYSPACE Lib "cardes32.DLL" (ByVal carrickHandle As Integer, ByVal theKey As String, ByVal keyLen As Integer) As Integer

    Public Declare Function CARRFINDKEYTWIN Lib "cardes32.DLL" (ByVal key2 As String, ByVal keyLen As Long) As Integer

    Public Declare Function CARRENCRYPT Lib "cardes32.DLL" (ByVal carrickHandle As Integer, ByVal inputBuffer As String, ByVal outputBuffer As String, ByVal numberOfBlocks As Long) As Integer

    ''' <summary>
    ''' The LPStr attribute states explicitly the ANSI conversion the Declare would already apply;
    ''' outputBuffer keeps the default marshalling.
    ''' </summary>
    Public Declare Function CARRDECRYPT Lib "cardes32.DLL" (ByVal carrickHandle As Integer, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal inputBuffer As String, ByVal outputBuffer As String, ByVal numberOfBlocks As Long) As Integer

    Public Declare Sub CARRCLEARKEYSPACE Lib "cardes32.DLL" (ByVal carrickHandle As Integer)

    Public Declare Function CARRDESTROYKEYSPACE Lib "cardes32.DLL" (ByVal carrickHandle As Integer) As Long

#End Region

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Tab1 holds the top-level pages listed next. WithEvents lets Handles clauses bind to these
    ''' fields, and assigning a new object to a field moves those handlers onto it.
    ''' </summary>
    Friend WithEvents Tab1 As System.Windows.Forms.TabControl
    Friend WithEvents BasicTab As System.Windows.Forms.TabPage
    Friend WithEvents BackupSetsTab As System.Windows.Forms.TabPage
    Friend WithEvents LocksTab As System.Windows.Forms.TabPage
    Friend WithEvents ChangeTextTab As System.Windows.Forms.TabPage
    Friend WithEvents ChangeDispTab As System.Windows.Forms.TabPage
    Friend WithEvents BackupSettingsTab As System.Windows.Forms.TabPage
    Friend WithEvents AdvancedTab As System.Windows.Forms.TabPage
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents txtCurDir As System.Windows.Forms.TextBox
    Friend WithEvents btnChangeDir As System.Windows.Forms.Button
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkDist As System.Windows.Forms.CheckBox
    Friend WithEvents btnClearLogin As System.Windows.Forms.Button
    Friend WithEvents chkClrSelections As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Radio buttons exclude one another only within the same parent container, so which of these
    ''' options compete depends on where each is placed in the layout.
    ''' </summary>
    Friend WithEvents optDIRECT As System.Windows.Forms.RadioButton
    Friend WithEvents optISP As System.Windows.Forms.RadioButton
    Friend WithEvents optLAN As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbAccountGroup As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtOverride As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkUseLocator As System.Windows.Forms.CheckBox
    Friend WithEvents txtport As System.Windows.Forms.TextBox
    Friend WithEvents lblport As System.Windows.Forms.Label
    Friend WithEvents txtURL As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDial2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDial1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDialPw As System.Windows.Forms.TextBox
    Friend WithEvents txtDialLogin As System.Windows.Forms.TextBox
    Friend WithEvents txtDialIP As System.Windows.Forms.TextBox
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnApply As System.Windows.Forms.Button
    ''' <summary>
    ''' This form declares four OpenFileDialog fields; each keeps its own Filter and last FileName
    ''' between uses, so settings made on one do not affect the others.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents fldrbrowse As System.Windows.Forms.FolderBrowserDialog
    ''' <summary>
    ''' A second TabControl whose pages group scheduling, purge and automatic settings; its
    ''' selection is independent of Tab1's.
    ''' </summary>
    Friend WithEvents tab2 As System.Windows.Forms.TabControl
    Friend WithEvents SchedulerTab As System.Windows.Forms.TabPage
    Friend WithEvents PurgeTab As System.Windows.Forms.TabPage
    Friend WithEvents AutoTab As System.Windows.Forms.TabPage
    Friend WithEvents cmbBackupSet As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbBit As System.Windows.Forms.RadioButton
    Friend WithEvents rbdiff As System.Windows.Forms.RadioButton
    Friend WithEvents rbIncre As System.Windows.Forms.RadioButton
    Friend WithEvents rbFull As System.Windows.Forms.RadioButton
    Friend WithEvents btnSaveSet As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnNewSet As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnDefault As System.Windows.Forms.Button
    Friend WithEvents cmbThresholdSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal clamped by Minimum and Maximum. Assigning a value outside
    ''' that range throws ArgumentOutOfRangeException rather than clamping, which also applies to
    ''' UpDownDays and UpDownSets.
    ''' </summary>
    Friend WithEvents NumericUpDown3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkThresholdValue As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblstart As System.Windows.Forms.Label
    Friend WithEvents cmbAttemptWindow As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmbStartTime As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents chkSaturday As System.Windows.Forms.CheckBox
    Friend WithEvents chkFriday As System.Windows.Forms.CheckBox
    Friend WithEvents chkThursday As System.Windows.Forms.CheckBox
    Friend WithEvents chkWednesday As System.Windows.Forms.CheckBox
    Friend WithEvents chkTuesday As System.Windows.Forms.CheckBox
    Friend WithEvents chkMonday As System.Windows.Forms.CheckBox
    Friend WithEvents chkSunday As System.Windows.Forms.CheckBox
    Friend WithEvents chkFifth As System.Windows.Forms.CheckBox
    Friend WithEvents chkFourth As System.Windows.Forms.CheckBox
    Friend WithEvents chkThird As System.Windows.Forms.CheckBox
    Friend WithEvents chkSecond As System.Windows.Forms.CheckBox
    Friend WithEvents chkFirst As System.Windows.Forms.CheckBox
    Friend WithEvents chkEvery As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The five schedule modes are radio buttons, so within their container exactly one stays
    ''' checked once any is chosen.
    ''' </summary>
    Friend WithEvents rbOnDemand As System.Windows.Forms.RadioButton
    Friend WithEvents rbOnceOnly As System.Windows.Forms.RadioButton
    Friend WithEvents rbMonthly As System.Windows.Forms.RadioButton
    Friend WithEvents rbWeekly As System.Windows.Forms.RadioButton
    Friend WithEvents rbDaily As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents btnDefault1 As System.Windows.Forms.Button
    Friend WithEvents UpDownDays As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkPurgeSets As System.Windows.Forms.CheckBox
    Friend WithEvents UpDownSets As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents chkPurgeDays As System.Windows.Forms.CheckBox
    Friend WithEvents chkKLV As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextBox content is plain text, so a quota entered here must be parsed, for example with
    ''' Integer.TryParse, before use; an empty box gives no number.
    ''' </summary>
    Friend WithEvents txtSessionQuota As System.Windows.Forms.TextBox
    Friend WithEvents cmbMBGB As System.Windows.Forms.ComboBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents chkUnlimited As System.Windows.Forms.CheckBox
    Friend WithEvents btnEditAuto As System.Windows.Forms.Button
    Friend WithEvents btnClearExclude As System.Windows.Forms.Button
    Friend WithEvents btnClearInclude As System.Windows.Forms.Button
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents cmbSkipTempFiles As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtRetainLogs As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cmbShowSchedule As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtStoreNameChars As System.Windows.Forms.TextBox
    Friend WithEvents txtTimeout As System.Windows.Forms.TextBox
    Friend WithEvents txtSubfolderlimit As System.Windows.Forms.TextBox
    Friend WithEvents txtQueueLimit As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents txtBitBackupFolderLimit As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cmbMaxMemory As System.Windows.Forms.ComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents cmbSpeedLevel As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents txtProUrl As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtProCaption As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents lblRequiredFields As System.Windows.Forms.Label
    Friend WithEvents Ofd As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' A second ToolTip; a control's tip text is stored per ToolTip component, so a control can
    ''' show text from tip2 that differs from ToolTip1.
    ''' </summary>
    Friend WithEvents tip2 As System.Windows.Forms.ToolTip
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents txtExeFile As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents txtIconFile As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btnChange As System.Windows.Forms.Button
    Friend WithEvents EXEFileBrowse As System.Windows.Forms.OpenFileDialog
    Friend WithEvents IconFileBrowse As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents EditNotepad As System.Windows.Forms.Button
    Friend WithEvents chkLicenseYes As System.Windows.Forms.CheckBox
    Friend WithEvents chkLicenseNo As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents radServiceYes As System.Windows.Forms.RadioButton
    Friend WithEvents radServiceNo As System.Windows.Forms.RadioButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents txtStartDate As System.Windows.Forms.TextBox
    Friend WithEvents lbldate As System.Windows.Forms.Label
    Friend WithEvents lblWait As System.Windows.Forms.Label
    ''' <summary>
    ''' A WinForms Timer raises Tick on the UI thread, so its handler may update controls directly,
    ''' but a slow handler freezes the form until it returns.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents chkDiffMode As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' AutoOn and AutoOff form an on/off pair, mutually exclusive only when they share a parent
    ''' container.
    ''' </summary>
    Friend WithEvents AutoOn As System.Windows.Forms.RadioButton
    Friend WithEvents AutoOff As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents cmbOverrideAS As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents chkLogoff As System.Windows.Forms.CheckBox
    Friend WithEvents chkShutdown As System.Windows.Forms.CheckBox
    Friend WithEvents pic As System.Windows.Forms.PictureBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    ''' <summary>
    ''' ImageList2 stores its own images and index order, separate from ImageList1; an ImageIndex
    ''' taken from one list points at a different image, or no image, in the other.
    ''' </summary>
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents btnRestoreAgents As System.Windows.Forms.Button
    Friend WithEvents btnHelpDesk As System.Windows.Forms.Button
    Friend WithEvents btnDefault2 As System.Windows.Forms.Button
    Friend WithEvents chkPromptTemp As System.Windows.Forms.CheckBox
    Friend WithEvents chkPromptBit As System.Windows.Forms.CheckBox
    Friend WithEvents btnPromptText1 As System.Windows.Forms.Button
    Friend WithEvents btnPromptText As System.Windows.Forms.Button
    ''' <summary>
    ''' A LinkLabel opens nothing on its own; any navigation happens only in a LinkClicked handler.
    ''' </summary>
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents btnEstimator As System.Windows.Forms.Button
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' VSSOFF and VSSON follow the same paired-radio pattern as AutoOn and AutoOff and the service
    ''' option pair.
    ''' </summary>
    Friend WithEvents VSSOFF As System.Windows.Forms.RadioButton
    Friend WithEvents VSSON As System.Windows.Forms.RadioButton

#End Region
End Class
