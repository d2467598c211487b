Partial Class frmUtility
	Inherits System.Windows.Forms.Form

    Friend WithEvents VirtualExclusionsList As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnVirtualUpdate As System.Windows.Forms.Button
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents F1Help As System.Windows.Forms.HelpProvider

End Class
