Option Strict Off
Option Explicit On

Imports MySql.Data.MySqlClient
Public Class frmStandardEntryForm
    Inherits System.Windows.Forms.Form

#Region "Class level Variables"
    'This class contains common functionality and is designed to be inherited by a standard
    ' data entry form (hence the name).  It will contain common attributes, enabling the
    ' developer to concentrate on getting their form design out of the designer and to add
    ' common code simply.

    ' Form inheriting this form must respond to the add, update, delete, cancel, and navigation
    ' requirements in their own way.

    ' Other common activities such as setting form mode between Browse, Edit, and New moodes
    ' is automatic.

    ' Class level variables
    Private cnDBConnection As MySqlConnection
    Private strFormMode As String
    Private blnHasBeenChanged As Boolean
    Private dsCurrentDataSet As DataSet
    Private dsCurrentDataRow As DataRow
    ''' <summary>
    ''' This pointer is only stored. Nothing here moves it when CurrentDataRow changes, so
    ''' inheriting forms must keep the two in step.
    ''' </summary>
    Private intRowPointer As Integer
    Private strLastSQLCommand As String
    Private strCurrentUserID As String
#End Region
#Region "Class Properties"
    ' Class properties - getters and setters for class level variables
    ' if form needs to use a different connection to the database to the global one, can be set here
    Public Property DatabaseConnection() As MySqlConnection
        Get
            Return cnDBConnection
        End Get
        Set(ByVal Value As MySqlConnection)
            ' Nothing in this class opens, closes or disposes this connection. That is left to
            ' whoever sets it.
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
    Public Property CurrentUserID() As String
        Get
            Return strCurrentUserID
        End Get
        Set(ByVal Value As String)
            strCurrentUserID = Value
        End Set
    End Property
    ' setting the form mode also changes the navigation bar to suit the mode
    Public Property FormMode() As String
        Get
            Return strFormMode
        End Get
        Set(ByVal Value As String)
            strFormMode = Value
            ' Any string is stored, but ChangeFormMode only acts on the three mode constants. Any
            ' other value is kept here while the buttons and menus stay as they were.
            ChangeFormMode(strFormMode)
        End Set
    End Property
    ' indicator as to whether any data has been changed on the form
    Public Property HasBeenChanged() As Boolean
        Get
            Return blnHasBeenChanged
        End Get
        Set(ByVal Value As Boolean)
            blnHasBeenChanged = Value
            ' ChangeFormMode enables the toolbar save button in every known mode, and the menu
            ' save item in new and update modes. Setting FormMode after this property has been set
            ' to False therefore turns save back on.
            If blnHasBeenChanged = True Then
                ' if record has been changed, change navigation bar so save record can
                ' be selected.
                cmdSave.Enabled = True
                tbbSaveRecord.Enabled = True
                mnuSaveRecord.Enabled = True
            Else
                ' if record has not been changed, only offer navigation
                cmdSave.Enabled = False
                ' cmdSave starts disabled in the designer, but the toolbar and menu save start
                ' enabled. They only match once this setter or a mode change has run.
                tbbSaveRecord.Enabled = False
                mnuSaveRecord.Enabled = False
            End If
        End Set
    End Property
