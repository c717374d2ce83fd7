Imports MySql.Data.MySqlClient

''' <summary>
''' Dialog for one line of a quote or an invoice. The caller sets FormMode, DatabaseConnection,
''' CallerModuleID, QuoteID or InvoiceID, Version and, for an existing line, ItemLineNo before
''' showing it, because Load reads them.
''' </summary>
Public Class dlgQuoteInvoiceItem
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private cnDBConnection As MySqlConnection
    Private blnHasBeenChanged As Boolean
    ' True while the screen is filled by code, so that a product selected there does not
    ' overwrite the stored description and price.
    Private blnLoading As Boolean
    ' PRODUCT rows, in the order of the items of cboProductID and cboProductCode.
    Private dtProducts As DataTable

    Private strLastSQLCommand As String
    Private strCurrentUserID As String
    Private strFormMode As String
    Private strCallerModuleID As String
    Private strQuoteID As String
    Private strInvoiceID As String
    Private strVersion As String
    Private strItemLineNo As String

    Private Sub dlgQuoteInvoiceItem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler

        Call InitialiseForm()

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("dlgQuoteInvoiceItem.vb", "dlgQuoteInvoiceItem_Load", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Public Property DatabaseConnection() As MySqlConnection
        Get
            Return cnDBConnection
        End Get
        Set(ByVal Value As MySqlConnection)
            cnDBConnection = Value
        End Set
    End Property

    Public Property CurrentUserID() As String
        Get
            Return strCurrentUserID
        End Get
        Set(ByVal Value As String)
            strCurrentUserID = Value
        End Set
    End Property

    Public Property FormMode() As String
        Get
            Return strFormMode
        End Get
        Set(ByVal Value As String)
            strFormMode = Value
        End Set
    End Property

    ''' <summary>
    ''' SBS_MODULE_QUOTE works on QUOTE_DETAILS; any other value on INVOICE_DETAILS, as in
    ''' InsertQuoteInvoiceDetail and UpdateQuoteInvoiceDetail.
    ''' </summary>
    Public Property CallerModuleID() As String
        Get
            Return strCallerModuleID
        End Get
        Set(ByVal Value As String)
            strCallerModuleID = Value
        End Set
    End Property

    Public Property QuoteID() As String
        Get
            Return strQuoteID
        End Get
        Set(ByVal Value As String)
            strQuoteID = Value
        End Set
    End Property

    Public Property InvoiceID() As String
        Get
            Return strInvoiceID
        End Get
        Set(ByVal Value As String)
            strInvoiceID = Value
        End Set
    End Property

    Public Property Version() As String
        Get
            Return strVersion
        End Get
        Set(ByVal Value As String)
            strVersion = Value
        End Set
    End Property

    Public Property ItemLineNo() As String
        Get
            Return strItemLineNo
        End Get
        Set(ByVal Value As String)
            strItemLineNo = Value
        End Set
    End Property

    Public Property LastSQLCommand() As String
        Get
            Return strLastSQLCommand
        End Get
        Set(ByVal Value As String)
            strLastSQLCommand = Value
        End Set
    End Property

    Public Property HasBeenChanged() As Boolean
        Get
            Return blnHasBeenChanged
        End Get
        Set(ByVal Value As Boolean)
            blnHasBeenChanged = Value
            ' Save is enabled exactly while there are unsaved changes.
            cmdSave.Enabled = blnHasBeenChanged
        End Set
    End Property

    Private Sub Field_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboProductID.TextChanged, cboProductCode.TextChanged, txtItemDesc.TextChanged, txtQuantity.TextChanged
        ' Browse mode never enables Save, so a read-only view cannot be written back.
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then HasBeenChanged = True
    End Sub

    Private Sub txtPriceExGST_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPriceExGST.TextChanged
        On Error GoTo ErrorHandler

        Dim sngPriceExGST As Single

        ' Per unit, as frmProduct shows prices: inc = ex * (1 + sngGSTRate). Text that is not a
        ' number counts as 0 while it is being typed.
        If IsNumeric(txtPriceExGST.Text) Then sngPriceExGST = CSng(txtPriceExGST.Text)
        txtGST.Text = Format(sngPriceExGST * sngGSTRate, SBS_DEF_MONEY_FORMAT)
        txtPriceIncGST.Text = Format(sngPriceExGST * (1 + sngGSTRate), SBS_DEF_MONEY_FORMAT)

        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then HasBeenChanged = True

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("dlgQuoteInvoiceItem.vb", "txtPriceExGST_TextChanged", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cboProductID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboProductID.SelectedIndexChanged
        Call SelectProduct(cboProductID.SelectedIndex)
    End Sub

    Private Sub cboProductCode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboProductCode.SelectedIndexChanged
        Call SelectProduct(cboProductCode.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Selects the product at intIndex in both lists and fills the description and the unit
    ''' price ex GST from it: HOURLY_RATE for services, SELLING_PRICE otherwise.
    ''' </summary>
    Private Sub SelectProduct(ByVal intIndex As Integer)
        On Error GoTo ErrorHandler

        Dim drProduct As DataRow
        Dim strDesc As String

        If blnLoading Or intIndex < 0 Then Exit Sub

        ' Selecting the other list raises its own event, which the flag turns away.
        blnLoading = True
        cboProductID.SelectedIndex = intIndex
        cboProductCode.SelectedIndex = intIndex
        blnLoading = False

        drProduct = dtProducts.Rows(intIndex)
        strDesc = Trim(DBNullToString(drProduct.Item("PRODUCT_DESC"), False))
        If strDesc = "" Then strDesc = DBNullToString(drProduct.Item("PRODUCT_NAME"), False)
        txtItemDesc.Text = strDesc

        If UCase(Trim(DBNullToString(drProduct.Item("PRODUCT_TYPE"), False))) = SBS_PRODUCT_TYPE_SERVICES Then
            txtPriceExGST.Text = Format(DBNullToSingle(drProduct.Item("HOURLY_RATE"), 0.0F), SBS_DEF_MONEY_FORMAT)
        Else
            txtPriceExGST.Text = Format(DBNullToSingle(drProduct.Item("SELLING_PRICE"), 0.0F), SBS_DEF_MONEY_FORMAT)
        End If

        Exit Sub

ErrorHandler:
        blnLoading = False
        Call SBSErrorHandling("dlgQuoteInvoiceItem.vb", "SelectProduct", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        On Error GoTo ErrorHandler

        ' Any mode other than new takes the update path. The caller refreshes its list after
        ' the dialog closes in every case.
        If FormMode = SBS_FORM_MODE_NEW Then
            Call InsertQuoteInvoiceDetail(Me, CallerModuleID)
        Else
            Call UpdateQuoteInvoiceDetail(Me, CallerModuleID)
        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Call Me.Close()

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("dlgQuoteInvoiceItem.vb", "cmdSave_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        On Error GoTo ErrorHandler

        Call Me.Close()

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("dlgQuoteInvoiceItem.vb", "cmdCancel_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub InitialiseForm()
        On Error GoTo ErrorHandler

        Dim dsProducts As DataSet
        Dim intRecordCount As Integer
        Dim intRow As Integer
        Dim blnReadOnly As Boolean

        Call ApplyColorCustomisation(Me)

        blnLoading = True

        ' Bare IDs and codes at the same index, so that either list can select the other.
        dsProducts = LoadMySQLTableIntoDataSet(SBS_PRODUCT_TABLE_NAME, DatabaseConnection, "", "PRODUCT_ID", intRecordCount, "")
        If intRecordCount > 0 Then
            dtProducts = dsProducts.Tables(0)
            For intRow = 0 To dtProducts.Rows.Count - 1
                cboProductID.Items.Add(DBNullToString(dtProducts.Rows(intRow).Item("PRODUCT_ID"), False))
                cboProductCode.Items.Add(DBNullToString(dtProducts.Rows(intRow).Item("PRODUCT_CODE"), False))
            Next
        End If

        If FormMode = SBS_FORM_MODE_NEW Then
            txtQuantity.Text = "1"
        Else
            Call PopulateScreen()
        End If

        ' Only new and update modes may edit the line.
        blnReadOnly = Not (FormMode = SBS_FORM_MODE_NEW Or FormMode = SBS_FORM_MODE_UPDATE)
        cboProductID.Enabled = Not blnReadOnly
        cboProductCode.Enabled = Not blnReadOnly
        txtItemDesc.ReadOnly = blnReadOnly
        txtQuantity.ReadOnly = blnReadOnly
        txtPriceExGST.ReadOnly = blnReadOnly

        Me.Text = Me.Text & " - [" & FormMode & "] "

        blnLoading = False
        ' Must stay after PopulateScreen, whose filling of the fields sets the flag.
        HasBeenChanged = False

        Exit Sub

ErrorHandler:
        blnLoading = False
        Call SBSErrorHandling("dlgQuoteInvoiceItem.vb", "InitialiseForm", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Reads the line (ID, Version, ItemLineNo) from QUOTE_DETAILS or INVOICE_DETAILS, by
    ''' CallerModuleID, and shows it; with no such line the fields stay empty.
    ''' </summary>
    Private Sub PopulateScreen()
        On Error GoTo ErrorHandler

        Dim strTable As String
        Dim strKeyID As String
        Dim daLine As MySqlDataAdapter
        Dim dtLine As New DataTable

        If CallerModuleID = SBS_MODULE_QUOTE Then
            strTable = "QUOTE"
            strKeyID = QuoteID
        Else
            strTable = "INVOICE"
            strKeyID = InvoiceID
        End If

        daLine = New MySqlDataAdapter("SELECT PRODUCT_ID, PRODUCT_CODE, " & strTable & "_ITEM_DESC AS ITEM_DESC, QUANTITY, PRICE_EX_GST, GST, PRICE_INC_GST " & _
                                      "FROM " & strTable & "_DETAILS WHERE " & strTable & "_ID = @ID AND " & strTable & "_VERSION = @VERSION AND " & strTable & "_LINE_NO = @LINE_NO", DatabaseConnection)
        daLine.SelectCommand.Parameters.AddWithValue("@ID", strKeyID)
        daLine.SelectCommand.Parameters.AddWithValue("@VERSION", CInt(Version))
        daLine.SelectCommand.Parameters.AddWithValue("@LINE_NO", CInt(ItemLineNo))
        daLine.Fill(dtLine)
        LastSQLCommand = daLine.SelectCommand.CommandText

        If dtLine.Rows.Count > 0 Then
            With dtLine.Rows(0)
                cboProductID.Text = DBNullToString(.Item("PRODUCT_ID"), False)
                cboProductCode.Text = DBNullToString(.Item("PRODUCT_CODE"), False)
                txtItemDesc.Text = DBNullToString(.Item("ITEM_DESC"), False)
                txtQuantity.Text = DBNullToString(.Item("QUANTITY"), False)
                txtPriceExGST.Text = Format(DBNullToSingle(.Item("PRICE_EX_GST"), 0.0F), SBS_DEF_MONEY_FORMAT)
                ' The stored GST figures are shown as saved, after the price ex GST has
                ' recalculated them.
                txtGST.Text = Format(DBNullToSingle(.Item("GST"), 0.0F), SBS_DEF_MONEY_FORMAT)
                txtPriceIncGST.Text = Format(DBNullToSingle(.Item("PRICE_INC_GST"), 0.0F), SBS_DEF_MONEY_FORMAT)
            End With
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("dlgQuoteInvoiceItem.vb", "PopulateScreen", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

End Class
