Partial Class dlgExtraInfo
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
    Friend WithEvents lblXtraInfoID As System.Windows.Forms.Label
    Friend WithEvents txtXtraInfoID As System.Windows.Forms.TextBox
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents cboFieldName As System.Windows.Forms.ComboBox
    Friend WithEvents lblFieldValue As System.Windows.Forms.Label
    Friend WithEvents txtFieldValue As System.Windows.Forms.TextBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents tltXtraInfo As System.Windows.Forms.ToolTip
    Friend WithEvents cmdCancel As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(dlgExtraInfo))
        Me.txtXtraInfoID = New System.Windows.Forms.TextBox
        Me.lblXtraInfoID = New System.Windows.Forms.Label
        Me.lblFieldName = New System.Windows.Forms.Label
        Me.cboFieldName = New System.Windows.Forms.ComboBox
        Me.lblFieldValue = New System.Windows.Forms.Label
        Me.txtFieldValue = New System.Windows.Forms.TextBox
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.tltXtraInfo = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'txtXtraInfoID
        '
        Me.txtXtraInfoID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXtraInfoID.Location = New System.Drawing.Point(81, 8)
        Me.txtXtraInfoID.Name = "txtXtraInfoID"
        Me.txtXtraInfoID.ReadOnly = True
        Me.txtXtraInfoID.Size = New System.Drawing.Size(125, 21)
        Me.txtXtraInfoID.TabIndex = 3
        Me.txtXtraInfoID.Text = ""
        '
        'lblXtraInfoID
        '
        Me.lblXtraInfoID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXtraInfoID.Location = New System.Drawing.Point(7, 10)
        Me.lblXtraInfoID.Name = "lblXtraInfoID"
        Me.lblXtraInfoID.Size = New System.Drawing.Size(69, 14)
        Me.lblXtraInfoID.TabIndex = 2
        Me.lblXtraInfoID.Text = "Extra Info ID"
        '
        'lblFieldName
        '
        Me.lblFieldName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFieldName.Location = New System.Drawing.Point(7, 40)
        Me.lblFieldName.Name = "lblFieldName"
        Me.lblFieldName.Size = New System.Drawing.Size(61, 14)
        Me.lblFieldName.TabIndex = 4
        Me.lblFieldName.Text = "Field Name"
        '
        'cboFieldName
        '
        Me.cboFieldName.Location = New System.Drawing.Point(81, 38)
        Me.cboFieldName.Name = "cboFieldName"
        Me.cboFieldName.Size = New System.Drawing.Size(165, 21)
        Me.cboFieldName.TabIndex = 5
        '
        'lblFieldValue
        '
        Me.lblFieldValue.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFieldValue.Location = New System.Drawing.Point(7, 70)
        Me.lblFieldValue.Name = "lblFieldValue"
        Me.lblFieldValue.Size = New System.Drawing.Size(61, 14)
        Me.lblFieldValue.TabIndex = 7
        Me.lblFieldValue.Text = "Field Value"
        '
        'txtFieldValue
        '
        Me.txtFieldValue.Location = New System.Drawing.Point(81, 68)
        Me.txtFieldValue.Name = "txtFieldValue"
        Me.txtFieldValue.Size = New System.Drawing.Size(271, 21)
        Me.txtFieldValue.TabIndex = 8
        Me.txtFieldValue.Text = ""
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.Location = New System.Drawing.Point(266, 97)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(86, 31)
        Me.cmdCancel.TabIndex = 147
        Me.cmdCancel.Text = "&Cancel"
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdSave.Enabled = False
        Me.cmdSave.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.Location = New System.Drawing.Point(168, 97)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(86, 31)
        Me.cmdSave.TabIndex = 146
        Me.cmdSave.Text = "&Save"
        '
        'tltXtraInfo
        '
        Me.tltXtraInfo.AutoPopDelay = 6000
        Me.tltXtraInfo.InitialDelay = 500
        Me.tltXtraInfo.ReshowDelay = 100
        '
        'dlgExtraInfo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(367, 136)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.txtFieldValue)
        Me.Controls.Add(Me.lblFieldValue)
        Me.Controls.Add(Me.cboFieldName)
        Me.Controls.Add(Me.lblFieldName)
        Me.Controls.Add(Me.txtXtraInfoID)
        Me.Controls.Add(Me.lblXtraInfoID)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgExtraInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Extra Information"
        Me.ResumeLayout(False)

    End Sub

End Class
