Partial Class frmPersonnel
    Inherits System.Windows.Forms.Form

    Friend WithEvents rbCasual As System.Windows.Forms.RadioButton
    Friend WithEvents lblHoursAvailable As System.Windows.Forms.Label
    Friend WithEvents lblHoursAssumption As System.Windows.Forms.Label
    Friend WithEvents txtNoOfAbsHours As System.Windows.Forms.TextBox
    Friend WithEvents clmNoOfHours As System.Windows.Forms.ColumnHeader
End Class
