<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSystemEvents
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lvwSystemEvents As System.Windows.Forms.ListView
    Friend WithEvents lblSnoozeFor As System.Windows.Forms.Label
    Friend WithEvents cboSnoozeFor As System.Windows.Forms.ComboBox
    Friend WithEvents clmEventID As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmModuleID As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmDateTime As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdDismissAll As System.Windows.Forms.Button
    Friend WithEvents cmdDismissSelected As System.Windows.Forms.Button
    Friend WithEvents cmdOpenRecord As System.Windows.Forms.Button
    Friend WithEvents cmdSnooze As System.Windows.Forms.Button
    Friend WithEvents lblMinutes As System.Windows.Forms.Label
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lvwSystemEvents = New System.Windows.Forms.ListView
        Me.clmEventID = New System.Windows.Forms.ColumnHeader
        Me.clmModuleID = New System.Windows.Forms.ColumnHeader
        Me.clmDescription = New System.Windows.Forms.ColumnHeader
        Me.clmDateTime = New System.Windows.Forms.ColumnHeader
        Me.lblSnoozeFor = New System.Windows.Forms.Label
        Me.cboSnoozeFor = New System.Windows.Forms.ComboBox
        Me.cmdDismissAll = New System.Windows.Forms.Button
        Me.cmdDismissSelected = New System.Windows.Forms.Button
        Me.cmdOpenRecord = New System.Windows.Forms.Button
        Me.cmdSnooze = New System.Windows.Forms.Button
        Me.lblMinutes = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lvwSystemEvents
        '
        Me.lvwSystemEvents.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmEventID, Me.clmModuleID, Me.clmDescription, Me.clmDateTime})
        Me.lvwSystemEvents.FullRowSelect = True
        Me.lvwSystemEvents.GridLines = True
        Me.lvwSystemEvents.Location = New System.Drawing.Point(4, 5)
        Me.lvwSystemEvents.Name = "lvwSystemEvents"
        Me.lvwSystemEvents.Size = New System.Drawing.Size(459, 250)
        Me.lvwSystemEvents.TabIndex = 0
        Me.lvwSystemEvents.View = System.Windows.Forms.View.Details
        '
        'clmEventID
        '
        Me.clmEventID.Text = "Event ID"
        Me.clmEventID.Width = 65
        '
        'clmModuleID
        '
        Me.clmModuleID.Text = "Module ID"
        Me.clmModuleID.Width = 73
        '
        'clmDescription
        '
        Me.clmDescription.Text = "Description"
        Me.clmDescription.Width = 219
        '
        'clmDateTime
        '
        Me.clmDateTime.Text = "Date and Time"
        Me.clmDateTime.Width = 91
        '
        'lblSnoozeFor
        '
        Me.lblSnoozeFor.Location = New System.Drawing.Point(4, 303)
        Me.lblSnoozeFor.Name = "lblSnoozeFor"
        Me.lblSnoozeFor.Size = New System.Drawing.Size(252, 17)
        Me.lblSnoozeFor.TabIndex = 1
        Me.lblSnoozeFor.Text = "Snooze selected item(s) to be reminded again in "
        '
        'cboSnoozeFor
        '
        Me.cboSnoozeFor.Location = New System.Drawing.Point(4, 327)
        Me.cboSnoozeFor.Name = "cboSnoozeFor"
        Me.cboSnoozeFor.Size = New System.Drawing.Size(238, 21)
        Me.cboSnoozeFor.TabIndex = 2
        '
        'cmdDismissAll
        '
        Me.cmdDismissAll.Location = New System.Drawing.Point(4, 260)
        Me.cmdDismissAll.Name = "cmdDismissAll"
        Me.cmdDismissAll.Size = New System.Drawing.Size(103, 23)
        Me.cmdDismissAll.TabIndex = 3
        Me.cmdDismissAll.Text = "Dismiss All"
        '
        'cmdDismissSelected
        '
        Me.cmdDismissSelected.Location = New System.Drawing.Point(360, 260)
        Me.cmdDismissSelected.Name = "cmdDismissSelected"
        Me.cmdDismissSelected.Size = New System.Drawing.Size(103, 23)
        Me.cmdDismissSelected.TabIndex = 4
        Me.cmdDismissSelected.Text = "Dismiss Selected"
        '
        'cmdOpenRecord
        '
        Me.cmdOpenRecord.Location = New System.Drawing.Point(250, 260)
        Me.cmdOpenRecord.Name = "cmdOpenRecord"
        Me.cmdOpenRecord.Size = New System.Drawing.Size(103, 23)
        Me.cmdOpenRecord.TabIndex = 5
        Me.cmdOpenRecord.Text = "Open Record"
        '
        'cmdSnooze
        '
        Me.cmdSnooze.Location = New System.Drawing.Point(360, 326)
        Me.cmdSnooze.Name = "cmdSnooze"
        Me.cmdSnooze.Size = New System.Drawing.Size(103, 23)
        Me.cmdSnooze.TabIndex = 6
        Me.cmdSnooze.Text = "Snooze"
        '
        'lblMinutes
        '
        Me.lblMinutes.Location = New System.Drawing.Point(246, 329)
        Me.lblMinutes.Name = "lblMinutes"
        Me.lblMinutes.Size = New System.Drawing.Size(100, 15)
        Me.lblMinutes.TabIndex = 7
        Me.lblMinutes.Text = "Minutes"
        '
        'dlgSystemEvents
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(468, 360)
        Me.Controls.Add(Me.lblMinutes)
        Me.Controls.Add(Me.cmdSnooze)
        Me.Controls.Add(Me.cmdOpenRecord)
        Me.Controls.Add(Me.cmdDismissSelected)
        Me.Controls.Add(Me.cmdDismissAll)
        Me.Controls.Add(Me.cboSnoozeFor)
        Me.Controls.Add(Me.lblSnoozeFor)
        Me.Controls.Add(Me.lvwSystemEvents)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "dlgSystemEvents"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "SBS System Notifications"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

End Class
