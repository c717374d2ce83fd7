<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgExportData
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblDBFields As System.Windows.Forms.Label
    Friend WithEvents lstDBFields As System.Windows.Forms.ListBox
    Friend WithEvents cmdIncludeFields As System.Windows.Forms.Button
    Friend WithEvents lstExportedFields As System.Windows.Forms.ListBox
    Friend WithEvents lblOutputPath As System.Windows.Forms.Label
    Friend WithEvents txtOutputPath As System.Windows.Forms.TextBox
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdExcludeFields As System.Windows.Forms.Button
    Friend WithEvents lblChosenField As System.Windows.Forms.Label
    Friend WithEvents sfdExportFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents prgExport As System.Windows.Forms.ProgressBar
    Friend WithEvents cmdExport As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblDBFields = New System.Windows.Forms.Label
        Me.lstDBFields = New System.Windows.Forms.ListBox
        Me.cmdIncludeFields = New System.Windows.Forms.Button
        Me.cmdExcludeFields = New System.Windows.Forms.Button
        Me.lstExportedFields = New System.Windows.Forms.ListBox
        Me.lblChosenField = New System.Windows.Forms.Label
        Me.lblOutputPath = New System.Windows.Forms.Label
        Me.txtOutputPath = New System.Windows.Forms.TextBox
        Me.cmdBrowse = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdExport = New System.Windows.Forms.Button
        Me.sfdExportFile = New System.Windows.Forms.SaveFileDialog
        Me.lblProgress = New System.Windows.Forms.Label
        Me.prgExport = New System.Windows.Forms.ProgressBar
        Me.SuspendLayout()
        '
        'lblDBFields
        '
        Me.lblDBFields.Location = New System.Drawing.Point(5, 5)
        Me.lblDBFields.Name = "lblDBFields"
        Me.lblDBFields.Size = New System.Drawing.Size(120, 14)
        Me.lblDBFields.TabIndex = 0
        Me.lblDBFields.Text = "Available DB fields"
        '
        'lstDBFields
        '
        Me.lstDBFields.HorizontalScrollbar = True
        Me.lstDBFields.Location = New System.Drawing.Point(5, 22)
        Me.lstDBFields.Name = "lstDBFields"
        Me.lstDBFields.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstDBFields.Size = New System.Drawing.Size(171, 173)
        Me.lstDBFields.Sorted = True
        Me.lstDBFields.TabIndex = 1
        '
        'cmdIncludeFields
        '
        Me.cmdIncludeFields.Location = New System.Drawing.Point(182, 60)
        Me.cmdIncludeFields.Name = "cmdIncludeFields"
        Me.cmdIncludeFields.Size = New System.Drawing.Size(53, 35)
        Me.cmdIncludeFields.TabIndex = 2
        Me.cmdIncludeFields.Text = "---> Include"
        '
        'cmdExcludeFields
        '
        Me.cmdExcludeFields.Location = New System.Drawing.Point(182, 103)
        Me.cmdExcludeFields.Name = "cmdExcludeFields"
        Me.cmdExcludeFields.Size = New System.Drawing.Size(53, 35)
        Me.cmdExcludeFields.TabIndex = 3
        Me.cmdExcludeFields.Text = "<--- Exclude"
        '
        'lstExportedFields
        '
        Me.lstExportedFields.HorizontalScrollbar = True
        Me.lstExportedFields.Location = New System.Drawing.Point(244, 22)
        Me.lstExportedFields.Name = "lstExportedFields"
        Me.lstExportedFields.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstExportedFields.Size = New System.Drawing.Size(171, 173)
        Me.lstExportedFields.TabIndex = 4
        '
        'lblChosenField
        '
        Me.lblChosenField.Location = New System.Drawing.Point(246, 5)
        Me.lblChosenField.Name = "lblChosenField"
        Me.lblChosenField.Size = New System.Drawing.Size(119, 14)
        Me.lblChosenField.TabIndex = 5
        Me.lblChosenField.Text = "Chosen DB fields"
        '
        'lblOutputPath
        '
        Me.lblOutputPath.Location = New System.Drawing.Point(5, 205)
        Me.lblOutputPath.Name = "lblOutputPath"
        Me.lblOutputPath.Size = New System.Drawing.Size(65, 15)
        Me.lblOutputPath.TabIndex = 7
        Me.lblOutputPath.Text = "Output Path"
        '
        'txtOutputPath
        '
        Me.txtOutputPath.Location = New System.Drawing.Point(69, 202)
        Me.txtOutputPath.Name = "txtOutputPath"
        Me.txtOutputPath.Size = New System.Drawing.Size(279, 21)
        Me.txtOutputPath.TabIndex = 8
        Me.txtOutputPath.Text = ""
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Location = New System.Drawing.Point(353, 201)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(63, 21)
        Me.cmdBrowse.TabIndex = 9
        Me.cmdBrowse.Text = "Browse"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(353, 231)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(62, 23)
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdExport
        '
        Me.cmdExport.Location = New System.Drawing.Point(287, 231)
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(61, 23)
        Me.cmdExport.TabIndex = 11
        Me.cmdExport.Text = "Export"
        '
        'lblProgress
        '
        Me.lblProgress.Location = New System.Drawing.Point(5, 235)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(49, 17)
        Me.lblProgress.TabIndex = 12
        Me.lblProgress.Text = "Progress"
        '
        'prgExport
        '
        Me.prgExport.Location = New System.Drawing.Point(57, 234)
        Me.prgExport.Name = "prgExport"
        Me.prgExport.Size = New System.Drawing.Size(224, 17)
        Me.prgExport.Step = 1
        Me.prgExport.TabIndex = 13
        '
        'dlgExportData
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(426, 261)
        Me.Controls.Add(Me.prgExport)
        Me.Controls.Add(Me.lblProgress)
        Me.Controls.Add(Me.cmdExport)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdBrowse)
        Me.Controls.Add(Me.txtOutputPath)
        Me.Controls.Add(Me.lblOutputPath)
        Me.Controls.Add(Me.lblChosenField)
        Me.Controls.Add(Me.lstExportedFields)
        Me.Controls.Add(Me.cmdExcludeFields)
        Me.Controls.Add(Me.cmdIncludeFields)
        Me.Controls.Add(Me.lstDBFields)
        Me.Controls.Add(Me.lblDBFields)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgExportData"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Export Data from"
        Me.ResumeLayout(False)

    End Sub
End Class
