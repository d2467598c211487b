<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAgents
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAgents))
        Me.Button1 = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.WebRestoreAgent = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lbl4 = New System.Windows.Forms.Label
        Me.btnBrowseIcon = New System.Windows.Forms.Button
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.txtExeFilename = New System.Windows.Forms.TextBox
        Me.txtDest = New System.Windows.Forms.TextBox
        Me.txtIconPath = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblport = New System.Windows.Forms.Label
        Me.txtport = New System.Windows.Forms.TextBox
        Me.txtIP = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnBuildWeb = New System.Windows.Forms.Button
        Me.DiskRestoreAgent = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.DREXEName = New System.Windows.Forms.TextBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.DRDestination = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.DRIcon = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.btnBuildDRAgent = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.ofd = New System.Windows.Forms.OpenFileDialog
        Me.TabControl1.SuspendLayout()
        Me.WebRestoreAgent.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.DiskRestoreAgent.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(449, 295)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(82, 23)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Close"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.WebRestoreAgent)
        Me.TabControl1.Controls.Add(Me.DiskRestoreAgent)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(517, 277)
        Me.TabControl1.TabIndex = 1
        '
        'WebRestoreAgent
        '
        Me.WebRestoreAgent.Controls.Add(Me.GroupBox1)
        Me.WebRestoreAgent.Controls.Add(Me.lblport)
        Me.WebRestoreAgent.Controls.Add(Me.txtport)
        Me.WebRestoreAgent.Controls.Add(Me.txtIP)
        Me.WebRestoreAgent.Controls.Add(Me.Label1)
        Me.WebRestoreAgent.Controls.Add(Me.btnBuildWeb)
        Me.WebRestoreAgent.Location = New System.Drawing.Point(4, 22)
        Me.WebRestoreAgent.Name = "WebRestoreAgent"
        Me.WebRestoreAgent.Padding = New System.Windows.Forms.Padding(3)
        Me.WebRestoreAgent.Size = New System.Drawing.Size(509, 251)
        Me.WebRestoreAgent.TabIndex = 0
        Me.WebRestoreAgent.Text = "Web Restore Agent"
        Me.WebRestoreAgent.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lbl4)
        Me.GroupBox1.Controls.Add(Me.btnBrowseIcon)
        Me.GroupBox1.Controls.Add(Me.CheckBox2)
        Me.GroupBox1.Controls.Add(Me.btnBrowse)
        Me.GroupBox1.Controls.Add(Me.txtExeFilename)
        Me.GroupBox1.Controls.Add(Me.txtDest)
        Me.GroupBox1.Controls.Add(Me.txtIconPath)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(18, 85)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(473, 118)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'lbl4
        '
        Me.lbl4.AutoSize = True
        Me.lbl4.Location = New System.Drawing.Point(18, 16)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(111, 13)
        Me.lbl4.TabIndex = 11
        Me.lbl4.Text = "Executable Filename: "
        '
        'btnBrowseIcon
        '
        Me.btnBrowseIcon.Location = New System.Drawing.Point(404, 65)
        Me.btnBrowseIcon.Name = "btnBrowseIcon"
        Me.btnBrowseIcon.Size = New System.Drawing.Size(54, 20)
        Me.btnBrowseIcon.TabIndex = 8
        Me.btnBrowseIcon.Text = "Browse"
        Me.btnBrowseIcon.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(143, 91)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(82, 17)
        Me.CheckBox2.TabIndex = 9
        Me.CheckBox2.Text = "Use Default"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(404, 39)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(54, 20)
        Me.btnBrowse.TabIndex = 6
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'txtExeFilename
        '
        Me.txtExeFilename.Location = New System.Drawing.Point(143, 13)
        Me.txtExeFilename.Name = "txtExeFilename"
        Me.txtExeFilename.ReadOnly = True
        Me.txtExeFilename.Size = New System.Drawing.Size(255, 20)
        Me.txtExeFilename.TabIndex = 4
        Me.txtExeFilename.Text = "webrestore-setup.exe"
        '
        'txtDest
        '
        Me.txtDest.Location = New System.Drawing.Point(143, 39)
        Me.txtDest.Name = "txtDest"
        Me.txtDest.Size = New System.Drawing.Size(255, 20)
        Me.txtDest.TabIndex = 5
        '
        'txtIconPath
        '
        Me.txtIconPath.Location = New System.Drawing.Point(143, 65)
        Me.txtIconPath.Name = "txtIconPath"
        Me.txtIconPath.Size = New System.Drawing.Size(255, 20)
        Me.txtIconPath.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "EXE Icon File (32x32):"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(32, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Destination Folder:"
        '
        'lblport
        '
        Me.lblport.AutoSize = True
        Me.lblport.Location = New System.Drawing.Point(63, 52)
        Me.lblport.Name = "lblport"
        Me.lblport.Size = New System.Drawing.Size(82, 13)
        Me.lblport.TabIndex = 4
        Me.lblport.Text = "Command Port: "
        '
        'txtport
        '
        Me.txtport.Location = New System.Drawing.Point(161, 49)
        Me.txtport.Name = "txtport"
        Me.txtport.Size = New System.Drawing.Size(62, 20)
        Me.txtport.TabIndex = 2
        '
        'txtIP
        '
        Me.txtIP.Location = New System.Drawing.Point(161, 17)
        Me.txtIP.Name = "txtIP"
        Me.txtIP.Size = New System.Drawing.Size(255, 20)
        Me.txtIP.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(15, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 39)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Enter LANRERO Server's IP Address or Domain Name: "
        '
        'btnBuildWeb
        '
        Me.btnBuildWeb.Location = New System.Drawing.Point(198, 219)
        Me.btnBuildWeb.Name = "btnBuildWeb"
        Me.btnBuildWeb.Size = New System.Drawing.Size(97, 23)
        Me.btnBuildWeb.TabIndex = 10
        Me.btnBuildWeb.Text = "Build Installer"
        Me.btnBuildWeb.UseVisualStyleBackColor = True
        '
        'DiskRestoreAgent
        '
        Me.DiskRestoreAgent.Controls.Add(Me.GroupBox2)
        Me.DiskRestoreAgent.Controls.Add(Me.btnBuildDRAgent)
        Me.DiskRestoreAgent.Location = New System.Drawing.Point(4, 22)
        Me.DiskRestoreAgent.Name = "DiskRestoreAgent"
        Me.DiskRestoreAgent.Padding = New System.Windows.Forms.Padding(3)
        Me.DiskRestoreAgent.Size = New System.Drawing.Size(509, 251)
        Me.DiskRestoreAgent.TabIndex = 1
        Me.DiskRestoreAgent.Text = "Disk Restore Agent"
        Me.DiskRestoreAgent.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DREXEName)
        Me.GroupBox2.Controls.Add(Me.CheckBox1)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.DRDestination)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.DRIcon)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Button3)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 33)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(497, 140)
        Me.GroupBox2.TabIndex = 23
        Me.GroupBox2.TabStop = False
        '
        'DREXEName
        '
        Me.DREXEName.Location = New System.Drawing.Point(149, 19)
        Me.DREXEName.Name = "DREXEName"
        Me.DREXEName.ReadOnly = True
        Me.DREXEName.Size = New System.Drawing.Size(255, 20)
        Me.DREXEName.TabIndex = 20
        Me.DREXEName.Text = "diskrestore-setup.exe"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(153, 97)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(82, 17)
        Me.CheckBox1.TabIndex = 25
        Me.CheckBox1.Text = "Use Default"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 13)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Executable Filename: "
        '
        'DRDestination
        '
        Me.DRDestination.Location = New System.Drawing.Point(149, 45)
        Me.DRDestination.Name = "DRDestination"
        Me.DRDestination.Size = New System.Drawing.Size(255, 20)
        Me.DRDestination.TabIndex = 21
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(410, 71)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(54, 20)
        Me.Button2.TabIndex = 24
        Me.Button2.Text = "Browse"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(29, 49)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(95, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Destination Folder:"
        '
        'DRIcon
        '
        Me.DRIcon.Location = New System.Drawing.Point(149, 71)
        Me.DRIcon.Name = "DRIcon"
        Me.DRIcon.Size = New System.Drawing.Size(255, 20)
        Me.DRIcon.TabIndex = 23
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 78)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "EXE Icon File (32x32):"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(410, 45)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(54, 20)
        Me.Button3.TabIndex = 22
        Me.Button3.Text = "Browse"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'btnBuildDRAgent
        '
        Me.btnBuildDRAgent.Location = New System.Drawing.Point(201, 191)
        Me.btnBuildDRAgent.Name = "btnBuildDRAgent"
        Me.btnBuildDRAgent.Size = New System.Drawing.Size(97, 23)
        Me.btnBuildDRAgent.TabIndex = 26
        Me.btnBuildDRAgent.Text = "Build Installer"
        Me.btnBuildDRAgent.UseVisualStyleBackColor = True
        '
        'ofd
        '
        Me.ofd.Filter = "Icon Files|*.ico"
        '
        'frmAgents
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(540, 324)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmAgents"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Restore Agent Installer"
        Me.TabControl1.ResumeLayout(False)
        Me.WebRestoreAgent.ResumeLayout(False)
        Me.WebRestoreAgent.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.DiskRestoreAgent.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents WebRestoreAgent As System.Windows.Forms.TabPage
    Friend WithEvents DiskRestoreAgent As System.Windows.Forms.TabPage
    Friend WithEvents lblport As System.Windows.Forms.Label
    Friend WithEvents txtport As System.Windows.Forms.TextBox
    Friend WithEvents txtIP As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnBuildWeb As System.Windows.Forms.Button
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtDest As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbl4 As System.Windows.Forms.Label
    Friend WithEvents btnBrowseIcon As System.Windows.Forms.Button
    Friend WithEvents txtIconPath As System.Windows.Forms.TextBox
    Friend WithEvents txtExeFilename As System.Windows.Forms.TextBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ofd As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnBuildDRAgent As System.Windows.Forms.Button
    Friend WithEvents DREXEName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents DRIcon As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents DRDestination As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox

End Class
