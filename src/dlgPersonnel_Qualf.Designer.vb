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

        Me.cboQualificationID.Name = "cboQualificationID"
        Me.cboQualfType.Name = "cboQualfType"
        Me.txtQualfDesc.Name = "txtQualfDesc"
        Me.dtpDateTaken.Name = "dtpDateTaken"
        Me.dtpDateGranted.Name = "dtpDateGranted"
        Me.dtpRenewalDate.Name = "dtpRenewalDate"
        Me.txtVendor.Name = "txtVendor"
        Me.chkRenewable.Name = "chkRenewable"
        ' Short dates, because the save functions read the pickers back with CDate(.Text).
        Me.dtpDateTaken.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpDateGranted.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpRenewalDate.Format = System.Windows.Forms.DateTimePickerFormat.Short

        ' One labelled row per field, top to bottom.
        Dim ctlFields() As System.Windows.Forms.Control = {Me.cboQualificationID, Me.cboQualfType, Me.txtQualfDesc, Me.dtpDateTaken, Me.dtpDateGranted, Me.dtpRenewalDate, Me.txtVendor, Me.chkRenewable}
        Dim strCaptions() As String = {"Qualification ID", "Type", "Description", "Date Taken", "Date Granted", "Renewal Date", "Vendor", "Renewable"}
        For intIndex As Integer = 0 To ctlFields.Length - 1
            Dim lblField As New System.Windows.Forms.Label()
            lblField.Text = strCaptions(intIndex)
            lblField.SetBounds(8, 11 + intIndex * 28, 95, 16)
            ctlFields(intIndex).SetBounds(108, 8 + intIndex * 28, 250, 21)
            ctlFields(intIndex).TabIndex = intIndex
            Me.Controls.Add(lblField)
            Me.Controls.Add(ctlFields(intIndex))
        Next

        Me.cmdSave.Enabled = False
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.SetBounds(174, 240, 86, 31)
        Me.cmdSave.TabIndex = 8
        Me.cmdSave.Text = "&Save"
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.SetBounds(272, 240, 86, 31)
        Me.cmdCancel.TabIndex = 9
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
