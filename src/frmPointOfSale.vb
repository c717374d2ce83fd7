' Backs a point-of-sale quote form whose public properties are plain wrappers over private fields
' holding the connection, loaded DataSet, current row, row pointer, last SQL text, user, mode and
' where clause. InitialiseForm runs the setup in a fixed order: colours, search-menu choices from
' the XML settings file, loading the quote table, showing the first record if any, preparing a
' landscape print document, then browse mode. The load is passed whatever DatabaseConnection holds
' at that moment, so the connection is assigned before InitialiseForm is called.
Imports System
Imports System.Xml
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Color
Imports System.Drawing.Printing
Imports System.DBNull
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Windows.Forms
Imports Microsoft.Office.Core
Imports SBS_XMLHandler
Imports SBS_Functions
Imports Microsoft.Win32
Imports System.Globalization.DateTimeFormatInfo
Imports SBS_POS_FORM_DEF
Imports SBSString
Imports MySql.Data.MySqlClient
Imports SBS_Software_Registration
Imports SBS_DateTime
Imports SBS_POSReportObjectUtil
Imports SBS_Device_Manager
Imports System.Management

Public Class frmPointOfSale
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub
#End Region

    'Declare module level variables
    'Database Connection for form
    Dim cnDBConnection As MySqlConnection

    'Declare form specific variables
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
    Private bmQuote As Bitmap
    Private WithEvents pdPOS As System.Drawing.Printing.PrintDocument
    Dim SBS_POS_FORM_DEF_TITLE As Object = "Point Of Sales Module"
    ''' <summary>
    ''' One comma-separated list with no spaces between names; the &amp; joins make the four literal
    ''' pieces a single string, so each piece must keep its trailing comma.
    ''' </summary>
    Dim POS_FORM_SEARCHABLE_FIELDS As Object = _
    "QUOTE_ID,QUOTE_VERSION,QUOTE_STATUS,INVOICE_ID,QUOTE_DATE," & _
    "CUSTOMER_NAME,ABN_ACN_NUMBER,CUSTOMER_ADDRESS,CONTACT_DETAILS," & _
    "REPORT_TEMPLATE,CUST_TYPE,REMARKS,CREATION_DATE,MODIFIED_TIME," & _
    "MODIFIED_BY,CONTACT_NAME"

    Public Property DatabaseConnection() As MySqlConnection
        Get
            Return cnDBConnection
        End Get
        Set(ByVal Value As MySqlConnection)
            cnDBConnection = Value
        End Set
    End Property

    Public Property CurrentDataSet() As DataSet
        Get
            Return dsCurrentDataSet
        End Get
        Set(ByVal Value As DataSet)
            dsCurrentDataSet = Value
        End Set
    End Property
    Public Property CurrentDataRow() As DataRow
        Get
            Return dsCurrentDataRow
        End Get
        Set(ByVal Value As DataRow)
            dsCurrentDataRow = Value
        End Set
    End Property

    Public Property CurrentRowPointer() As Integer
        Get
            Return intRowPointer
        End Get
        Set(ByVal Value As Integer)
            intRowPointer = Value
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


    Public Property LastSQLQuery() As String
        Get
            Return strLastSQLQuery
        End Get
        Set(ByVal Value As String)
            strLastSQLQuery = Value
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

    Public Property SQLWhereClause() As String
        Get
            Return strWhereClause
        End Get
        Set(ByVal Value As String)
            strWhereClause = Value
        End Set
    End Property
    ''' <summary>
    ''' Later steps read what earlier steps set, e.g. the navigation uses the DataSet and count the
    ''' load just produced.
    ''' </summary>
    Private Sub InitialiseForm()
        ' Any runtime error jumps straight to ERROR_HANDLER and skips every remaining step, so a
        ' failed load leaves pdPOS unset and FormMode unchanged.
        On Error GoTo ERROR_HANDLER

        Dim intRecordCount As Integer
        Dim blnARetVal As Boolean

        ApplyColorCustomisation(Me)

#Region "Checking for menu menu_item_checked & ini XML"


        ' Both settings default to "False"; if both are True, the AdvancedSearch block runs second
        ' and wins, and if both are False the menu checks keep their designer state.
        If ReadSettingsInXML("Settings", "EasySearch", Application.StartupPath & "\" & SBS_INI_XML_FILENAME, "False", False) = True Then
            Me.mnuEasySearch.Checked = True
            Me.mnuAdvancedSearch.Checked = False

        End If

        If ReadSettingsInXML("Settings", "AdvancedSearch", Application.StartupPath & "\" & SBS_INI_XML_FILENAME, "False", False) = True Then
            Me.mnuAdvancedSearch.Checked = True
            Me.mnuEasySearch.Checked = False

        End If

#End Region

        ' intRecordCount starts at 0 as an Integer local and is read after this call, as is
        ' LastSQLQuery on the next line.
        CurrentDataSet = LoadMySQLTableIntoDataSet(SBS_QUOTE_TABLE_NAME, _
                                                   DatabaseConnection, "", _
                                                   "", intRecordCount, LastSQLQuery)

        'Store the last SQL query command used to create the current form's DataSet
        LastSQLCommand = LastSQLQuery

        'If records returned, display the first one
        If intRecordCount > 0 Then

            ' Skipped when the count is 0, so an empty quote table leaves CurrentDataRow and
            ' CurrentRowPointer holding whatever they held before.
            blnARetVal = NavigateRecord(SBS_RECORD_NAV_FIRST, CurrentDataSet, CurrentDataRow, CurrentRowPointer)
        End If
        ' Each call builds a fresh PrintDocument; because pdPOS is declared WithEvents, any
        ' Handles pdPOS event handlers move to the new instance.
        pdPOS = New System.Drawing.Printing.PrintDocument
        'Default page setting property
        pdPOS.DefaultPageSettings.Landscape = True

        'Initialise the mode of the form to browse mode
        Me.FormMode = SBS_FORM_MODE_BROWSE

        ' Ends the success path so it does not fall through into the error handler.
        Exit Sub
ERROR_HANDLER:
        ' Passes the file and procedure names with the Err details; after reporting, the sub ends
        ' without retrying any step.
        SBSErrorHandling("frmPointOfSale.vb", "InitialiseForm", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

End Class
