Partial Class dlgQuoteInvoiceItem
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
    Friend WithEvents cboProductID As System.Windows.Forms.ComboBox
    Friend WithEvents cboProductCode As System.Windows.Forms.ComboBox
    Friend WithEvents txtItemDesc As System.Windows.Forms.TextBox
    Friend WithEvents txtQuantity As System.Windows.Forms.TextBox
    Friend WithEvents txtPriceExGST As System.Windows.Forms.TextBox
    Friend WithEvents txtGST As System.Windows.Forms.TextBox
    Friend WithEvents txtPriceIncGST As System.Windows.Forms.TextBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ' Laid out by code: each field is a label and its control on one row.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cboProductID = New System.Windows.Forms.ComboBox()
        Me.cboProductCode = New System.Windows.Forms.ComboBox()
        Me.txtItemDesc = New System.Windows.Forms.TextBox()
        Me.txtQuantity = New System.Windows.Forms.TextBox()
        Me.txtPriceExGST = New System.Windows.Forms.TextBox()
        Me.txtGST = New System.Windows.Forms.TextBox()
        Me.txtPriceIncGST = New System.Windows.Forms.TextBox()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()

        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Call AddLabelledField(Me, "Product ID", Me.cboProductID, "cboProductID", 11, 150)
        Call AddLabelledField(Me, "Product Code", Me.cboProductCode, "cboProductCode", 38, 150)
        Me.txtItemDesc.Multiline = True
        Me.txtItemDesc.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtItemDesc.Height = 60
        Call AddLabelledField(Me, "Description", Me.txtItemDesc, "txtItemDesc", 65, 270)
        Call AddLabelledField(Me, "Quantity", Me.txtQuantity, "txtQuantity", 132, 80)
        Call AddLabelledField(Me, "Unit Price ex GST", Me.txtPriceExGST, "txtPriceExGST", 159, 80)
        ' GST and the price inc GST are worked out from the price ex GST.
        Me.txtGST.ReadOnly = True
        Call AddLabelledField(Me, "GST", Me.txtGST, "txtGST", 186, 80)
        Me.txtPriceIncGST.ReadOnly = True
        Call AddLabelledField(Me, "Unit Price inc GST", Me.txtPriceIncGST, "txtPriceIncGST", 213, 80)

        Me.cmdSave.Enabled = False
        Me.cmdSave.Location = New System.Drawing.Point(200, 246)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(86, 31)
        Me.cmdSave.TabIndex = 20
        Me.cmdSave.Text = "&Save"
        Me.cmdCancel.Location = New System.Drawing.Point(296, 246)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(86, 31)
        Me.cmdCancel.TabIndex = 21
        Me.cmdCancel.Text = "&Cancel"
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdCancel)

        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(391, 285)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgQuoteInvoiceItem"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Item Details"
        Me.ResumeLayout(False)

    End Sub

End Class
