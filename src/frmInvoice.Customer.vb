' Switches the invoice between company and customer naming and fills the contact details box from
' a stored contact record. SwitchCustomerType sets strCustomerType and the button's caption and
' Tag, refills cboCustCompName when the matching CRM flag is 1, and flags unsaved changes in new
' or update mode. PopulateWithContactID reads the contact ID and the company ID from the bracketed
' text of the chosen contact and of cboCustCompName, so a name ending in "[id]" must already be
' selected.
Option Explicit On

Imports MySql.Data
Imports MySql.Data.MySqlClient

Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form

    Private Sub SwitchCustomerType(ByVal strCurrentCustomerType As Object)

        On Error GoTo Err_Execute

        ' Both tests read the unchanged parameter rather than strCustomerType, so a call switches
        ' once, not back again.
        If strCurrentCustomerType = SBS_COMPANY_TYPE_CUSTOMER Then
            cmdChangeCustType.Text = "Company Name"
            strCustomerType = SBS_COMPANY_TYPE_COMPANY
            cmdChangeCustType.Tag = SBS_COMPANY_TYPE_COMPANY
            If SBS_CRM_COMPANY_I = 1 Then
                PopulateComboBoxWithCompanyNames(cboCustCompName, DatabaseConnection)
            End If
            ' Other form modes are left without the changed flag.
            If (FormMode = SBS_FORM_MODE_UPDATE) Or (FormMode = SBS_FORM_MODE_NEW) Then
                HasBeenChanged = True
            End If
        End If

        If strCurrentCustomerType = SBS_COMPANY_TYPE_COMPANY Then
            cmdChangeCustType.Text = "Customer Name"
            strCustomerType = SBS_COMPANY_TYPE_CUSTOMER
            cmdChangeCustType.Tag = SBS_COMPANY_TYPE_CUSTOMER
            ' Contacts and their details are cleared on leaving company mode.
            cboContacts.Items.Clear()
            txtContactDetails.Text = ""
            If SBS_CRM_CUSTOMER_I = 1 Then
                PopulateComboBoxWithCustNames(cboCustCompName, DatabaseConnection)
            End If
            If (FormMode = SBS_FORM_MODE_UPDATE) Or (FormMode = SBS_FORM_MODE_NEW) Then
                HasBeenChanged = True
            End If
        End If

        Exit Sub

Err_Execute:
        SBSErrorHandling("frmInvoice.vb", "SwitchCustomerType", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub PopulateWithContactID(ByVal strContactName As String)
        On Error GoTo Err_Execute

        Dim strSQLStatement As String
        Dim dsTempDataSet As DataSet
        Dim intTempRecordCount As Integer
        Dim blnDataRetrieved As Boolean
        Dim rowTempRow As DataRow

        Dim strContactID As String
        Dim strCustomerID As String

        Dim strTempArray() As String

        'Pick out the contact ID
        strTempArray = Split(strContactName, "[")
        ' For "Contact Name [42]", splitting on "[" gives "Contact Name " and "42]", so element 1
        ' stripped of brackets is "42"; text without "[" raises an index error, which goes to
        ' Err_Execute.
        strContactID = strTempArray(1)
        strContactID = Replace(strContactID, "[", "")
        strContactID = Replace(strContactID, "]", "")

        'Get the Customer ID of the Customer
        strTempArray = Split(Trim(cboCustCompName.Text), "[")
        ' Only the piece after the first "[" is used, so a name with a second "[" keeps trailing
        ' text in the ID.
        strCustomerID = strTempArray(1)
        strCustomerID = Replace(strCustomerID, "[", "")
        strCustomerID = Replace(strCustomerID, "]", "")

        strSQLStatement = "SELECT * FROM COMPANY_CONTACTS WHERE CONTACT_ID  = '" & MySqlHelper.EscapeString(If(strContactID, "")) & _
            "' AND COMPANY_ID = '" & MySqlHelper.EscapeString(If(strCustomerID, "")) & "' "

        blnDataRetrieved = RetrieveMySQLData(strSQLStatement, DatabaseConnection, dsTempDataSet, intTempRecordCount, 0, "")

        ' With no match, the details box keeps its earlier text.
        If intTempRecordCount < 1 Then
            Exit Sub
        End If

        rowTempRow = dsTempDataSet.Tables(0).Rows(0)

        ' Only the first row is used; blank fields are skipped, so ADDRESS_1 "1 Main Rd", SUBURB
        ' "Northside" and POSTCODE "1234" give "1 Main Rd," newline "Northside,1234".
        txtContactDetails.Text = Trim(DBNullToString(rowTempRow("ADDRESS_1"), False))

        If Trim(DBNullToString(rowTempRow("ADDRESS_2"), False)) <> "" Then
            txtContactDetails.Text = txtContactDetails.Text & vbNewLine & Trim(DBNullToString(rowTempRow("ADDRESS_2"), False))
        End If

        If Trim(DBNullToString(rowTempRow("SUBURB"), False)) <> "" Then
            txtContactDetails.Text = txtContactDetails.Text & "," & vbNewLine & Trim(DBNullToString(rowTempRow("SUBURB"), False))
        End If

        If Trim(DBNullToString(rowTempRow("POSTCODE"), False)) <> "" Then
            txtContactDetails.Text = txtContactDetails.Text & "," & Trim(DBNullToString(rowTempRow("POSTCODE"), False))
        End If

        If Trim(DBNullToString(rowTempRow("CITY"), False)) <> "" Then
            txtContactDetails.Text = txtContactDetails.Text & "," & vbNewLine & Trim(DBNullToString(rowTempRow("CITY"), False))
        End If

        If Trim(DBNullToString(rowTempRow("STATE"), False)) <> "" Then
            txtContactDetails.Text = txtContactDetails.Text & "," & Trim(DBNullToString(rowTempRow("STATE"), False))
        End If

        If Trim(DBNullToString(rowTempRow("COUNTRY"), False)) <> "" Then
            txtContactDetails.Text = txtContactDetails.Text & "," & vbNewLine & Trim(DBNullToString(rowTempRow("COUNTRY"), False))
        End If

        Exit Sub
Err_Execute:

        SBSErrorHandling("frmInvoice.vb", "PopulateWithCompCustID", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

End Class
