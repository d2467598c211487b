Partial Public Class frmUtility
    Inherits System.Windows.Forms.Form
#Region "$--- Declrations Section ---$"

    
#End Region

End Class
