' Shows a contact's address in txtContactDetails, taking the contact ID from the bracketed suffix
' of strContactName and the company ID from the bracketed suffix of cboCustCompName.Text. It looks
' up the matching COMPANY_CONTACTS row and joins the non-blank address fields into multi-line
' text. Any runtime error goes to SBSErrorHandling.
Imports MySql.Data.MySqlClient
Imports System.Math
Imports CrystalDecisions.Shared
Partial Public Class frmQuote
    Inherits System.Windows.Forms.Form

    Private Sub PopulateWithContactID(ByVal strContactName As String)
        On Error GoTo PopulateWithContactID_Error

        Dim strSQL As String
        Dim lngRecordCount As Integer
        Dim Success As Boolean
        Dim DataSet As DataSet
        Dim Datarow As DataRow
        Dim strCustomerCompanyID As String
        Dim strCustomerContactID As String
        Dim SplitStringArray() As String

        ' For "Jane Smith [42]", element 1 is "42]" and removing "]" leaves "42". Text with no "["
        ' makes element 1 out of range, which jumps to the error handler.
        SplitStringArray = Split(strContactName, "[")
        strCustomerContactID = SplitStringArray(1)
        strCustomerContactID = Replace(strCustomerContactID, "[", "")
        strCustomerContactID = Replace(strCustomerContactID, "]", "")
        SplitStringArray = Split(Trim(cboCustCompName.Text), "[")
        strCustomerCompanyID = SplitStringArray(1)
        strCustomerCompanyID = Replace(strCustomerCompanyID, "[", "")
        strCustomerCompanyID = Replace(strCustomerCompanyID, "]", "")
        ' Both IDs are escaped and quoted, and the row must match both the contact and the
        ' company.
        strSQL = "SELECT * FROM COMPANY_CONTACTS WHERE CONTACT_ID  = '" & MySqlHelper.EscapeString(strCustomerContactID) & "' AND COMPANY_ID = '" & MySqlHelper.EscapeString(strCustomerCompanyID) & "' "
        Success = RetrieveMySQLData(strSQL, DatabaseConnection, DataSet, lngRecordCount, 0)

        ' When nothing matches, the box keeps its earlier text rather than being cleared.
        If lngRecordCount < 1 Then Exit Sub

        ' Only the first matching row is read.
        Datarow = DataSet.Tables(0).Rows(0)
        txtContactDetails.Text = Trim(DBNullToString(Datarow.Item("ADDRESS_1")))
        If Trim(DBNullToString(Datarow.Item("ADDRESS_2"))) <> "" Then
            txtContactDetails.Text = txtContactDetails.Text & vbNewLine & Trim(DBNullToString(Datarow.Item("ADDRESS_2")))
        End If
        ' Each blank field is skipped. ADDRESS_1 "1 High St", SUBURB "Kew" and POSTCODE "3101"
        ' give "1 High St," then a new line with "Kew,3101".
        If Trim(DBNullToString(Datarow.Item("SUBURB"))) <> "" Then
            txtContactDetails.Text = txtContactDetails.Text & "," & vbNewLine & Trim(DBNullToString(Datarow.Item("SUBURB")))
        End If
        If Trim(DBNullToString(Datarow.Item("POSTCODE"))) <> "" Then
            txtContactDetails.Text = txtContactDetails.Text & "," & Trim(DBNullToString(Datarow.Item("POSTCODE")))
        End If
        If Trim(DBNullToString(Datarow.Item("CITY"))) <> "" Then
            txtContactDetails.Text = txtContactDetails.Text & "," & vbNewLine & Trim(DBNullToString(Datarow.Item("CITY")))
        End If
        If Trim(DBNullToString(Datarow.Item("STATE"))) <> "" Then
            txtContactDetails.Text = txtContactDetails.Text & "," & Trim(DBNullToString(Datarow.Item("STATE")))
        End If
        If Trim(DBNullToString(Datarow.Item("COUNTRY"))) <> "" Then
            txtContactDetails.Text = txtContactDetails.Text & "," & vbNewLine & Trim(DBNullToString(Datarow.Item("COUNTRY")))
        End If
        Exit Sub

PopulateWithContactID_Error:

        ' Appending ".vb", upper-casing, then removing ".VB" leaves the form name in capitals.
        Call SBSErrorHandling(Replace(UCase(Me.Name & ".vb"), ".VB", ""), "PopulateWithContactID", Err.Number, Err.Source, Err.Description)
        Exit Sub
    End Sub
End Class
