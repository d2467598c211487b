Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmBuildOptions
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Friend WithEvents lblChoose As System.Windows.Forms.Label
	Friend WithEvents btnSingleExe As System.Windows.Forms.Button
	Friend WithEvents btnDisk As System.Windows.Forms.Button
	Friend WithEvents btnCancel As System.Windows.Forms.Button
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lblChoose = New System.Windows.Forms.Label
		Me.btnSingleExe = New System.Windows.Forms.Button
		Me.btnDisk = New System.Windows.Forms.Button
		Me.btnCancel = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'lblChoose
		'
		Me.lblChoose.Location = New System.Drawing.Point(12, 12)
		Me.lblChoose.Name = "lblChoose"
		Me.lblChoose.Size = New System.Drawing.Size(260, 20)
		Me.lblChoose.TabIndex = 0
		Me.lblChoose.Text = "Select the type of client installer to build:"
		'
		'btnSingleExe
		'
		Me.btnSingleExe.Location = New System.Drawing.Point(40, 40)
		Me.btnSingleExe.Name = "btnSingleExe"
		Me.btnSingleExe.Size = New System.Drawing.Size(200, 28)
		Me.btnSingleExe.TabIndex = 1
		Me.btnSingleExe.Text = "Single .EXE Installer File"
		Me.btnSingleExe.UseVisualStyleBackColor = True
		'
		'btnDisk
		'
		Me.btnDisk.Location = New System.Drawing.Point(40, 76)
		Me.btnDisk.Name = "btnDisk"
		Me.btnDisk.Size = New System.Drawing.Size(200, 28)
		Me.btnDisk.TabIndex = 2
		Me.btnDisk.Text = "Disk Installer"
		Me.btnDisk.UseVisualStyleBackColor = True
		'
		'btnCancel
		'
		Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnCancel.Location = New System.Drawing.Point(100, 116)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(80, 24)
		Me.btnCancel.TabIndex = 3
		Me.btnCancel.Text = "Cancel"
		Me.btnCancel.UseVisualStyleBackColor = True
		'
		'frmBuildOptions
		'
		Me.AcceptButton = Me.btnSingleExe
		Me.CancelButton = Me.btnCancel
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(284, 152)
		Me.Controls.Add(Me.btnCancel)
		Me.Controls.Add(Me.btnDisk)
		Me.Controls.Add(Me.btnSingleExe)
		Me.Controls.Add(Me.lblChoose)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmBuildOptions"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Build Client Installer"
		Me.ResumeLayout(False)
	End Sub
#End Region
End Class
