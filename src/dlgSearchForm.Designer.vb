<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSearchForm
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
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents lblOperator As System.Windows.Forms.Label
    Friend WithEvents cboFieldName As System.Windows.Forms.ComboBox
    Friend WithEvents cboOperators As System.Windows.Forms.ComboBox
    Friend WithEvents txtSQLClause As System.Windows.Forms.TextBox
    Friend WithEvents txtValue As System.Windows.Forms.TextBox
    Friend WithEvents lblValue As System.Windows.Forms.Label
    Friend WithEvents cmdAddClause As System.Windows.Forms.Button
    Friend WithEvents grpClauseBuilder As System.Windows.Forms.GroupBox
    Friend WithEvents lblAsWhatKind As System.Windows.Forms.Label
    Friend WithEvents rbANDClause As System.Windows.Forms.RadioButton
    Friend WithEvents rbORClause As System.Windows.Forms.RadioButton
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents tltAdvSearch As System.Windows.Forms.ToolTip

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(dlgSearchForm))
        Me.grpClauseBuilder = New System.Windows.Forms.GroupBox
        Me.rbORClause = New System.Windows.Forms.RadioButton
        Me.rbANDClause = New System.Windows.Forms.RadioButton
        Me.lblAsWhatKind = New System.Windows.Forms.Label
        Me.cmdAddClause = New System.Windows.Forms.Button
        Me.lblValue = New System.Windows.Forms.Label
        Me.txtValue = New System.Windows.Forms.TextBox
        Me.cboOperators = New System.Windows.Forms.ComboBox
        Me.lblOperator = New System.Windows.Forms.Label
        Me.cboFieldName = New System.Windows.Forms.ComboBox
        Me.lblFieldName = New System.Windows.Forms.Label
        Me.txtSQLClause = New System.Windows.Forms.TextBox
        Me.cmdSearch = New System.Windows.Forms.Button
        Me.tltAdvSearch = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpClauseBuilder.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpClauseBuilder
        '
        Me.grpClauseBuilder.Controls.Add(Me.rbORClause)
        Me.grpClauseBuilder.Controls.Add(Me.rbANDClause)
        Me.grpClauseBuilder.Controls.Add(Me.lblAsWhatKind)
        Me.grpClauseBuilder.Controls.Add(Me.cmdAddClause)
        Me.grpClauseBuilder.Controls.Add(Me.lblValue)
        Me.grpClauseBuilder.Controls.Add(Me.txtValue)
        Me.grpClauseBuilder.Controls.Add(Me.cboOperators)
        Me.grpClauseBuilder.Controls.Add(Me.lblOperator)
        Me.grpClauseBuilder.Controls.Add(Me.cboFieldName)
        Me.grpClauseBuilder.Controls.Add(Me.lblFieldName)
        Me.grpClauseBuilder.Location = New System.Drawing.Point(7, 8)
        Me.grpClauseBuilder.Name = "grpClauseBuilder"
        Me.grpClauseBuilder.Size = New System.Drawing.Size(498, 98)
        Me.grpClauseBuilder.TabIndex = 1
        Me.grpClauseBuilder.TabStop = False
        Me.grpClauseBuilder.Text = "SQL Clause Builder"
        '
        'rbORClause
        '
        Me.rbORClause.Location = New System.Drawing.Point(332, 70)
        Me.rbORClause.Name = "rbORClause"
        Me.rbORClause.Size = New System.Drawing.Size(85, 16)
        Me.rbORClause.TabIndex = 10
        Me.rbORClause.Text = "OR Clause"
        '
        'rbANDClause
        '
        Me.rbANDClause.Checked = True
        Me.rbANDClause.Location = New System.Drawing.Point(241, 70)
        Me.rbANDClause.Name = "rbANDClause"
        Me.rbANDClause.Size = New System.Drawing.Size(85, 16)
        Me.rbANDClause.TabIndex = 9
        Me.rbANDClause.TabStop = True
        Me.rbANDClause.Text = "AND Clause"
        '
        'lblAsWhatKind
        '
        Me.lblAsWhatKind.Location = New System.Drawing.Point(100, 70)
        Me.lblAsWhatKind.Name = "lblAsWhatKind"
        Me.lblAsWhatKind.Size = New System.Drawing.Size(125, 12)
        Me.lblAsWhatKind.TabIndex = 8
        Me.lblAsWhatKind.Text = "As what kind of clause?"
        '
        'cmdAddClause
        '
        Me.cmdAddClause.Location = New System.Drawing.Point(8, 65)
        Me.cmdAddClause.Name = "cmdAddClause"
        Me.cmdAddClause.Size = New System.Drawing.Size(84, 24)
        Me.cmdAddClause.TabIndex = 7
        Me.cmdAddClause.Text = "Add Clause"
        '
        'lblValue
        '
        Me.lblValue.Location = New System.Drawing.Point(295, 22)
        Me.lblValue.Name = "lblValue"
        Me.lblValue.Size = New System.Drawing.Size(66, 13)
        Me.lblValue.TabIndex = 6
        Me.lblValue.Text = "Value"
        '
        'txtValue
        '
        Me.txtValue.Location = New System.Drawing.Point(294, 39)
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Size = New System.Drawing.Size(159, 21)
        Me.txtValue.TabIndex = 5
        Me.txtValue.Text = ""
        '
        'cboOperators
        '
        Me.cboOperators.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOperators.Items.AddRange(New Object() {"=", "<>", ">", ">=", "<", "<=", "LIKE"})
        Me.cboOperators.Location = New System.Drawing.Point(157, 39)
        Me.cboOperators.Name = "cboOperators"
        Me.cboOperators.Size = New System.Drawing.Size(132, 21)
        Me.cboOperators.TabIndex = 4
        '
        'lblOperator
        '
        Me.lblOperator.Location = New System.Drawing.Point(156, 22)
        Me.lblOperator.Name = "lblOperator"
        Me.lblOperator.Size = New System.Drawing.Size(66, 13)
        Me.lblOperator.TabIndex = 3
        Me.lblOperator.Text = "Operator"
        '
        'cboFieldName
        '
        Me.cboFieldName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFieldName.Location = New System.Drawing.Point(8, 39)
        Me.cboFieldName.Name = "cboFieldName"
        Me.cboFieldName.Size = New System.Drawing.Size(132, 21)
        Me.cboFieldName.Sorted = True
        Me.cboFieldName.TabIndex = 2
        '
        'lblFieldName
        '
        Me.lblFieldName.Location = New System.Drawing.Point(7, 22)
        Me.lblFieldName.Name = "lblFieldName"
        Me.lblFieldName.Size = New System.Drawing.Size(66, 13)
        Me.lblFieldName.TabIndex = 1
        Me.lblFieldName.Text = "Field Name"
        '
        'txtSQLClause
        '
        Me.txtSQLClause.Location = New System.Drawing.Point(6, 109)
        Me.txtSQLClause.Multiline = True
        Me.txtSQLClause.Name = "txtSQLClause"
        Me.txtSQLClause.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSQLClause.Size = New System.Drawing.Size(498, 144)
        Me.txtSQLClause.TabIndex = 2
        Me.txtSQLClause.Text = ""
        '
        'cmdSearch
        '
        Me.cmdSearch.Image = CType(resources.GetObject("cmdSearch.Image"), System.Drawing.Image)
        Me.cmdSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSearch.Location = New System.Drawing.Point(411, 260)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(92, 24)
        Me.cmdSearch.TabIndex = 3
        Me.cmdSearch.Text = "Search"
        '
        'tltAdvSearch
        '
        Me.tltAdvSearch.AutoPopDelay = 6000
        Me.tltAdvSearch.InitialDelay = 500
        Me.tltAdvSearch.ReshowDelay = 100
        '
        'dlgSearchForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(510, 292)
        Me.Controls.Add(Me.cmdSearch)
        Me.Controls.Add(Me.txtSQLClause)
        Me.Controls.Add(Me.grpClauseBuilder)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgSearchForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Search - Advanced mode"
        Me.grpClauseBuilder.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
