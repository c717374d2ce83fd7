' A dialog that attaches a document file to an owner record and stores its details in the
' documents table. In new mode it copies or moves the chosen file into a folder built from a
' configured root path, the owner table name and up to two key name/value pairs, then inserts a
' row describing it. In browse and update mode it loads the existing row by document ID and leaves
' the file itself fixed. The caller must set the connection, FormMode, OwnerTableName, key fields
' and, outside new mode, ContactDocID before the form loads, because InitialiseForm reads them on
' Load. Edits set HasBeenChanged, which enables Save; Save uploads the file first, then writes the
' record.
Option Explicit On

Imports MySql.Data.MySqlClient
Imports System.IO

Public Class dlgDocuments
    Inherits System.Windows.Forms.Form


    Private cnDBConnection As MySqlConnection

    Private blnHasBeenChanged As Boolean
    Private dsCurrentDataSet As DataSet
    Private dsCurrentDataRow As DataRow
    Private intRowPointer As Integer

    Private strLastSQLCommand As String
    Private strLastSQLQuery As String
    Private strCurrentUserID As String
    Private strFormMode As String
    Private strCurrentContactID As String
    ''' <summary>
    ''' Serves both as the folder name under the documents root and as the lookup key that fills the
    ''' document type combo.
    ''' </summary>
    Private strOwnerTableName As String
    Private strKeyFieldName1 As String
    Private strKeyFieldValue1 As String
    Private strKeyFieldName2 As String
    Private strKeyFieldValue2 As String

    ''' <summary>
    ''' Matched against DOCUMENT_ID when an existing record is loaded in browse or update mode.
    ''' </summary>
    Private strContactDocID As String
    Private strCallerModuleID As String

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Property DatabaseConnection() As MySqlConnection
        Get
            DatabaseConnection = cnDBConnection
        End Get
        Set(ByVal Value As MySqlConnection)
            cnDBConnection = Value
        End Set
    End Property
    Public Property CurrentDataSet() As DataSet
        Get
            CurrentDataSet = dsCurrentDataSet
        End Get
        Set(ByVal Value As DataSet)
            dsCurrentDataSet = Value
        End Set
    End Property
    Public Property CurrentDataRow() As DataRow
        Get
            CurrentDataRow = dsCurrentDataRow
        End Get
        Set(ByVal Value As DataRow)
            dsCurrentDataRow = Value
        End Set
    End Property
    Public Property CurrentRowPointer() As Integer
        Get
            CurrentRowPointer = intRowPointer
        End Get
        Set(ByVal Value As Integer)
            intRowPointer = Value
        End Set
    End Property
    Public Property LastSQLCommand() As String
        Get
            LastSQLCommand = strLastSQLCommand
        End Get
        Set(ByVal Value As String)
            strLastSQLCommand = Value
        End Set
    End Property
    Public Property LastSQLQuery() As String
        Get
            LastSQLQuery = strLastSQLQuery
        End Get
        Set(ByVal Value As String)
            strLastSQLQuery = Value
        End Set
    End Property
    Public Property CurrentUserID() As String
        Get
            CurrentUserID = strCurrentUserID
        End Get
        Set(ByVal Value As String)
            strCurrentUserID = Value
        End Set
    End Property

    Public Property OwnerTableName() As String
        Get
            OwnerTableName = strOwnerTableName
        End Get
        Set(ByVal Value As String)
            strOwnerTableName = Value
        End Set
    End Property

    Public Property KeyFieldName1() As String
        Get
            KeyFieldName1 = strKeyFieldName1
        End Get
        Set(ByVal Value As String)
            strKeyFieldName1 = Value
        End Set
    End Property

    Public Property KeyFieldValue1() As String
        Get
            KeyFieldValue1 = strKeyFieldValue1
        End Get
        Set(ByVal Value As String)
            strKeyFieldValue1 = Value
        End Set
    End Property
    Public Property KeyFieldName2() As String
        Get
            KeyFieldName2 = strKeyFieldName2
        End Get
        Set(ByVal Value As String)
            strKeyFieldName2 = Value
        End Set
    End Property

    Public Property KeyFieldValue2() As String
        Get
            KeyFieldValue2 = strKeyFieldValue2
        End Get
        Set(ByVal Value As String)
            strKeyFieldValue2 = Value
        End Set
    End Property
    Public Property ContactDocID() As String
        Get
            ContactDocID = strContactDocID
        End Get
        Set(ByVal Value As String)
            strContactDocID = Value
        End Set
    End Property
    Public Property CallerModuleID() As String
        Get
            CallerModuleID = strCallerModuleID
        End Get
        Set(ByVal Value As String)
            strCallerModuleID = Value
        End Set
    End Property
    ''' <summary>
    ''' The setter also drives the Save button, so setting this flag is the only place Save gets
    ''' enabled or disabled here.
    ''' </summary>
    Public Property HasBeenChanged() As Boolean
        Get
            HasBeenChanged = blnHasBeenChanged
        End Get
        Set(ByVal Value As Boolean)
            blnHasBeenChanged = Value
            If blnHasBeenChanged = True Then
                cmdSave.Enabled = True
            Else
                cmdSave.Enabled = False


            End If
        End Set
    End Property
    Public Property FormMode() As String
        Get
            FormMode = strFormMode
        End Get
        Set(ByVal Value As String)
            strFormMode = Value
        End Set
    End Property


    Private Sub cmdBrowsePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowsePath.Click

        ' On Error sends any runtime error to SBSErrorHandling with the file and routine name, the
        ' same pattern each routine below follows.
        On Error GoTo Err_Handler
        '--MODULE CONTROL STARTS HERE--

        ofdFileBrowse.ShowDialog()

        ' Only the first selected file is used; if nothing was chosen the path box keeps its
        ' previous text.
        If ofdFileBrowse.FileNames.Length > 0 Then
            txtDocPath.Text = ofdFileBrowse.FileNames(0)

        End If


        '--MODULE CONTROL ENDS HERE--

        Exit Sub
Err_Handler: SBSErrorHandling("dlgDocuments.vb", "cmdBrowsePath_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        On Error GoTo Err_Handler
        '--MODULE CONTROL STARTS HERE--


        Me.Close()

        '--MODULE CONTROL ENDS HERE--

        Exit Sub
Err_Handler: SBSErrorHandling("dlgDocuments.vb", "cmdCancel_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' In update mode strDocStoragePath is never assigned, which is harmless because the update
    ''' branch of SaveContactDocData does not use it.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim frmApplicationMsg As New dlgApplicationMsg
        Dim strDocStoragePath As String


        On Error GoTo Err_Handler
        '--MODULE CONTROL STARTS HERE--

        If Trim(txtDocPath.Text) = "" Then
            MsgBox("Please choose a file to be uploaded", MsgBoxStyle.Information, "No file has been choosen")
            Exit Sub
        End If

        ' The file is placed in storage before any database write, so the insert can record where
        ' the file ended up.
        If FormMode = SBS_FORM_MODE_NEW Then
            frmApplicationMsg.lblAppMsg.Text = "Uploading " & txtDocPath.Text & " into storage. Depending on bandwith and file size ,this might take some time.."
            ' Show is non-modal, so the message stays up while the upload and save run on the same
            ' thread.
            frmApplicationMsg.Show()


            ' A False result covers a missing root folder setting, a file already at the target
            ' path, or an error, and in each case no record is written.
            If UploadDocuments(txtDocPath.Text, strDocStoragePath) = False Then
                frmApplicationMsg.Close()
                Exit Sub
            End If
        End If

        frmApplicationMsg.lblAppMsg.Text = "Saving the record into database..."
        ' DoEvents lets the progress label repaint before the database work blocks the UI thread.
        System.Windows.Forms.Application.DoEvents()


        If strFormMode = SBS_FORM_MODE_NEW Then
            SaveContactDocData(True, strDocStoragePath)

        Else

            SaveContactDocData(False, strDocStoragePath)

        End If


        frmApplicationMsg.Close()
        '--MODULE CONTROL ENDS HERE--

        Exit Sub
