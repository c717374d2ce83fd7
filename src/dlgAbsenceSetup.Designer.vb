Partial Class dlgAbsenceSetup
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
    Friend WithEvents lvwAbsenceTypes As System.Windows.Forms.ListView
    Friend WithEvents colAbsenceType As System.Windows.Forms.ColumnHeader
    Friend WithEvents colAbsenceRate As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblAbsenceType As System.Windows.Forms.Label
    Friend WithEvents txtAbsenceType As System.Windows.Forms.TextBox
    Friend WithEvents lblAbsenceRate As System.Windows.Forms.Label
    Friend WithEvents txtAbsenceRate As System.Windows.Forms.TextBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdRemove As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Controls are placed by code: the list on top, the two fields below it, then the buttons.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lvwAbsenceTypes = New System.Windows.Forms.ListView()
        Me.colAbsenceType = New System.Windows.Forms.ColumnHeader()
        Me.colAbsenceRate = New System.Windows.Forms.ColumnHeader()
        Me.lblAbsenceType = New System.Windows.Forms.Label()
        Me.txtAbsenceType = New System.Windows.Forms.TextBox()
        Me.lblAbsenceRate = New System.Windows.Forms.Label()
        Me.txtAbsenceRate = New System.Windows.Forms.TextBox()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdRemove = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lvwAbsenceTypes
        '
        Me.colAbsenceType.Text = "Absence Type"
        Me.colAbsenceType.Width = 180
        Me.colAbsenceRate.Text = "Accrual Rate"
        Me.colAbsenceRate.Width = 110
        Me.lvwAbsenceTypes.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colAbsenceType, Me.colAbsenceRate})
        Me.lvwAbsenceTypes.FullRowSelect = True
        Me.lvwAbsenceTypes.GridLines = True
        Me.lvwAbsenceTypes.HideSelection = False
        Me.lvwAbsenceTypes.MultiSelect = False
        Me.lvwAbsenceTypes.Location = New System.Drawing.Point(8, 8)
        Me.lvwAbsenceTypes.Name = "lvwAbsenceTypes"
        Me.lvwAbsenceTypes.Size = New System.Drawing.Size(296, 170)
        Me.lvwAbsenceTypes.TabIndex = 0
        Me.lvwAbsenceTypes.View = System.Windows.Forms.View.Details
        '
        'lblAbsenceType / txtAbsenceType
        '
        Me.lblAbsenceType.Location = New System.Drawing.Point(8, 189)
        Me.lblAbsenceType.Name = "lblAbsenceType"
        Me.lblAbsenceType.Size = New System.Drawing.Size(130, 16)
        Me.lblAbsenceType.Text = "Absence type"
        ' SETTINGS_NAME holds 100 characters, "_ABSRATE" included.
        Me.txtAbsenceType.Location = New System.Drawing.Point(144, 186)
        Me.txtAbsenceType.MaxLength = 92
        Me.txtAbsenceType.Name = "txtAbsenceType"
        Me.txtAbsenceType.Size = New System.Drawing.Size(160, 21)
        Me.txtAbsenceType.TabIndex = 1
        '
        'lblAbsenceRate / txtAbsenceRate
        '
        Me.lblAbsenceRate.Location = New System.Drawing.Point(8, 215)
        Me.lblAbsenceRate.Name = "lblAbsenceRate"
        Me.lblAbsenceRate.Size = New System.Drawing.Size(130, 16)
        Me.lblAbsenceRate.Text = "Hours accrued per week"
        Me.txtAbsenceRate.Location = New System.Drawing.Point(144, 212)
        Me.txtAbsenceRate.Name = "txtAbsenceRate"
        Me.txtAbsenceRate.Size = New System.Drawing.Size(80, 21)
        Me.txtAbsenceRate.TabIndex = 2
        '
        'Buttons
        '
        Me.cmdSave.Location = New System.Drawing.Point(8, 246)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(86, 31)
        Me.cmdSave.TabIndex = 3
        Me.cmdSave.Text = "&Add/Save"
        Me.cmdRemove.Location = New System.Drawing.Point(102, 246)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(86, 31)
        Me.cmdRemove.TabIndex = 4
        Me.cmdRemove.Text = "&Remove"
        Me.cmdClose.Location = New System.Drawing.Point(218, 246)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(86, 31)
        Me.cmdClose.TabIndex = 5
        Me.cmdClose.Text = "&Close"
        '
        'dlgAbsenceSetup
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(312, 285)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lvwAbsenceTypes, Me.lblAbsenceType, Me.txtAbsenceType, _
            Me.lblAbsenceRate, Me.txtAbsenceRate, Me.cmdSave, Me.cmdRemove, Me.cmdClose})
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgAbsenceSetup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Absence Setup"
        Me.ResumeLayout(False)

    End Sub

End Class
