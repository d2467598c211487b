<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMoreOptions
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
        Me.components = New System.ComponentModel.Container
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmbMBGB = New System.Windows.Forms.ComboBox
        Me.txtMaxFileSize = New System.Windows.Forms.TextBox
        Me.optMaxFileSize = New System.Windows.Forms.RadioButton
        Me.optUnlimited = New System.Windows.Forms.RadioButton
        Me.btnSaveOptions = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbFreeSpaceMBGB = New System.Windows.Forms.ComboBox
        Me.txtFreeSpace = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbPauseMode = New System.Windows.Forms.ComboBox
        Me.tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbEventLog = New System.Windows.Forms.ComboBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtLocalBackupPath = New System.Windows.Forms.TextBox
        Me.chkLocalBackup = New System.Windows.Forms.CheckBox
        Me.cmbLanguage = New System.Windows.Forms.ComboBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbMBGB)
        Me.GroupBox1.Controls.Add(Me.txtMaxFileSize)
        Me.GroupBox1.Controls.Add(Me.optMaxFileSize)
        Me.GroupBox1.Controls.Add(Me.optUnlimited)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 15)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(358, 79)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Max FileSize Limit"
        Me.tip.SetToolTip(Me.GroupBox1, "Individual file size limit for backup. Any file that gets selected for backup bu" & _
                "t exceeds this limit will be skipped from backup and throws a file exception. ")
        '
        'cmbMBGB
        '
        Me.cmbMBGB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMBGB.FormattingEnabled = True
        Me.cmbMBGB.Items.AddRange(New Object() {"MB", "GB"})
        Me.cmbMBGB.Location = New System.Drawing.Point(191, 48)
        Me.cmbMBGB.Name = "cmbMBGB"
        Me.cmbMBGB.Size = New System.Drawing.Size(46, 21)
        Me.cmbMBGB.TabIndex = 3
        '
        'txtMaxFileSize
        '
        Me.txtMaxFileSize.Location = New System.Drawing.Point(126, 48)
        Me.txtMaxFileSize.Name = "txtMaxFileSize"
        Me.txtMaxFileSize.Size = New System.Drawing.Size(59, 20)
        Me.txtMaxFileSize.TabIndex = 2
        '
        'optMaxFileSize
        '
        Me.optMaxFileSize.AutoSize = True
        Me.optMaxFileSize.Location = New System.Drawing.Point(106, 48)
        Me.optMaxFileSize.Name = "optMaxFileSize"
        Me.optMaxFileSize.Size = New System.Drawing.Size(14, 13)
        Me.optMaxFileSize.TabIndex = 1
        Me.optMaxFileSize.TabStop = True
        Me.optMaxFileSize.UseVisualStyleBackColor = True
        '
        'optUnlimited
        '
        Me.optUnlimited.AutoSize = True
        Me.optUnlimited.Location = New System.Drawing.Point(106, 19)
        Me.optUnlimited.Name = "optUnlimited"
        Me.optUnlimited.Size = New System.Drawing.Size(68, 17)
        Me.optUnlimited.TabIndex = 0
        Me.optUnlimited.TabStop = True
        Me.optUnlimited.Text = "Unlimited"
        Me.optUnlimited.UseVisualStyleBackColor = True
        '
        'btnSaveOptions
        '
        Me.btnSaveOptions.Location = New System.Drawing.Point(153, 325)
        Me.btnSaveOptions.Name = "btnSaveOptions"
        Me.btnSaveOptions.Size = New System.Drawing.Size(76, 26)
        Me.btnSaveOptions.TabIndex = 1
        Me.btnSaveOptions.Text = "Save"
        Me.tip.SetToolTip(Me.btnSaveOptions, "Save and Close Advanced Options")
        Me.btnSaveOptions.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 110)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(145, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "FreeSpace Threshold Value: "
        Me.tip.SetToolTip(Me.Label1, "Freespace storage monitor to check if free space gets to a certain point (Temp Pa" & _
                "th Location), then cleanly close the backup and note in log.")
        '
        'cmbFreeSpaceMBGB
        '
        Me.cmbFreeSpaceMBGB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFreeSpaceMBGB.FormattingEnabled = True
        Me.cmbFreeSpaceMBGB.Items.AddRange(New Object() {"MB", "GB"})
        Me.cmbFreeSpaceMBGB.Location = New System.Drawing.Point(235, 107)
        Me.cmbFreeSpaceMBGB.Name = "cmbFreeSpaceMBGB"
        Me.cmbFreeSpaceMBGB.Size = New System.Drawing.Size(46, 21)
        Me.cmbFreeSpaceMBGB.TabIndex = 5
        '
        'txtFreeSpace
        '
        Me.txtFreeSpace.Location = New System.Drawing.Point(170, 107)
        Me.txtFreeSpace.Name = "txtFreeSpace"
        Me.txtFreeSpace.Size = New System.Drawing.Size(59, 20)
        Me.txtFreeSpace.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(17, 125)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "(Recommended: 300 MB)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(51, 151)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(106, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Enable Pause Mode:"
        Me.tip.SetToolTip(Me.Label3, "Enables 'Pause' option on the client backup progress window, to pause a running b" & _
                "ackup.")
        '
        'cmbPauseMode
        '
        Me.cmbPauseMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPauseMode.FormattingEnabled = True
        Me.cmbPauseMode.Items.AddRange(New Object() {"True", "False"})
        Me.cmbPauseMode.Location = New System.Drawing.Point(170, 143)
        Me.cmbPauseMode.Name = "cmbPauseMode"
        Me.cmbPauseMode.Size = New System.Drawing.Size(59, 21)
        Me.cmbPauseMode.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(96, 185)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Language: "
        Me.tip.SetToolTip(Me.Label5, "Sets the default language setting on the client software.")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(34, 218)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(123, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Turn ON Event Logging:"
        Me.tip.SetToolTip(Me.Label6, "Turns ON Windows Event Logging on the client. ")
        '
        'cmbEventLog
        '
        Me.cmbEventLog.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEventLog.FormattingEnabled = True
        Me.cmbEventLog.Items.AddRange(New Object() {"Yes", "No"})
        Me.cmbEventLog.Location = New System.Drawing.Point(170, 215)
        Me.cmbEventLog.Name = "cmbEventLog"
        Me.cmbEventLog.Size = New System.Drawing.Size(59, 21)
        Me.cmbEventLog.TabIndex = 13
        Me.tip.SetToolTip(Me.cmbEventLog, "Turns ON Windows Event Logging on the client. ")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtLocalBackupPath)
        Me.GroupBox2.Controls.Add(Me.chkLocalBackup)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 246)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(358, 73)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Local Backup"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Local Path:"
        '
        'txtLocalBackupPath
        '
        Me.txtLocalBackupPath.Location = New System.Drawing.Point(75, 48)
        Me.txtLocalBackupPath.Name = "txtLocalBackupPath"
        Me.txtLocalBackupPath.Size = New System.Drawing.Size(262, 20)
        Me.txtLocalBackupPath.TabIndex = 2
        '
        'chkLocalBackup
        '
        Me.chkLocalBackup.AutoSize = True
        Me.chkLocalBackup.Location = New System.Drawing.Point(75, 19)
        Me.chkLocalBackup.Name = "chkLocalBackup"
        Me.chkLocalBackup.Size = New System.Drawing.Size(128, 17)
        Me.chkLocalBackup.TabIndex = 0
        Me.chkLocalBackup.Text = "Enable Local Backup"
        Me.chkLocalBackup.UseVisualStyleBackColor = True
        '
        'cmbLanguage
        '
        Me.cmbLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLanguage.FormattingEnabled = True
        Me.cmbLanguage.Items.AddRange(New Object() {"English US", "German", "Spanish (Spanish)", "Portuguese", "Hungarian", "French (Canadian)", "Italian"})
        Me.cmbLanguage.Location = New System.Drawing.Point(170, 182)
        Me.cmbLanguage.Name = "cmbLanguage"
        Me.cmbLanguage.Size = New System.Drawing.Size(176, 21)
        Me.cmbLanguage.TabIndex = 11
        '
        'frmMoreOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(376, 363)
        Me.Controls.Add(Me.cmbEventLog)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbLanguage)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmbPauseMode)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbFreeSpaceMBGB)
        Me.Controls.Add(Me.txtFreeSpace)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnSaveOptions)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMoreOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Advanced Options"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbMBGB As System.Windows.Forms.ComboBox
    Friend WithEvents txtMaxFileSize As System.Windows.Forms.TextBox
    Friend WithEvents optMaxFileSize As System.Windows.Forms.RadioButton
    Friend WithEvents optUnlimited As System.Windows.Forms.RadioButton
    Friend WithEvents btnSaveOptions As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbFreeSpaceMBGB As System.Windows.Forms.ComboBox
    Friend WithEvents txtFreeSpace As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbPauseMode As System.Windows.Forms.ComboBox
    Friend WithEvents tip As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtLocalBackupPath As System.Windows.Forms.TextBox
    Friend WithEvents chkLocalBackup As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbEventLog As System.Windows.Forms.ComboBox
End Class
