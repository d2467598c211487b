Partial Class frmCopy
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtTargetDir As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblAccountGroup As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSelfExeName As System.Windows.Forms.TextBox
    Friend WithEvents lblDestination As System.Windows.Forms.Label
    Friend WithEvents txtExeDestFolder As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtExeIconPath As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents ofd As System.Windows.Forms.OpenFileDialog
    Friend WithEvents chkUseDefault As System.Windows.Forms.CheckBox
    Friend WithEvents cmbSilentMode As System.Windows.Forms.ComboBox
    Friend WithEvents lblSilentMode As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chkSign As System.Windows.Forms.CheckBox
    Friend WithEvents cmbEdition As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label5 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCopy))
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.txtTargetDir = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblAccountGroup = New System.Windows.Forms.Label
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbEdition = New System.Windows.Forms.ComboBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkSign = New System.Windows.Forms.CheckBox
        Me.cmbSilentMode = New System.Windows.Forms.ComboBox
        Me.lblSilentMode = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.chkUseDefault = New System.Windows.Forms.CheckBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.txtExeIconPath = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.txtExeDestFolder = New System.Windows.Forms.TextBox
        Me.lblDestination = New System.Windows.Forms.Label
        Me.txtSelfExeName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ofd = New System.Windows.Forms.OpenFileDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button3
        '
        Me.Button3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button3.Location = New System.Drawing.Point(440, 347)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(104, 24)
        Me.Button3.TabIndex = 14
        Me.Button3.Text = "&Close"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(239, 50)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(96, 24)
        Me.Button2.TabIndex = 13
        Me.Button2.Text = "Copy To Folder"
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(448, 24)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(72, 24)
        Me.btnBrowse.TabIndex = 12
        Me.btnBrowse.Text = "Browse"
        '
        'txtTargetDir
        '
        Me.txtTargetDir.Location = New System.Drawing.Point(144, 24)
        Me.txtTargetDir.Name = "txtTargetDir"
        Me.txtTargetDir.Size = New System.Drawing.Size(296, 20)
        Me.txtTargetDir.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(136, 24)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Copy Client Install Folder:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 16)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Account Group:"
        '
        'lblAccountGroup
        '
        Me.lblAccountGroup.ForeColor = System.Drawing.Color.Maroon
        Me.lblAccountGroup.Location = New System.Drawing.Point(144, 12)
        Me.lblAccountGroup.Name = "lblAccountGroup"
        Me.lblAccountGroup.Size = New System.Drawing.Size(176, 16)
        Me.lblAccountGroup.TabIndex = 15
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.cmbEdition)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtTargetDir)
        Me.GroupBox1.Controls.Add(Me.btnBrowse)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 40)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(528, 88)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Copy To Folder:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(50, 54)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Select Edition: "
        '
        'cmbEdition
        '
        Me.cmbEdition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEdition.FormattingEnabled = True
        Me.cmbEdition.Items.AddRange(New Object() {"Personal", "Desktop", "Server"})
        Me.cmbEdition.Location = New System.Drawing.Point(144, 50)
        Me.cmbEdition.Name = "cmbEdition"
        Me.cmbEdition.Size = New System.Drawing.Size(89, 21)
        Me.cmbEdition.TabIndex = 14
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LinkLabel1)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.chkSign)
        Me.GroupBox2.Controls.Add(Me.cmbSilentMode)
        Me.GroupBox2.Controls.Add(Me.lblSilentMode)
        Me.GroupBox2.Controls.Add(Me.Button5)
        Me.GroupBox2.Controls.Add(Me.chkUseDefault)
        Me.GroupBox2.Controls.Add(Me.Button4)
        Me.GroupBox2.Controls.Add(Me.txtExeIconPath)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.txtExeDestFolder)
        Me.GroupBox2.Controls.Add(Me.lblDestination)
        Me.GroupBox2.Controls.Add(Me.txtSelfExeName)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 136)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(528, 208)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Make Self-Extracting Executable:"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(8, 187)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(70, 13)
        Me.LinkLabel1.TabIndex = 14
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Build Editions"
        Me.ToolTip1.SetToolTip(Me.LinkLabel1, "Edit Editions to build (Personal, Desktop, Server)")
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Maroon
        Me.Label5.Location = New System.Drawing.Point(264, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(240, 16)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "(Note:  Code Signing Certificate Required)"
        '
        'chkSign
        '
        Me.chkSign.Location = New System.Drawing.Point(144, 48)
        Me.chkSign.Name = "chkSign"
        Me.chkSign.Size = New System.Drawing.Size(120, 16)
        Me.chkSign.TabIndex = 12
        Me.chkSign.Text = "Digitally Sign EXE"
        '
        'cmbSilentMode
        '
        Me.cmbSilentMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSilentMode.Items.AddRange(New Object() {"Yes", "No"})
        Me.cmbSilentMode.Location = New System.Drawing.Point(144, 152)
        Me.cmbSilentMode.Name = "cmbSilentMode"
        Me.cmbSilentMode.Size = New System.Drawing.Size(56, 21)
        Me.cmbSilentMode.TabIndex = 11
        Me.cmbSilentMode.Visible = False
        '
        'lblSilentMode
        '
        Me.lblSilentMode.Location = New System.Drawing.Point(16, 152)
        Me.lblSilentMode.Name = "lblSilentMode"
        Me.lblSilentMode.Size = New System.Drawing.Size(120, 16)
        Me.lblSilentMode.TabIndex = 10
        Me.lblSilentMode.Text = "Silent Mode: "
        Me.lblSilentMode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSilentMode.Visible = False
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(216, 176)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(96, 24)
        Me.Button5.TabIndex = 9
        Me.Button5.Text = "Make EXE"
        '
        'chkUseDefault
        '
        Me.chkUseDefault.Location = New System.Drawing.Point(144, 128)
        Me.chkUseDefault.Name = "chkUseDefault"
        Me.chkUseDefault.Size = New System.Drawing.Size(152, 16)
        Me.chkUseDefault.TabIndex = 8
        Me.chkUseDefault.Text = "Use Default"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(448, 104)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(64, 24)
        Me.Button4.TabIndex = 7
        Me.Button4.Text = "Browse"
        '
        'txtExeIconPath
        '
        Me.txtExeIconPath.Location = New System.Drawing.Point(144, 104)
        Me.txtExeIconPath.Name = "txtExeIconPath"
        Me.txtExeIconPath.Size = New System.Drawing.Size(296, 20)
        Me.txtExeIconPath.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 16)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Exe Icon File (32x32): "
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(448, 72)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(64, 24)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Browse"
        '
        'txtExeDestFolder
        '
        Me.txtExeDestFolder.Location = New System.Drawing.Point(144, 72)
        Me.txtExeDestFolder.Name = "txtExeDestFolder"
        Me.txtExeDestFolder.Size = New System.Drawing.Size(296, 20)
        Me.txtExeDestFolder.TabIndex = 3
        '
        'lblDestination
        '
        Me.lblDestination.Location = New System.Drawing.Point(16, 72)
        Me.lblDestination.Name = "lblDestination"
        Me.lblDestination.Size = New System.Drawing.Size(120, 16)
        Me.lblDestination.TabIndex = 2
        Me.lblDestination.Text = "Destination Folder: "
        Me.lblDestination.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSelfExeName
        '
        Me.txtSelfExeName.Location = New System.Drawing.Point(144, 16)
        Me.txtSelfExeName.Name = "txtSelfExeName"
        Me.txtSelfExeName.Size = New System.Drawing.Size(208, 20)
        Me.txtSelfExeName.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Executable Filename: "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ofd
        '
        Me.ofd.Filter = "Icon Files|*.ico"
        '
        'frmCopy
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.Button3
        Me.ClientSize = New System.Drawing.Size(560, 383)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblAccountGroup)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCopy"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Create Installer"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
