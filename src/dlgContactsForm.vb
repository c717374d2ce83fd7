' Declares one part of a Windows Forms dialog class: a constructor that builds its controls,
' disposal of its component container, the designer controls for a contact's details, and
' form-level state. That state is a MySQL connection, three list-view column sorters, a current
' DataSet and DataRow with a row index, the last SQL text, and identifiers for user, company,
' table, title and form mode. Every part of the partial class can see these fields.
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports System.Data
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports Microsoft.Office

'///-------------------------------------------------------------------------------------\\\
'// Class: dlgContactsForm (Part 1 of 7)                                                  \\
'// Description: This form/dialog provides the main mechanism for the user to communicate \\ 
'//   with the database for contact exchanges.                                            \\
'\\\-------------------------------------------------------------------------------------///

Partial Public Class dlgContactsForm
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Public Sub New()
        ' The base Form is constructed before InitializeComponent creates and places the controls.
        ' Code that touches those controls must come after that call.
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, when disposing is True. The
        ' Nothing check covers a form whose container was never created.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Base disposal runs on both paths, so the form's handle and child controls are always
        ' released.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' This container holds non-control components such as the image list and is disposed above.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses anywhere in the partial class bind to these controls'
    ''' events. Friend exposes the controls to the whole project.
    ''' </summary>
    Friend WithEvents imlContacts As System.Windows.Forms.ImageList
    Friend WithEvents tabContacts As System.Windows.Forms.TabControl
    Friend WithEvents tabContactDetails As System.Windows.Forms.TabPage
    Friend WithEvents lbTimeLastModified As System.Windows.Forms.Label
    Friend WithEvents txtTimeModified As System.Windows.Forms.TextBox
    Friend WithEvents lblModifiedBy As System.Windows.Forms.Label
    Friend WithEvents txtModifiedBy As System.Windows.Forms.TextBox
    Friend WithEvents txtRemarks As System.Windows.Forms.TextBox
    Friend WithEvents lblRemarks As System.Windows.Forms.Label
    Friend WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents cboState As System.Windows.Forms.ComboBox
    Friend WithEvents txtPostCode As System.Windows.Forms.TextBox
    Friend WithEvents lblPostCode As System.Windows.Forms.Label
    Friend WithEvents lblCountry As System.Windows.Forms.Label
    Friend WithEvents cboCountry As System.Windows.Forms.ComboBox
    Friend WithEvents lblDateOfBirth As System.Windows.Forms.Label
    Friend WithEvents dtpDateOfBirth As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblCity As System.Windows.Forms.Label
    Friend WithEvents cboCity As System.Windows.Forms.ComboBox
    Friend WithEvents txtEMail As System.Windows.Forms.TextBox
    Friend WithEvents cmdSend As System.Windows.Forms.Button
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents pctNameCard As System.Windows.Forms.PictureBox
    Friend WithEvents grpNameCard As System.Windows.Forms.GroupBox
    Friend WithEvents txtHomeNo As System.Windows.Forms.TextBox
    Friend WithEvents lblHomeNo As System.Windows.Forms.Label
    Friend WithEvents txtWorkNo As System.Windows.Forms.TextBox
    Friend WithEvents lblWorkNo As System.Windows.Forms.Label
    Friend WithEvents txtFaxNo As System.Windows.Forms.TextBox
    Friend WithEvents lblFaxNo As System.Windows.Forms.Label
    Friend WithEvents txtMobileNo As System.Windows.Forms.TextBox
    Friend WithEvents lblMobileNo As System.Windows.Forms.Label
#End Region

#Region "Form-Level variables, constants, component controls and procedures"
    ''' <summary>
    ''' This connection is a single field shared by all parts of the class.
    ''' </summary>
    Dim cnDBConnection As MySqlConnection
    Dim objLvDocSorter As clsListViewColumnSorter
    Dim objLvXtraInfoSorter As clsListViewColumnSorter
    Dim objLvwHistorySorter As clsListViewColumnSorter

    ''' <summary>
    ''' A Boolean field starts as False, and the row index below starts at 0.
    ''' </summary>
    Dim blnHasBeenChanged As Boolean
    Dim dsCurrentDataSet As System.Data.DataSet
    Dim dsCurrentDataRow As System.Data.DataRow
    Dim intRowPointer As Integer

    Dim strLastSQLCommand As String
    Dim strLastSQLQuery As String


    Private strCurrentUserID As String
    Private strCompanyID As String
    Private strMasterTable As String
    Private strCurrentTitleStub As String
    Private strFormMode As String
    Private strCurrentContactID As String

    ''' <summary>
    ''' This is typed Object though it holds a String, so any concatenation with it is resolved at
    ''' run time. The trailing space separates whatever text is appended.
    ''' </summary>
    Dim SBS_CONTACT_FORM_DEF_TITLE As Object = "Contact for "
#End Region

End Class
