Partial Class dlgDocuments
#Region " Windows Form Designer generated code "

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(dlgDocuments))
        Me.lblDocumentID = New System.Windows.Forms.Label
        Me.txtDocID = New System.Windows.Forms.TextBox
        Me.lblDocType = New System.Windows.Forms.Label
        Me.cboDocType = New System.Windows.Forms.ComboBox
        Me.lblDocName = New System.Windows.Forms.Label
        Me.txtDocName = New System.Windows.Forms.TextBox
        Me.ofdFileBrowse = New System.Windows.Forms.OpenFileDialog
        Me.txtDocPath = New System.Windows.Forms.TextBox
        Me.lblDocPath = New System.Windows.Forms.Label
        Me.cmdBrowsePath = New System.Windows.Forms.Button
        Me.lblRemarks = New System.Windows.Forms.Label
        Me.txtRemarks = New System.Windows.Forms.TextBox
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.rbMoveFile = New System.Windows.Forms.RadioButton
        Me.rbCopyFile = New System.Windows.Forms.RadioButton
        Me.tltDocDetails = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lblDocumentID
        '
        Me.lblDocumentID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDocumentID.Location = New System.Drawing.Point(6, 8)
        Me.lblDocumentID.Name = "lblDocumentID"
        Me.lblDocumentID.Size = New System.Drawing.Size(72, 14)
        Me.lblDocumentID.TabIndex = 0
        Me.lblDocumentID.Text = "Document ID"
        '
        'txtDocID
        '
        Me.txtDocID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDocID.Location = New System.Drawing.Point(100, 6)
        Me.txtDocID.Name = "txtDocID"
        Me.txtDocID.ReadOnly = True
        Me.txtDocID.Size = New System.Drawing.Size(124, 21)
        Me.txtDocID.TabIndex = 1
        Me.txtDocID.Text = ""
        '
        'lblDocType
        '
        Me.lblDocType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDocType.Location = New System.Drawing.Point(6, 38)
        Me.lblDocType.Name = "lblDocType"
        Me.lblDocType.Size = New System.Drawing.Size(86, 14)
        Me.lblDocType.TabIndex = 2
        Me.lblDocType.Text = "Document Type"
        '
        'cboDocType
        '
        Me.cboDocType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDocType.Location = New System.Drawing.Point(100, 35)
        Me.cboDocType.Name = "cboDocType"
        Me.cboDocType.Size = New System.Drawing.Size(124, 21)
        Me.cboDocType.Sorted = True
        Me.cboDocType.TabIndex = 3
        '
        'lblDocName
        '
        Me.lblDocName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDocName.Location = New System.Drawing.Point(6, 69)
        Me.lblDocName.Name = "lblDocName"
        Me.lblDocName.Size = New System.Drawing.Size(92, 13)
        Me.lblDocName.TabIndex = 4
        Me.lblDocName.Text = "Document Name"
        '
        'txtDocName
        '
        Me.txtDocName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDocName.Location = New System.Drawing.Point(100, 65)
        Me.txtDocName.Name = "txtDocName"
        Me.txtDocName.Size = New System.Drawing.Size(184, 21)
        Me.txtDocName.TabIndex = 5
        Me.txtDocName.Text = ""
        '
        'ofdFileBrowse
        '
        Me.ofdFileBrowse.Title = "Please choose the document that needs to be attached"
        '
        'txtDocPath
        '
        Me.txtDocPath.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDocPath.Location = New System.Drawing.Point(100, 94)
        Me.txtDocPath.Name = "txtDocPath"
        Me.txtDocPath.ReadOnly = True
        Me.txtDocPath.Size = New System.Drawing.Size(201, 21)
        Me.txtDocPath.TabIndex = 7
        Me.txtDocPath.Text = ""
        '
        'lblDocPath
        '
        Me.lblDocPath.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDocPath.Location = New System.Drawing.Point(6, 100)
        Me.lblDocPath.Name = "lblDocPath"
        Me.lblDocPath.Size = New System.Drawing.Size(92, 14)
        Me.lblDocPath.TabIndex = 6
        Me.lblDocPath.Text = "Document Path"
        '
        'cmdBrowsePath
        '
        Me.cmdBrowsePath.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowsePath.Location = New System.Drawing.Point(309, 92)
        Me.cmdBrowsePath.Name = "cmdBrowsePath"
        Me.cmdBrowsePath.Size = New System.Drawing.Size(77, 24)
        Me.cmdBrowsePath.TabIndex = 8
        Me.cmdBrowsePath.Text = "Browse"
        '
        'lblRemarks
        '
        Me.lblRemarks.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemarks.Location = New System.Drawing.Point(6, 150)
        Me.lblRemarks.Name = "lblRemarks"
        Me.lblRemarks.Size = New System.Drawing.Size(51, 14)
        Me.lblRemarks.TabIndex = 9
        Me.lblRemarks.Text = "Remarks"
        '
        'txtRemarks
        '
        Me.txtRemarks.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemarks.Location = New System.Drawing.Point(100, 147)
        Me.txtRemarks.Multiline = True
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRemarks.Size = New System.Drawing.Size(284, 81)
        Me.txtRemarks.TabIndex = 10
        Me.txtRemarks.Text = ""
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.Location = New System.Drawing.Point(297, 237)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(86, 31)
        Me.cmdCancel.TabIndex = 145
        Me.cmdCancel.Text = "&Cancel"
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdSave.Enabled = False
        Me.cmdSave.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.Location = New System.Drawing.Point(199, 237)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(86, 31)
        Me.cmdSave.TabIndex = 144
        Me.cmdSave.Text = "&Save"
        '
        'rbMoveFile
        '
        Me.rbMoveFile.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbMoveFile.Location = New System.Drawing.Point(101, 121)
        Me.rbMoveFile.Name = "rbMoveFile"
        Me.rbMoveFile.Size = New System.Drawing.Size(108, 19)
        Me.rbMoveFile.TabIndex = 146
        Me.rbMoveFile.Text = "Move original file"
        '
        'rbCopyFile
        '
        Me.rbCopyFile.Checked = True
        Me.rbCopyFile.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbCopyFile.Location = New System.Drawing.Point(221, 121)
        Me.rbCopyFile.Name = "rbCopyFile"
        Me.rbCopyFile.Size = New System.Drawing.Size(108, 19)
        Me.rbCopyFile.TabIndex = 147
        Me.rbCopyFile.TabStop = True
        Me.rbCopyFile.Text = "Copy original file"
        '
        'tltDocDetails
        '
        Me.tltDocDetails.AutoPopDelay = 6000
        Me.tltDocDetails.InitialDelay = 500
        Me.tltDocDetails.ReshowDelay = 100
        '
        'dlgDocuments
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(391, 278)
        Me.Controls.Add(Me.rbCopyFile)
        Me.Controls.Add(Me.rbMoveFile)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.txtRemarks)
        Me.Controls.Add(Me.lblRemarks)
        Me.Controls.Add(Me.cmdBrowsePath)
        Me.Controls.Add(Me.txtDocPath)
        Me.Controls.Add(Me.lblDocPath)
        Me.Controls.Add(Me.txtDocName)
        Me.Controls.Add(Me.lblDocName)
        Me.Controls.Add(Me.cboDocType)
        Me.Controls.Add(Me.lblDocType)
        Me.Controls.Add(Me.txtDocID)
        Me.Controls.Add(Me.lblDocumentID)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgDocuments"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Document details"
        Me.ResumeLayout(False)

    End Sub
#End Region

#Region " Code Generated by Microsoft VisualBasic.NET "
    Friend WithEvents lblDocumentID As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents tltDocDetails As System.Windows.Forms.ToolTip
    Friend WithEvents rbCopyFile As System.Windows.Forms.RadioButton
    Friend WithEvents rbMoveFile As System.Windows.Forms.RadioButton
    Friend WithEvents txtDocPath As System.Windows.Forms.TextBox
    Friend WithEvents cmdBrowsePath As System.Windows.Forms.Button
    Friend WithEvents lblDocPath As System.Windows.Forms.Label
    Friend WithEvents ofdFileBrowse As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtDocName As System.Windows.Forms.TextBox
    Friend WithEvents lblRemarks As System.Windows.Forms.Label
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents lblDocName As System.Windows.Forms.Label
    Friend WithEvents txtRemarks As System.Windows.Forms.TextBox
    Friend WithEvents cboDocType As System.Windows.Forms.ComboBox
    Friend WithEvents txtDocID As System.Windows.Forms.TextBox
    Friend WithEvents lblDocType As System.Windows.Forms.Label
#End Region
End Class
