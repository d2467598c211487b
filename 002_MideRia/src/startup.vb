Partial Public Class startup
    Inherits System.Windows.Forms.Form

End Class
