Partial Class frmQuote
    Inherits System.Windows.Forms.Form

End Class
