' Manages the company form's list of linked documents: it loads the document rows whose owner and
' key point at the company in txtCompanyID, and it deletes selected documents. Loading puts
' DOCUMENT_ID in each item's Tag and DOCUMENT_PATH in SubItems(2). Deleting reads those two values
' back, removes each row and then its file, and reloads the list. Both procedures record their SQL
' in LastSQLCommand.
Option Explicit On

Imports MySql.Data.MySqlClient
Imports System.IO
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.DateAndTime

Partial Public Class frmCRMCompany
    Inherits System.Windows.Forms.Form

    Private Sub PopulateDocumentListBox(ByVal strCustomerID As String)
        ' *************************************************************************************************
        ' Procedure:        PopulateDocumentListBox
        ' Description:      Load the items in the document list box
        ' Created:          6/09/2004
        ' Parameters/Inputs:
        '                   - strCustomerID (String)
        ' *************************************************************************************************

        On Error GoTo PopulateDocumentListBox_Error

        Dim dsTemp As DataSet
        Dim rowCurrent As DataRow
        Dim intcount As Integer
        Dim lvwListItem As ListViewItem
        Dim intRecordCount As Integer

        lvwDocuments.Items.Clear()

        ' Backslashes are doubled before single quotes are doubled, so the value stays inside its
        ' quotes in the SQL; O'Brien\Co becomes O''Brien\\Co. LastSQLQuery goes to the loader and
        ' is then copied into LastSQLCommand.
        dsTemp = LoadMySQLTableIntoDataSet(SBS_CRM_DOCUMENTS_TABLE_NAME, DatabaseConnection,
                                           " TABLE_OWNER = '" & SBS_CRM_COMPANY_TABLE_NAME & "' AND KEY_FIELDNAME_1 = 'COMPANY_ID' AND KEY_FIELDVALUE_1 = '" & Replace(Replace(txtCompanyID.Text, "\", "\\"), "'", "''") & "' ", "", intRecordCount, LastSQLQuery)
        LastSQLCommand = LastSQLQuery
        ' cycle through the data set and add items to the list box
        If intRecordCount > 0 Then
            For intcount = 0 To (dsTemp.Tables(0).Rows.Count - 1)
                rowCurrent = dsTemp.Tables(0).Rows(intcount)
                ' The item text is DOCUMENT_TYPE, which puts DOCUMENT_NAME at SubItems(1) and
                ' DOCUMENT_PATH at SubItems(2), the index DeleteDocuments reads.
                lvwListItem = New ListViewItem(DBNullToString(rowCurrent("DOCUMENT_TYPE"), False))
                ' The Tag carries the record key that DeleteDocuments uses in its WHERE clause.
                lvwListItem.Tag = DBNullToString(rowCurrent("DOCUMENT_ID"), False)
                lvwListItem.SubItems.Add(DBNullToString(rowCurrent("DOCUMENT_NAME"), False))
                lvwListItem.SubItems.Add(DBNullToString(rowCurrent("DOCUMENT_PATH"), False))
                lvwListItem.SubItems.Add(DBNullToString(rowCurrent("REMARKS"), False))
                lvwListItem.SubItems.Add(DBNullToString(rowCurrent("CREATED_BY"), False))
                lvwListItem.SubItems.Add(DBNullToString(rowCurrent("CREATION_DATE"), False))
                lvwListItem.SubItems.Add(DBNullToString(rowCurrent("MODIFIED_BY"), False))
                lvwListItem.SubItems.Add(DBNullToString(rowCurrent("MODIFIED_TIME"), False))
                lvwDocuments.Items.AddRange(New ListViewItem() {lvwListItem})
            Next
        End If

Exit Sub

PopulateDocumentListBox_Error: SBSErrorHandling("frmCRMCompany.vb", "PopulateDocumentListBox", Err.Number, Err.Source, Err.Description, "", "")
End Sub

    Private Sub DeleteDocuments()
        ' *************************************************************************************************
        ' Procedure:        DeleteDocuments
        ' Description:      Delete the selected documents
        ' Created:          6/09/2004
        ' Changes:          11/11/2004 - Documents can now be links to other directories
        ' Parameters/Inputs:
        '                   - None
        '
        ' *************************************************************************************************
        Dim intCount As Integer
        Dim strSQLCmd As String
        Dim blnOK As Boolean
        Dim objListViewItem As ListViewItem

        On Error GoTo DeleteDocuments_Error

        ' Confirmation is asked before the selection is checked, so with nothing selected the user
        ' answers Yes and then gets the select-an-item message.
        If MsgBox("Are you sure that you wish to delete these documents? Deleted documents cannot be restored.", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "Delete documents") = MsgBoxResult.No Then Exit Sub
        If lvwDocuments.SelectedItems.Count < 1 Then
            MsgBox("Please select the document to be deleted from the list.", MsgBoxStyle.Information, "Please select an item")
            Exit Sub
        End If
        For intCount = 0 To (lvwDocuments.SelectedItems.Count - 1)
            ' delete the documents from the table
            strSQLCmd = "DELETE FROM DOCUMENTS WHERE DOCUMENT_ID = '" & Replace(Replace(CStr(lvwDocuments.SelectedItems(intCount).Tag), "\", "\\"), "'", "''") & "' "
            blnOK = ExecuteMySQLStatement(strSQLCmd, DatabaseConnection, "")
            LastSQLCommand = strSQLCmd
            objListViewItem = lvwDocuments.SelectedItems(intCount)
            ' The file is removed only when its row was deleted. A failed file delete is reported
            ' and the loop carries on, so later selected documents and the reload still run.
            If blnOK Then
                On Error Resume Next
                ' SubItems(2) is the DOCUMENT_PATH column filled by PopulateDocumentListBox.
                File.Delete(objListViewItem.SubItems(2).Text)
                If Err.Number <> 0 Then SBSErrorHandling("frmCRMCompany.vb", "DeleteDocuments", Err.Number, Err.Source, Err.Description, "", "")
                On Error GoTo DeleteDocuments_Error
            End If
        Next
        ' Reloading rebuilds the list from the table, so deleted rows disappear even if their
        ' files could not be removed.
        PopulateDocumentListBox(txtCompanyID.Text)

Exit Sub

' Any error outside the guarded file delete ends the procedure here, so the remaining selected
' documents are skipped and the list is not reloaded.
DeleteDocuments_Error: SBSErrorHandling("frmCRMCompany.vb", "DeleteDocuments", Err.Number, Err.Source, Err.Description, "", "")
End Sub

End Class
