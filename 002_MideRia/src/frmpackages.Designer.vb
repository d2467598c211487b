Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmpackages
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
	Friend WithEvents chkPackage1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPackage2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPackage3 As System.Windows.Forms.CheckBox
	Friend WithEvents Button1 As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmpackages))
        Me.chkPackage1 = New System.Windows.Forms.CheckBox
        Me.chkPackage2 = New System.Windows.Forms.CheckBox
        Me.chkPackage3 = New System.Windows.Forms.CheckBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'chkPackage1
        '
        Me.chkPackage1.AutoSize = True
        Me.chkPackage1.Checked = True
        Me.chkPackage1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPackage1.Location = New System.Drawing.Point(31, 34)
        Me.chkPackage1.Name = "chkPackage1"
        Me.chkPackage1.Size = New System.Drawing.Size(102, 17)
        Me.chkPackage1.TabIndex = 0
        Me.chkPackage1.Text = "Personal Edition"
        Me.chkPackage1.UseVisualStyleBackColor = True
        '
        'chkPackage2
        '
        Me.chkPackage2.AutoSize = True
        Me.chkPackage2.Checked = True
        Me.chkPackage2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPackage2.Location = New System.Drawing.Point(31, 68)
        Me.chkPackage2.Name = "chkPackage2"
        Me.chkPackage2.Size = New System.Drawing.Size(101, 17)
        Me.chkPackage2.TabIndex = 1
        Me.chkPackage2.Text = "Desktop Edition"
        Me.chkPackage2.UseVisualStyleBackColor = True
        '
        'chkPackage3
        '
        Me.chkPackage3.AutoSize = True
        Me.chkPackage3.Checked = True
        Me.chkPackage3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPackage3.Location = New System.Drawing.Point(31, 104)
        Me.chkPackage3.Name = "chkPackage3"
        Me.chkPackage3.Size = New System.Drawing.Size(92, 17)
        Me.chkPackage3.TabIndex = 2
        Me.chkPackage3.Text = "Server Edition"
        Me.chkPackage3.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(64, 150)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(69, 24)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Save"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frmpackages
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(196, 182)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.chkPackage3)
        Me.Controls.Add(Me.chkPackage2)
        Me.Controls.Add(Me.chkPackage1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmpackages"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Build Editions"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
