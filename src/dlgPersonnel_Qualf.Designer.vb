Partial Class dlgPersonnel_Qualf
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
    Friend WithEvents cboQualificationID As System.Windows.Forms.ComboBox
    Friend WithEvents cboQualfType As System.Windows.Forms.ComboBox
    Friend WithEvents txtQualfDesc As System.Windows.Forms.TextBox
    Friend WithEvents dtpDateTaken As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDateGranted As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpRenewalDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtVendor As System.Windows.Forms.TextBox
    Friend WithEvents chkRenewable As System.Windows.Forms.CheckBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cboQualificationID = New System.Windows.Forms.ComboBox()
        Me.cboQualfType = New System.Windows.Forms.ComboBox()
        Me.txtQualfDesc = New System.Windows.Forms.TextBox()
        Me.dtpDateTaken = New System.Windows.Forms.DateTimePicker()
        Me.dtpDateGranted = New System.Windows.Forms.DateTimePicker()
        Me.dtpRenewalDate = New System.Windows.Forms.DateTimePicker()
        Me.txtVendor = New System.Windows.Forms.TextBox()
        Me.chkRenewable = New System.Windows.Forms.CheckBox()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()

        ' Short dates, because the save functions read the pickers back with CDate(.Text).
        Me.dtpDateTaken.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpDateGranted.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpRenewalDate.Format = System.Windows.Forms.DateTimePickerFormat.Short

        ' One labelled row per field, top to bottom.
        Call AddLabelledField(Me, "Qualification ID", Me.cboQualificationID, "cboQualificationID", 8, 250)
        Call AddLabelledField(Me, "Type", Me.cboQualfType, "cboQualfType", 36, 250)
        Call AddLabelledField(Me, "Description", Me.txtQualfDesc, "txtQualfDesc", 64, 250)
        Call AddLabelledField(Me, "Date Taken", Me.dtpDateTaken, "dtpDateTaken", 92, 250)
        Call AddLabelledField(Me, "Date Granted", Me.dtpDateGranted, "dtpDateGranted", 120, 250)
        Call AddLabelledField(Me, "Renewal Date", Me.dtpRenewalDate, "dtpRenewalDate", 148, 250)
        Call AddLabelledField(Me, "Vendor", Me.txtVendor, "txtVendor", 176, 250)
        Call AddLabelledField(Me, "Renewable", Me.chkRenewable, "chkRenewable", 204, 250)

        Me.cmdSave.Enabled = False
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.SetBounds(174, 240, 86, 31)
        Me.cmdSave.TabIndex = 20
        Me.cmdSave.Text = "&Save"
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.SetBounds(272, 240, 86, 31)
        Me.cmdCancel.TabIndex = 21
        Me.cmdCancel.Text = "&Cancel"
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdCancel)

        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(368, 280)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgPersonnel_Qualf"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Qualification Details"
        Me.ResumeLayout(False)

    End Sub

End Class
