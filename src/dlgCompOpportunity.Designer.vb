Partial Class dlgCompOpportunity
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
    Friend WithEvents cboTopic As System.Windows.Forms.ComboBox
    Friend WithEvents txtSummary As System.Windows.Forms.TextBox
    Friend WithEvents cboContactName As System.Windows.Forms.ComboBox
    Friend WithEvents dtpFollowupDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkRemindUser As System.Windows.Forms.CheckBox
    Friend WithEvents cboImportance As System.Windows.Forms.ComboBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ' Laid out by code: each field is a label and its control on one row. The combo names are
    ' also their LOOKUP_NAME in LOOKUP_VALUES.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cboTopic = New System.Windows.Forms.ComboBox()
        Me.txtSummary = New System.Windows.Forms.TextBox()
        Me.cboContactName = New System.Windows.Forms.ComboBox()
        Me.dtpFollowupDate = New System.Windows.Forms.DateTimePicker()
        Me.chkRemindUser = New System.Windows.Forms.CheckBox()
        Me.cboImportance = New System.Windows.Forms.ComboBox()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()

        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Call AddLabelledField(Me, "Topic", Me.cboTopic, "cboTopic", 11, 270)
        Me.txtSummary.Multiline = True
        Me.txtSummary.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSummary.Height = 80
        Call AddLabelledField(Me, "Summary", Me.txtSummary, "txtSummary", 38, 270)
        Call AddLabelledField(Me, "Contact Name", Me.cboContactName, "cboContactName", 125, 270)
        ' Short format, because the save parses the picker's Text with CDate.
        Me.dtpFollowupDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Call AddLabelledField(Me, "Follow-up Date", Me.dtpFollowupDate, "dtpFollowupDate", 152, 110)
        Me.chkRemindUser.Text = "Remind me"
        Call AddLabelledField(Me, "", Me.chkRemindUser, "chkRemindUser", 179, 110)
        Call AddLabelledField(Me, "Importance", Me.cboImportance, "cboImportance", 206, 150)

        Me.cmdSave.Enabled = False
        Me.cmdSave.Location = New System.Drawing.Point(200, 240)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(86, 31)
        Me.cmdSave.TabIndex = 20
        Me.cmdSave.Text = "&Save"
        Me.cmdCancel.Location = New System.Drawing.Point(296, 240)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(86, 31)
        Me.cmdCancel.TabIndex = 21
        Me.cmdCancel.Text = "&Cancel"
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdCancel)

        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(391, 279)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgCompOpportunity"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Opportunity Details"
        Me.ResumeLayout(False)

    End Sub

End Class