Err_Handler: SBSErrorHandling("dlgDocuments.vb", "cmdSave_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub dlgDocuments_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error GoTo Err_Handler
        '--MODULE CONTROL STARTS HERE--

        InitialiseForm()


        '--MODULE CONTROL ENDS HERE--

        Exit Sub
Err_Handler: SBSErrorHandling("dlgDocuments.vb", "dlgDocuments_Load", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cboDocType_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDocType.TextChanged
        ' Browse mode is excluded, so viewing a record never enables Save.
        If strFormMode = SBS_FORM_MODE_UPDATE Or strFormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub txtDocName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDocName.TextChanged
        If strFormMode = SBS_FORM_MODE_UPDATE Or strFormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub txtRemarks_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRemarks.TextChanged
        If strFormMode = SBS_FORM_MODE_UPDATE Or strFormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If
    End Sub

    ''' <summary>
    ''' The local dsCurrentDataSet hides the field of the same name, so the loaded data set is not
    ''' kept on the form.
    ''' </summary>
    Private Sub InitialiseForm()
        Dim dsCurrentDataSet As DataSet
        Dim drData As DataRow
        Dim intRecCount As Integer
        Dim blnGoalApplied As Boolean
        Dim strErrMsg As String



        On Error GoTo Err_Handler
        '--MODULE CONTROL STARTS HERE--


        ApplyColorCustomisation(Me)

        If strFormMode = SBS_FORM_MODE_BROWSE Or strFormMode = SBS_FORM_MODE_UPDATE Then

            ' ContactDocID is escaped before it goes into the WHERE text, and a Nothing ID becomes
            ' an empty string, which would normally match no row.
            dsCurrentDataSet = LoadMySQLTableIntoDataSet(SBS_CRM_DOCUMENTS_TABLE_NAME, DatabaseConnection, "DOCUMENT_ID = '" & MySqlHelper.EscapeString(If(ContactDocID, "")) & "'", "", intRecCount, strErrMsg)

            If intRecCount > 0 Then

                drData = dsCurrentDataSet.Tables(0).Rows(0)
                blnGoalApplied = PopulateScreen(drData)

                ' An existing record keeps its stored file, so only the type, name and remarks can
                ' be edited.
                cmdBrowsePath.Enabled = False
                rbCopyFile.Enabled = False
                rbMoveFile.Enabled = False


            End If
        End If

        ' The combo is filled from lookups keyed by the owner table after the record's own type
        ' text has already been written into it.
        blnGoalApplied = PopulateComboBoxWithLookup(Me.OwnerTableName, cboDocType, cnDBConnection)
        Me.Text = Me.Text + " - [" & strFormMode & "] "
        ' PopulateScreen fires the TextChanged handlers, which set the flag, so it is reset last
        ' to start with Save disabled.
        Me.HasBeenChanged = False


        '--MODULE CONTROL ENDS HERE--

        Exit Sub
Err_Handler: SBSErrorHandling("dlgDocuments.vb", "InitialiseForm", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Copies one documents row into the text boxes, with DBNullToString turning database nulls
    ''' into strings.
    ''' </summary>
    Private Function PopulateScreen(ByVal drData As DataRow) As Boolean

        On Error GoTo Err_Handler
        '--MODULE CONTROL STARTS HERE--

        txtDocID.Text = DBNullToString(drData.Item("DOCUMENT_ID"), False)
        cboDocType.Text = DBNullToString(drData.Item("DOCUMENT_TYPE"), False)
        txtDocName.Text = DBNullToString(drData.Item("DOCUMENT_NAME"), False)
        txtDocPath.Text = DBNullToString(drData.Item("DOCUMENT_PATH"), False)
        txtRemarks.Text = DBNullToString(drData.Item("REMARKS"), False)

        '--MODULE CONTROL ENDS HERE--

        Exit Function
Err_Handler: SBSErrorHandling("dlgDocuments.vb", "PopulateScreen", Err.Number, Err.Source, Err.Description, "", "")
    End Function
    Private Sub SaveContactDocData(ByVal blnInsert As Boolean, ByVal strStoragepath As String)

        Dim strSettingsXMLFileName As String
        Dim blnLookupOptionEnabled As Boolean
        Dim blnGoalApplied As Boolean


        On Error GoTo Err_Handler
        '--MODULE CONTROL STARTS HERE--

        strSettingsXMLFileName = Application.StartupPath & "\" & SBS_INI_XML_FILENAME
        blnLookupOptionEnabled = CBool(ReadSettingsInXML("Settings", "LookupOption", strSettingsXMLFileName, "False", False))
        ' Lookup values are checked against the document type combo before the insert or update so
        ' the chosen type goes through CheckLookupValues first.
        CheckLookupValues(cboDocType, Me.OwnerTableName, Me.DatabaseConnection)

        If blnInsert = True Then
            ' InsertDocuments and UpdateDocuments read their values from this form, which is
            ' passed as Me.
            If InsertDocuments(Me, strStoragepath) Then
                MsgBox("The record was successfully inserted", MsgBoxStyle.Information, "Successful insertion")
            Else
                ' When the insert fails, the upload is undone: a moved file is moved back to the
                ' original path, and a copied file is deleted from storage.
                If rbMoveFile.Checked = True Then
                    File.Move(strStoragepath, txtDocPath.Text)
                ElseIf rbCopyFile.Checked = True Then
                    File.Delete(strStoragepath)
                End If
                Exit Sub
            End If
        Else
            If UpdateDocuments(Me) Then
                MsgBox("The record was successfully updated", MsgBoxStyle.Information, "Successful update")
            Else
                Exit Sub
            End If
        End If

        ' The dialog closes after a successful insert or update.
        Me.Close()
        '--MODULE CONTROL ENDS HERE--

        Exit Sub
Err_Handler: SBSErrorHandling("dlgDocuments.vb", "SaveContactDocData", Err.Number, Err.Source, Err.Description, "", "")
    End Sub
    ''' <summary>
    ''' Builds the target folder and copies or moves the source file into it, handing the full
    ''' target path back through strStoragePath.
    ''' </summary>
    Private Function UploadDocuments(ByVal strSourceFile As String, ByRef strStoragePath As String) As Boolean
        Dim strDocumentRootPath As String
        Dim strDocumentPath As String
        Dim strTempFileName As String
        Dim diTempDirectoryInfo As DirectoryInfo

        On Error GoTo Err_Handler
        '--MODULE CONTROL STARTS HERE--

        strDocumentRootPath = ReadSettingsInXML("Settings", "Document Root Path", Application.StartupPath & "\" & SBS_INI_XML_FILENAME, "", False)

        ' A blank value or the text <NULL> both count as unset; Exit Function then returns the
        ' default False.
        If Trim(strDocumentRootPath) = "" Or Trim(strDocumentRootPath) = "<NULL>" Then
            MsgBox("The root document folder has not been setup properly, please set this up before uploading documents", MsgBoxStyle.Information, "Root document folder has not been setup")
            Exit Function
        End If

        ' For example, with OwnerTableName CONTACTS and KeyFieldName1 CONTACT_ID with value 42,
        ' the folder is the root plus SBS_FOLDER_DOCUMENTS plus \CONTACTS\CONTACT_ID-42, and a
        ' second key adds one more level.
        strDocumentPath = strDocumentRootPath & SBS_FOLDER_DOCUMENTS & "\" & OwnerTableName

        If Trim(KeyFieldName1) <> "" Then
            strDocumentPath = strDocumentPath & "\" & KeyFieldName1 & "-" & KeyFieldValue1
        End If

        If Trim(KeyFieldName2) <> "" Then
            strDocumentPath = strDocumentPath & "\" & KeyFieldName2 & "-" & KeyFieldValue2
        End If

        ' CreateDirectory builds every missing folder level and does nothing to folders that
        ' already exist.
        diTempDirectoryInfo = Directory.CreateDirectory(strDocumentPath)

        ' The stored file keeps the source file's name and extension, so two uploads with the same
        ' name for the same keys collide.
        strStoragePath = strDocumentPath & "\" & ExtractFileNameWithExtension(strSourceFile)

        ' Existing files are never overwritten; the user is told and nothing is uploaded.
        If File.Exists(strStoragePath) Then
            MsgBox(strStoragePath & " already exist. This document will not be uploaded", MsgBoxStyle.Information, "File already exist")
            Return False
        Else
            If rbMoveFile.Checked = True Then
                File.Move(strSourceFile, strStoragePath)
            End If

            If rbCopyFile.Checked = True Then
                File.Copy(strSourceFile, strStoragePath)
            End If
        End If

        '--MODULE CONTROL ENDS HERE--

        Return True

' After logging, the error path returns False so cmdSave_Click stops before saving a record.
Err_Handler: SBSErrorHandling("dlgDocuments.vb", "UploadDocuments", Err.Number, Err.Source, Err.Description, "", "")
        Return False

    End Function
End Class
