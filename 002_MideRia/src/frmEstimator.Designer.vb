<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEstimator
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCaption As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLogoPath As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btnBuildEstimator As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnRunViewMode As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtExeName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Browse As System.Windows.Forms.Button
    Friend WithEvents txtDestination As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtIconPath As System.Windows.Forms.TextBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents IconFileBrowse As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog

	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEstimator))
		Me.Label1 = New System.Windows.Forms.Label()
		Me.txtCaption = New System.Windows.Forms.TextBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.txtLogoPath = New System.Windows.Forms.TextBox()
		Me.Button1 = New System.Windows.Forms.Button()
		Me.Button2 = New System.Windows.Forms.Button()
		Me.btnBuildEstimator = New System.Windows.Forms.Button()
		Me.Button4 = New System.Windows.Forms.Button()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.btnRunViewMode = New System.Windows.Forms.Button()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.Browse = New System.Windows.Forms.Button()
		Me.txtDestination = New System.Windows.Forms.TextBox()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.txtExeName = New System.Windows.Forms.TextBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.txtIconPath = New System.Windows.Forms.TextBox()
		Me.Button6 = New System.Windows.Forms.Button()
		Me.Button7 = New System.Windows.Forms.Button()
		Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
		Me.IconFileBrowse = New System.Windows.Forms.OpenFileDialog()
		Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.GroupBox1.SuspendLayout()
		Me.SuspendLayout()
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(10, 32)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(121, 13)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Estimator Form Caption: "
		Me.ToolTip1.SetToolTip(Me.Label1, "Replace the caption on the form. ")
		'
		'txtCaption
		'
		Me.txtCaption.Location = New System.Drawing.Point(155, 29)
		Me.txtCaption.Name = "txtCaption"
		Me.txtCaption.Size = New System.Drawing.Size(319, 20)
		Me.txtCaption.TabIndex = 1
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(10, 82)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(80, 13)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "Replace Logo: "
		Me.ToolTip1.SetToolTip(Me.Label2, "Replace the log on the form with your customized logo. ")
		'
		'txtLogoPath
		'
		Me.txtLogoPath.Location = New System.Drawing.Point(156, 79)
		Me.txtLogoPath.Name = "txtLogoPath"
		Me.txtLogoPath.Size = New System.Drawing.Size(317, 20)
		Me.txtLogoPath.TabIndex = 3
		'
		'Button1
		'
		Me.Button1.Location = New System.Drawing.Point(346, 103)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(62, 23)
		Me.Button1.TabIndex = 4
		Me.Button1.Text = "Preview"
		Me.ToolTip1.SetToolTip(Me.Button1, "Preview the current logo.")
		Me.Button1.UseVisualStyleBackColor = True
		'
		'Button2
		'
		Me.Button2.Location = New System.Drawing.Point(414, 103)
		Me.Button2.Name = "Button2"
		Me.Button2.Size = New System.Drawing.Size(60, 23)
		Me.Button2.TabIndex = 5
		Me.Button2.Text = "Replace"
		Me.ToolTip1.SetToolTip(Me.Button2, "Click to select your customzied logo. This replaces the default logo (logo.bmp) with your customized one. Make sure the filename is the same.")
		Me.Button2.UseVisualStyleBackColor = True
		'
		'btnBuildEstimator
		'
		Me.btnBuildEstimator.Location = New System.Drawing.Point(171, 93)
		Me.btnBuildEstimator.Name = "btnBuildEstimator"
		Me.btnBuildEstimator.Size = New System.Drawing.Size(97, 23)
		Me.btnBuildEstimator.TabIndex = 6
		Me.btnBuildEstimator.Text = "Build Estimator"
		Me.ToolTip1.SetToolTip(Me.btnBuildEstimator, "Click to build self-extracting executable for the Estimator.")
		Me.btnBuildEstimator.UseVisualStyleBackColor = True
		'
		'Button4
		'
		Me.Button4.Location = New System.Drawing.Point(382, 451)
		Me.Button4.Name = "Button4"
		Me.Button4.Size = New System.Drawing.Size(97, 23)
		Me.Button4.TabIndex = 7
		Me.Button4.Text = "Close"
		Me.Button4.UseVisualStyleBackColor = True
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(7, 248)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(144, 13)
		Me.Label3.TabIndex = 8
		Me.Label3.Text = "View/Edit Estimator Options: "
		'
		'btnRunViewMode
		'
		Me.btnRunViewMode.Location = New System.Drawing.Point(160, 243)
		Me.btnRunViewMode.Name = "btnRunViewMode"
		Me.btnRunViewMode.Size = New System.Drawing.Size(214, 23)
		Me.btnRunViewMode.TabIndex = 9
		Me.btnRunViewMode.Text = "Click to View/Change Estimator Options"
		Me.ToolTip1.SetToolTip(Me.btnRunViewMode, "Run the estimator in Edit Mode. This allows you to pre-set the scanning options, wildcard includes/excludes and other options for the Estimator.")
		Me.btnRunViewMode.UseVisualStyleBackColor = True
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.Browse)
		Me.GroupBox1.Controls.Add(Me.txtDestination)
		Me.GroupBox1.Controls.Add(Me.Label5)
		Me.GroupBox1.Controls.Add(Me.txtExeName)
		Me.GroupBox1.Controls.Add(Me.Label4)
		Me.GroupBox1.Controls.Add(Me.btnBuildEstimator)
		Me.GroupBox1.Location = New System.Drawing.Point(12, 311)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(467, 124)
		Me.GroupBox1.TabIndex = 10
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Make Self-Extracting Executable"
		'
		'Browse
		'
		Me.Browse.Location = New System.Drawing.Point(395, 57)
		Me.Browse.Name = "Browse"
		Me.Browse.Size = New System.Drawing.Size(61, 23)
		Me.Browse.TabIndex = 11
		Me.Browse.Text = "Browse"
		Me.Browse.UseVisualStyleBackColor = True
		'
		'txtDestination
		'
		Me.txtDestination.Location = New System.Drawing.Point(129, 56)
		Me.txtDestination.Name = "txtDestination"
		Me.txtDestination.Size = New System.Drawing.Size(260, 20)
		Me.txtDestination.TabIndex = 10
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Location = New System.Drawing.Point(25, 56)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(98, 13)
		Me.Label5.TabIndex = 9
		Me.Label5.Text = "Destination Folder: "
		'
		'txtExeName
		'
		Me.txtExeName.Location = New System.Drawing.Point(129, 24)
		Me.txtExeName.Name = "txtExeName"
		Me.txtExeName.Size = New System.Drawing.Size(213, 20)
		Me.txtExeName.TabIndex = 8
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Location = New System.Drawing.Point(25, 27)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(79, 13)
		Me.Label4.TabIndex = 7
		Me.Label4.Text = "EXE Filename: "
		Me.ToolTip1.SetToolTip(Me.Label4, "Self-extracting Executable Filename")
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.Location = New System.Drawing.Point(15, 151)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(103, 13)
		Me.Label6.TabIndex = 11
		Me.Label6.Text = "Customize Exe Icon:"
		Me.ToolTip1.SetToolTip(Me.Label6, "Customize the executable's icon")
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.Location = New System.Drawing.Point(11, 169)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(119, 13)
		Me.Label7.TabIndex = 12
		Me.Label7.Text = "(32x32 ico file required) "
		'
		'txtIconPath
		'
		Me.txtIconPath.Location = New System.Drawing.Point(160, 151)
		Me.txtIconPath.Name = "txtIconPath"
		Me.txtIconPath.Size = New System.Drawing.Size(194, 20)
		Me.txtIconPath.TabIndex = 13
		'
		'Button6
		'
		Me.Button6.Location = New System.Drawing.Point(360, 151)
		Me.Button6.Name = "Button6"
		Me.Button6.Size = New System.Drawing.Size(92, 23)
		Me.Button6.TabIndex = 14
		Me.Button6.Text = "Browse Icon file"
		Me.ToolTip1.SetToolTip(Me.Button6, "Browse and select your customized 32 x 32 .ico file. ")
		Me.Button6.UseVisualStyleBackColor = True
		'
		'Button7
		'
		Me.Button7.Location = New System.Drawing.Point(163, 176)
		Me.Button7.Name = "Button7"
		Me.Button7.Size = New System.Drawing.Size(117, 23)
		Me.Button7.TabIndex = 15
		Me.Button7.Text = "Change EXE Icon"
		Me.ToolTip1.SetToolTip(Me.Button7, "Changes the executable's icon with your customized icon.")
		Me.Button7.UseVisualStyleBackColor = True
		'
		'OpenFileDialog1
		'
		Me.OpenFileDialog1.FileName = "OpenFileDialog1"
		Me.OpenFileDialog1.Filter = "Bitmap Files |*.bmp"
		'
		'IconFileBrowse
		'
		Me.IconFileBrowse.Filter = "Icon Files|*.ico"
		'
		'frmEstimator
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(491, 488)
		Me.Controls.Add(Me.Button7)
		Me.Controls.Add(Me.Button6)
		Me.Controls.Add(Me.txtIconPath)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.btnRunViewMode)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Button4)
		Me.Controls.Add(Me.Button2)
		Me.Controls.Add(Me.Button1)
		Me.Controls.Add(Me.txtLogoPath)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.txtCaption)
		Me.Controls.Add(Me.Label1)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.Name = "frmEstimator"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Customize and Build Estimator"
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
