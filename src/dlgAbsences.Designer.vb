Partial Class dlgAbsences
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents cboAbsenceType As System.Windows.Forms.ComboBox
    Friend WithEvents txtNoOfHours As System.Windows.Forms.TextBox
    Friend WithEvents dtpDateTaken As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtReason As System.Windows.Forms.TextBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cboAbsenceType = New System.Windows.Forms.ComboBox()
        Me.txtNoOfHours = New System.Windows.Forms.TextBox()
        Me.dtpDateTaken = New System.Windows.Forms.DateTimePicker()
        Me.txtReason = New System.Windows.Forms.TextBox()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()

        ' Short dates, because the save functions read the picker back with CDate(.Text).
        Me.dtpDateTaken.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.txtReason.Multiline = True
        Me.txtReason.ScrollBars = System.Windows.Forms.ScrollBars.Vertical

        ' One labelled row per field, top to bottom.
        Call AddLabelledField(Me, "Absence Type", Me.cboAbsenceType, "cboAbsenceType", 8, 250)
        Call AddLabelledField(Me, "No. of Hours", Me.txtNoOfHours, "txtNoOfHours", 36, 250)
        Call AddLabelledField(Me, "Date Taken", Me.dtpDateTaken, "dtpDateTaken", 64, 250)
        Call AddLabelledField(Me, "Reason", Me.txtReason, "txtReason", 92, 250)
        Me.txtReason.Height = 80

        Me.cmdSave.Enabled = False
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.SetBounds(174, 180, 86, 31)
        Me.cmdSave.TabIndex = 20
        Me.cmdSave.Text = "&Save"
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.SetBounds(272, 180, 86, 31)
        Me.cmdCancel.TabIndex = 21
        Me.cmdCancel.Text = "&Cancel"
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdCancel)

        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(368, 220)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgAbsences"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Absence Details"
        Me.ResumeLayout(False)

    End Sub

End Class
