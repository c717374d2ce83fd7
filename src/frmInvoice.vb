' Declares the invoice form's designer-managed controls, its constructor and disposal, and the
' private fields it keeps as form-level state. The constructor builds the control tree through
' InitializeComponent, and Dispose releases the designer's component container before handing off
' to the base Form.
Imports MySql.Data
Imports MySql.Data.MySqlClient

Imports CrystalDecisions
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared


Partial Public Class frmInvoice

    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        ' The base Form must be constructed before InitializeComponent adds controls to it, so
        ' this call comes first.
        MyBase.New()

        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True; when it is False, only the
        ' base cleanup below runs.
        If disposing Then
            ' components can still be Nothing if the designer created no container, so this check
            ' prevents a null dereference.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Base disposal runs on both paths, after the components.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' WithEvents lets handlers bind to these controls' events with Handles clauses.
    ''' </summary>
    Friend WithEvents cboCustCompName As System.Windows.Forms.ComboBox
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblContactDetails As System.Windows.Forms.Label
    Friend WithEvents txtContactDetails As System.Windows.Forms.TextBox
    Friend WithEvents cmdChangeCustType As System.Windows.Forms.Button
    Friend WithEvents grpRecipient As System.Windows.Forms.GroupBox
    Friend WithEvents rbCurrent As System.Windows.Forms.RadioButton
    Friend WithEvents txtDateCreated As System.Windows.Forms.TextBox
    Friend WithEvents mnuTableView As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSearch As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLoadAllRecord As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRefreshRecord As System.Windows.Forms.MenuItem

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#End Region

    Private cnDBConnection As MySqlConnection

    Private strFormMode As String

    Private blnHasBeenChanged As Boolean

    Private dsCurrentDataSet As DataSet

    Private dsCurrentDataRow As DataRow

    Private intRowPointer As Integer

    Private strLastSQLCommand As String

    Private strLastSQLQuery As String

    Private strCurrentUserID As String

    Private strCompanyType As String

    Private strWhereClause As String

    Private strCustomerType As String

    Private strInvoiceID As String

    Private strInvoiceVer As String

    Private bmInvoice As System.Drawing.Bitmap

    Private SBS_INVOICE_FORM_DEF_TITLE As Object = "Invoice Module"
    ''' <summary>
    ''' Holds every column name in one comma-separated string, declared As Object, so a consumer
    ''' must convert it to String before splitting on commas.
    ''' </summary>
    Private INVOICE_FORM_SEARCHABLE_FIELDS As Object = "INVOICE_ID,INVOICE_VERSION,INVOICE_STATUS,INVOICE_DATE,CUSTOMER_NAME,ABN_ACN_NUMBER,CUSTOMER_ADDRESS,CONTACT_DETAILS,REPORT_TEMPLATE,CUST_TYPE,REMARKS,CREATION_DATE,MODIFIED_TIME,MODIFIED_BY,INVOICE_DUE_DATE,CONTACT_NAME,INVOICE_PAID"
End Class