#End Region
#Region "Navigation, saving, updating and deleting"
    Private Sub tlbStandardEntryForm_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbStandardEntryForm.ButtonClick
        ' this event handler is a central handler for the navigation bar - it determines
        ' which button was clicked, and calls the appropriate function.
        On Error GoTo ErrorHandler
        ' Dispatch goes by the button's Text, so changing a button's Text in the designer changes
        ' which case runs.
        Select Case e.Button.Text
            Case SBS_NEW_BUTTON_TEXT ' new record has been requested
                ' the actual creation of the new record will be hadled by the main routine's 'new' function
                ' once it is complete.  The routine calling this class will have to change the form mode
                ' to "new" in the appropriate function
            Case SBS_SAVE_BUTTON_TEXT ' save record has been clicked
                If FormMode = SBS_FORM_MODE_NEW Then
                    ' if the form mode is new, the creation of the new record will be handled by 
                    ' the inheriting form's methods, aware that this is a new record to be added to the database.
                    Exit Sub
                Else
                    ' if form mode is not new, then this will be an update, and handled by a different
                    ' function depending on the calling program
                End If
            Case SBS_UNLOCK_BUTTON_TEXT ' unlock record has been clicked
                ' Unlock is a toggle button, so Pushed tells whether the click left it held down
                ' (update) or released (browse).
                If e.Button.Pushed Then
                    'switch form mode. record will be updateable
                    FormMode = SBS_FORM_MODE_UPDATE
                Else
                    'switch form mode back to browse. deactivate any updateable fields
                    FormMode = SBS_FORM_MODE_BROWSE
                End If
            Case SBS_RECORD_NAV_FIRST ' nav to first record
                ' the details of navigation is managed by methods specific to the referencing code
            Case SBS_RECORD_NAV_LAST ' nav to last record
                ' the details of navigation is managed by methods specific to the referencing code
            Case SBS_RECORD_NAV_NEXT ' nav to next record
                ' the details of navigation is managed by methods specific to the referencing code
            Case SBS_RECORD_NAV_PREVIOUS ' nav to previous record
                ' the details of navigation is managed by methods specific to the referencing code
            Case Else
                ' Any button whose Text matches none of the cases above ends up here.
                ' Delete and refresh are handled by methods specific to the referencing code.
                If Not (e.Button Is tbbDeleteRecord OrElse e.Button Is tbbRefresh) Then
                    MsgBox("Unknown button was clicked", MsgBoxStyle.Information, "unknown button")
                End If
        End Select
        Exit Sub
ErrorHandler:
        ' standard error handling routine call
        SBSErrorHandling("frmCRMCompany", "tlbCustCompany_ButtonClick", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

#End Region
#Region "Class Methods"
    ''' <summary>
    ''' Update mode does not touch mnuSearch, so it keeps whatever the previous
    ''' mode set. Coming from new mode it stays disabled.
    ''' </summary>
    Private Sub ChangeFormMode(ByVal strMode As String)
        ' handles the change of navigation bar for the form, enabling or disabling the
        ' toolbar buttons and menu items that suit the new mode.
        On Error GoTo ErrorHandler
        Select Case strMode
            Case SBS_FORM_MODE_NEW
                ' if form is in new mode, delete, refresh and search are disabled.  As the record is
                ' new and no data has been entered into it, delete is not permitted.
                tbbDeleteRecord.Enabled = False
                mnuDeleteRecord.Enabled = False
                tbbRefresh.Enabled = False
                tbbSaveRecord.Enabled = True
                mnuSaveRecord.Enabled = True
                tbbNewRecord.Enabled = True
                mnuNewRecord.Enabled = True
                mnuSearch.Enabled = False
            Case SBS_FORM_MODE_UPDATE
                ' if form is in update mode, the new, save, refresh and delete options are enabled.
                tbbDeleteRecord.Enabled = True
                mnuDeleteRecord.Enabled = True
                tbbRefresh.Enabled = True
                tbbSaveRecord.Enabled = True
                mnuSaveRecord.Enabled = True
                tbbNewRecord.Enabled = True
                mnuNewRecord.Enabled = True
            Case SBS_FORM_MODE_BROWSE
                ' if form is in browse mode, the toolbar options and search are enabled again.
                tbbDeleteRecord.Enabled = True
                mnuDeleteRecord.Enabled = True
                tbbRefresh.Enabled = True
                tbbSaveRecord.Enabled = True
                tbbNewRecord.Enabled = True
                mnuSearch.Enabled = True
            ' An unknown mode changes nothing.
            Case Else
        End Select
        Exit Sub
ErrorHandler:
        ' handle any errors that occur
        SBSErrorHandling("frmCRMCompany.vb", "ChangeFormMode", Err.Number, Err.Source, Err.Description, "", "")
    End Sub
#End Region
End Class
