<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTechInfo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTechInfo))
        Me.rtbTechInfo = New System.Windows.Forms.RichTextBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnUndoChanges = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btnChangeImage = New System.Windows.Forms.Button
        Me.btnIcon2 = New System.Windows.Forms.Button
        Me.btnIcon1 = New System.Windows.Forms.Button
        Me.btnBackground = New System.Windows.Forms.Button
        Me.btnLogo = New System.Windows.Forms.Button
        Me.txtIcon2 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtIcon1 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtBackground = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtLogo = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.OpenFileDlg = New System.Windows.Forms.OpenFileDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'rtbTechInfo
        '
        Me.rtbTechInfo.Location = New System.Drawing.Point(6, 19)
        Me.rtbTechInfo.Name = "rtbTechInfo"
        Me.rtbTechInfo.Size = New System.Drawing.Size(454, 242)
        Me.rtbTechInfo.TabIndex = 0
        Me.rtbTechInfo.Text = ""
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(240, 267)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(106, 23)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "&Save Help Desk"
        Me.ToolTip1.SetToolTip(Me.btnSave, "Click to Save changes.")
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rtbTechInfo)
        Me.GroupBox1.Controls.Add(Me.btnUndoChanges)
        Me.GroupBox1.Controls.Add(Me.btnSave)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(466, 298)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Help Desk"
        '
        'btnUndoChanges
        '
        Me.btnUndoChanges.Location = New System.Drawing.Point(352, 267)
        Me.btnUndoChanges.Name = "btnUndoChanges"
        Me.btnUndoChanges.Size = New System.Drawing.Size(106, 23)
        Me.btnUndoChanges.TabIndex = 1
        Me.btnUndoChanges.Text = "&Undo Changes"
        Me.ToolTip1.SetToolTip(Me.btnUndoChanges, "Click to Undo changes.")
        Me.btnUndoChanges.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnChangeImage)
        Me.GroupBox4.Controls.Add(Me.btnIcon2)
        Me.GroupBox4.Controls.Add(Me.btnIcon1)
        Me.GroupBox4.Controls.Add(Me.btnBackground)
        Me.GroupBox4.Controls.Add(Me.btnLogo)
        Me.GroupBox4.Controls.Add(Me.txtIcon2)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.txtIcon1)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.txtBackground)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.txtLogo)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 307)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(462, 145)
        Me.GroupBox4.TabIndex = 10
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Customize Graphics"
        '
        'btnChangeImage
        '
        Me.btnChangeImage.Location = New System.Drawing.Point(346, 113)
        Me.btnChangeImage.Name = "btnChangeImage"
        Me.btnChangeImage.Size = New System.Drawing.Size(106, 23)
        Me.btnChangeImage.TabIndex = 14
        Me.btnChangeImage.Text = "&Change Image"
        Me.ToolTip1.SetToolTip(Me.btnChangeImage, "Click to make changes to Graphics.")
        Me.btnChangeImage.UseVisualStyleBackColor = True
        '
        'btnIcon2
        '
        Me.btnIcon2.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.btnIcon2.Location = New System.Drawing.Point(422, 85)
        Me.btnIcon2.Name = "btnIcon2"
        Me.btnIcon2.Size = New System.Drawing.Size(30, 22)
        Me.btnIcon2.TabIndex = 13
        Me.btnIcon2.Text = "..."
        Me.btnIcon2.UseVisualStyleBackColor = True
        '
        'btnIcon1
        '
        Me.btnIcon1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.btnIcon1.Location = New System.Drawing.Point(422, 63)
        Me.btnIcon1.Name = "btnIcon1"
        Me.btnIcon1.Size = New System.Drawing.Size(30, 22)
        Me.btnIcon1.TabIndex = 13
        Me.btnIcon1.Text = "..."
        Me.btnIcon1.UseVisualStyleBackColor = True
        '
        'btnBackground
        '
        Me.btnBackground.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.btnBackground.Location = New System.Drawing.Point(422, 40)
        Me.btnBackground.Name = "btnBackground"
        Me.btnBackground.Size = New System.Drawing.Size(30, 22)
        Me.btnBackground.TabIndex = 13
        Me.btnBackground.Text = "..."
        Me.btnBackground.UseVisualStyleBackColor = True
        '
        'btnLogo
        '
        Me.btnLogo.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.btnLogo.Location = New System.Drawing.Point(422, 16)
        Me.btnLogo.Name = "btnLogo"
        Me.btnLogo.Size = New System.Drawing.Size(30, 22)
        Me.btnLogo.TabIndex = 13
        Me.btnLogo.Text = "..."
        Me.btnLogo.UseVisualStyleBackColor = True
        '
        'txtIcon2
        '
        Me.txtIcon2.Location = New System.Drawing.Point(101, 87)
        Me.txtIcon2.MaxLength = 40
        Me.txtIcon2.Name = "txtIcon2"
        Me.txtIcon2.Size = New System.Drawing.Size(315, 20)
        Me.txtIcon2.TabIndex = 12
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(16, 91)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(75, 13)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Custom Icon 2"
        Me.ToolTip1.SetToolTip(Me.Label11, "System Tray Icon when connected to Repeater (32 x 32 pixels)")
        '
        'txtIcon1
        '
        Me.txtIcon1.Location = New System.Drawing.Point(101, 63)
        Me.txtIcon1.MaxLength = 40
        Me.txtIcon1.Name = "txtIcon1"
        Me.txtIcon1.Size = New System.Drawing.Size(315, 20)
        Me.txtIcon1.TabIndex = 12
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(16, 67)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(75, 13)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "Custom Icon 1"
        Me.ToolTip1.SetToolTip(Me.Label10, "System Tray Icon (32 x 32 pixels)")
        '
        'txtBackground
        '
        Me.txtBackground.Location = New System.Drawing.Point(101, 40)
        Me.txtBackground.MaxLength = 40
        Me.txtBackground.Name = "txtBackground"
        Me.txtBackground.Size = New System.Drawing.Size(315, 20)
        Me.txtBackground.TabIndex = 12
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(16, 44)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Background"
        Me.ToolTip1.SetToolTip(Me.Label9, "Background Image on the form (BMP format)")
        '
        'txtLogo
        '
        Me.txtLogo.Location = New System.Drawing.Point(101, 17)
        Me.txtLogo.MaxLength = 40
        Me.txtLogo.Name = "txtLogo"
        Me.txtLogo.Size = New System.Drawing.Size(315, 20)
        Me.txtLogo.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(16, 21)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Logo"
        Me.ToolTip1.SetToolTip(Me.Label6, "Logo on the form (BMP format)")
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(354, 458)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(106, 23)
        Me.btnClose.TabIndex = 15
        Me.btnClose.Text = "Cl&ose"
        Me.ToolTip1.SetToolTip(Me.btnClose, "Close")
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'OpenFileDlg
        '
        Me.OpenFileDlg.FileName = "OpenFileDialog1"
        '
        'frmTechInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(478, 490)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmTechInfo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Customize Help Desk"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rtbTechInfo As System.Windows.Forms.RichTextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnUndoChanges As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnChangeImage As System.Windows.Forms.Button
    Friend WithEvents btnIcon2 As System.Windows.Forms.Button
    Friend WithEvents btnIcon1 As System.Windows.Forms.Button
    Friend WithEvents btnBackground As System.Windows.Forms.Button
    Friend WithEvents btnLogo As System.Windows.Forms.Button
    Friend WithEvents txtIcon2 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtIcon1 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtBackground As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtLogo As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents OpenFileDlg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
