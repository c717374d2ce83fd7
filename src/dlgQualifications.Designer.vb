Partial Class dlgQualifications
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
    Friend WithEvents lvwQualifications As System.Windows.Forms.ListView
    Friend WithEvents colQualfID As System.Windows.Forms.ColumnHeader
    Friend WithEvents colQualfType As System.Windows.Forms.ColumnHeader
    Friend WithEvents colQualfDesc As System.Windows.Forms.ColumnHeader
    Friend WithEvents colVendor As System.Windows.Forms.ColumnHeader
    Friend WithEvents colRenewable As System.Windows.Forms.ColumnHeader
    Friend WithEvents colRenewPeriod As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblQualfID As System.Windows.Forms.Label
    Friend WithEvents txtQualfID As System.Windows.Forms.TextBox
    Friend WithEvents lblQualfType As System.Windows.Forms.Label
    Friend WithEvents cboQualfType As System.Windows.Forms.ComboBox
    Friend WithEvents lblQualfDesc As System.Windows.Forms.Label
    Friend WithEvents txtQualfDesc As System.Windows.Forms.TextBox
    Friend WithEvents lblVendor As System.Windows.Forms.Label
    Friend WithEvents cboVendor As System.Windows.Forms.ComboBox
    Friend WithEvents chkRenewable As System.Windows.Forms.CheckBox
    Friend WithEvents lblRenewPeriod As System.Windows.Forms.Label
    Friend WithEvents cboRenewPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents cmdNew As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Controls are placed by code: the list on top, one label and field per row below it, and
    'the buttons along the bottom.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lvwQualifications = New System.Windows.Forms.ListView()
        Me.colQualfID = New System.Windows.Forms.ColumnHeader()
        Me.colQualfType = New System.Windows.Forms.ColumnHeader()
        Me.colQualfDesc = New System.Windows.Forms.ColumnHeader()
        Me.colVendor = New System.Windows.Forms.ColumnHeader()
        Me.colRenewable = New System.Windows.Forms.ColumnHeader()
        Me.colRenewPeriod = New System.Windows.Forms.ColumnHeader()
        Me.lblQualfID = New System.Windows.Forms.Label()
        Me.txtQualfID = New System.Windows.Forms.TextBox()
        Me.lblQualfType = New System.Windows.Forms.Label()
        Me.cboQualfType = New System.Windows.Forms.ComboBox()
        Me.lblQualfDesc = New System.Windows.Forms.Label()
        Me.txtQualfDesc = New System.Windows.Forms.TextBox()
        Me.lblVendor = New System.Windows.Forms.Label()
        Me.cboVendor = New System.Windows.Forms.ComboBox()
        Me.chkRenewable = New System.Windows.Forms.CheckBox()
        Me.lblRenewPeriod = New System.Windows.Forms.Label()
        Me.cboRenewPeriod = New System.Windows.Forms.ComboBox()
        Me.cmdNew = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lvwQualifications
        '
        Me.colQualfID.Text = "Qualification ID"
        Me.colQualfID.Width = 95
        Me.colQualfType.Text = "Type"
        Me.colQualfType.Width = 90
        Me.colQualfDesc.Text = "Description"
        Me.colQualfDesc.Width = 140
        Me.colVendor.Text = "Vendor"
        Me.colVendor.Width = 90
        Me.colRenewable.Text = "Renewable"
        Me.colRenewable.Width = 65
        Me.colRenewPeriod.Text = "Renew Period"
        Me.colRenewPeriod.Width = 60
        Me.lvwQualifications.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colQualfID, Me.colQualfType, Me.colQualfDesc, Me.colVendor, Me.colRenewable, Me.colRenewPeriod})
        Me.lvwQualifications.FullRowSelect = True
        Me.lvwQualifications.GridLines = True
        Me.lvwQualifications.HideSelection = False
        Me.lvwQualifications.MultiSelect = False
        Me.lvwQualifications.Location = New System.Drawing.Point(8, 8)
        Me.lvwQualifications.Name = "lvwQualifications"
        Me.lvwQualifications.Size = New System.Drawing.Size(544, 180)
        Me.lvwQualifications.TabIndex = 0
        Me.lvwQualifications.View = System.Windows.Forms.View.Details
        '
        'Labels and fields
        '
        SetLabel(Me.lblQualfID, "lblQualfID", "Qualification ID", 8, 199)
        Me.txtQualfID.Location = New System.Drawing.Point(120, 196)
        Me.txtQualfID.Name = "txtQualfID"
        Me.txtQualfID.Size = New System.Drawing.Size(150, 21)
        Me.txtQualfID.TabIndex = 1
        SetLabel(Me.lblQualfType, "lblQualfType", "Type", 8, 225)
        Me.cboQualfType.Location = New System.Drawing.Point(120, 222)
        Me.cboQualfType.Name = "cboQualfType"
        Me.cboQualfType.Size = New System.Drawing.Size(200, 21)
        Me.cboQualfType.TabIndex = 2
        SetLabel(Me.lblQualfDesc, "lblQualfDesc", "Description", 8, 251)
        Me.txtQualfDesc.Location = New System.Drawing.Point(120, 248)
        Me.txtQualfDesc.Name = "txtQualfDesc"
        Me.txtQualfDesc.Size = New System.Drawing.Size(432, 21)
        Me.txtQualfDesc.TabIndex = 3
        SetLabel(Me.lblVendor, "lblVendor", "Vendor", 8, 277)
        Me.cboVendor.Location = New System.Drawing.Point(120, 274)
        Me.cboVendor.Name = "cboVendor"
        Me.cboVendor.Size = New System.Drawing.Size(200, 21)
        Me.cboVendor.TabIndex = 4
        Me.chkRenewable.Location = New System.Drawing.Point(120, 300)
        Me.chkRenewable.Name = "chkRenewable"
        Me.chkRenewable.Size = New System.Drawing.Size(100, 21)
        Me.chkRenewable.TabIndex = 5
        Me.chkRenewable.Text = "Renewable"
        SetLabel(Me.lblRenewPeriod, "lblRenewPeriod", "Renew period (months)", 250, 303)
        Me.lblRenewPeriod.Size = New System.Drawing.Size(130, 16)
        ' Written unquoted into RENEW_PERIOD, so the list offers numbers only.
        Me.cboRenewPeriod.Items.AddRange(New Object() {"6", "12", "24", "36"})
        Me.cboRenewPeriod.Location = New System.Drawing.Point(384, 300)
        Me.cboRenewPeriod.Name = "cboRenewPeriod"
        Me.cboRenewPeriod.Size = New System.Drawing.Size(80, 21)
        Me.cboRenewPeriod.TabIndex = 6
        '
        'Buttons
        '
        SetButton(Me.cmdNew, "cmdNew", "&New", 8, 7)
        SetButton(Me.cmdSave, "cmdSave", "&Save", 102, 8)
        SetButton(Me.cmdDelete, "cmdDelete", "&Delete", 196, 9)
        SetButton(Me.cmdClose, "cmdClose", "&Close", 466, 10)
        '
        'dlgQualifications
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(560, 378)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lvwQualifications, Me.lblQualfID, Me.txtQualfID, _
            Me.lblQualfType, Me.cboQualfType, Me.lblQualfDesc, Me.txtQualfDesc, Me.lblVendor, Me.cboVendor, _
            Me.chkRenewable, Me.lblRenewPeriod, Me.cboRenewPeriod, Me.cmdNew, Me.cmdSave, Me.cmdDelete, Me.cmdClose})
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgQualifications"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Qualifications"
        Me.ResumeLayout(False)

    End Sub

    Private Sub SetLabel(ByVal lblTarget As System.Windows.Forms.Label, ByVal strName As String, ByVal strText As String, ByVal intX As Integer, ByVal intY As Integer)
        lblTarget.Location = New System.Drawing.Point(intX, intY)
        lblTarget.Name = strName
        lblTarget.Size = New System.Drawing.Size(108, 16)
        lblTarget.Text = strText
    End Sub

    Private Sub SetButton(ByVal cmdTarget As System.Windows.Forms.Button, ByVal strName As String, ByVal strText As String, ByVal intX As Integer, ByVal intTabIndex As Integer)
        cmdTarget.Location = New System.Drawing.Point(intX, 338)
        cmdTarget.Name = strName
        cmdTarget.Size = New System.Drawing.Size(86, 31)
        cmdTarget.TabIndex = intTabIndex
        cmdTarget.Text = strText
    End Sub

End Class
