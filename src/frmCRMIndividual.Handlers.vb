Option Strict Off
Option Explicit On

Partial Public Class frmCRMIndividual
	Inherits System.Windows.Forms.Form

#Region "Fields"

#End Region

	''' <summary>
	''' Errors raised inside InitialiseForm and not handled there land in ErrorHandler below. They
	''' are reported through SBSErrorHandling, and Load then returns normally.
	''' </summary>
	Private Sub frmCRMIndividual_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		On Error GoTo ErrorHandler

		InitialiseForm()

		Exit Sub
ErrorHandler:
		SBSErrorHandling("frmCRMIndividual.vb", "frmCRMIndividual_Load", Err.Number, Err.Source, Err.Description, "", "")
	End Sub

	Private Sub frmCRMIndividual_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		On Error GoTo ErrorHandler

		' Offers to save unsaved edits; Cancel in the prompt keeps the form open.
		e.Cancel = Not CheckForChanges()

		Exit Sub
ErrorHandler:
		SBSErrorHandling("frmCRMIndividual.vb", "frmCRMIndividual_Closing", Err.Number, Err.Source, Err.Description, "", "")
	End Sub

	' A change in any field enables Save, but only while a record is being created or edited.
	Private Sub Field_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCity.TextChanged, cboCountry.TextChanged, _
			cboCustomerType.TextChanged, cboGroupTag.TextChanged, cboRegOffice.TextChanged, cboState.TextChanged, cboSuburb.TextChanged, _
			cboTitle.TextChanged, txtAddress1.TextChanged, txtAddress2.TextChanged, txtEMail.TextChanged, txtFaxNo.TextChanged, _
			txtFirstName.TextChanged, txtLastName.TextChanged, txtMiddleName.TextChanged, txtMobileNo.TextChanged, txtPostCode.TextChanged, _
			txtRemarks.TextChanged, txtWorkNo.TextChanged, txtHomeNo.TextChanged, dtpDateOfBirth.ValueChanged
		' Browse and search modes never mark the record dirty. PrepareSearchScreen clears the
		' fields before it switches to search mode, so the clearing can set the flag here;
		' PrepareSearchScreen resets HasBeenChanged to False after that.
		If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
			' Going through the property, rather than the backing field, also enables the Save
			' button, toolbar button and menu item.
			HasBeenChanged = True
		End If
	End Sub

	Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
		On Error GoTo ErrorHandler

		' The same True/False choice appears in the toolbar Save case and in CheckForChanges. Keep
		' all three in step so that a record in new mode is always saved with True.
		If FormMode = SBS_FORM_MODE_NEW Then
			SaveCustomerData(True)
		Else
			SaveCustomerData(False)
		End If

		Exit Sub
ErrorHandler:
		SBSErrorHandling("frmCRMIndividual.vb", "cmdSave_Click", Err.Number, Err.Source, Err.Description, "", "")
	End Sub

	''' <summary>
	''' The Cancel button and the Exit menu item share this handler. Me.Close raises Closing, where
	''' CheckForChanges can still cancel the close.
	''' </summary>
	Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click, mnuExit.Click
		On Error GoTo ErrorHandler

		Me.Close()

		Exit Sub
ErrorHandler:
		SBSErrorHandling("frmCRMIndividual.vb", "cmdCancel_Click", Err.Number, Err.Source, Err.Description, "", "")
	End Sub

	Private Sub mnuLoadAllRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLoadAllRecord.Click
		On Error GoTo ErrorHandler

		' LoadAllRecords offers to save pending edits. It then replaces any search result with the
		' whole table and shows the first row.
		LoadAllRecords()

		Exit Sub
ErrorHandler:
		SBSErrorHandling("frmCRMIndividual.vb", "mnuLoadAllRecord_Click", Err.Number, Err.Source, Err.Description, "", "")
	End Sub

	' Adds a history note, document or extra-info item to the tab in view, then refills its list.
	Private Sub cmdAddDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddDetails.Click
		On Error GoTo ErrorHandler

		' A tab whose name matches none of the three constants falls through, so the click does
		' nothing.
		Select Case tabCustDetails.SelectedTab.Name

			Case SBS_TAB_NAME_CUST_HISTORY
				Dim HistoryDialog As New dlgHistory
				With HistoryDialog
					.DatabaseConnection = DatabaseConnection
					.CurrentUserID = CurrentUserID
					.OwnerTableName = SBS_CRM_INDIVIDUAL_TABLE_NAME
					.KeyFieldName1 = "CUSTOMER_ID"
					' The customer ID shown on screen is the key that ties the new row to this
					' customer. The Populate call after ShowDialog reads rows back by the same
					' text box value.
					.KeyFieldValue1 = txtCustomerID.Text
					.txtHistoryID.Text = SBS_AUTO_ASSIGNED
					.FormMode = SBS_FORM_MODE_NEW
					.CallerModuleID = SBS_MODULE_CRM_CUSTOMER
					.ShowDialog()
				End With
				' The list is refilled from the database after the dialog closes, whether or not
				' anything was saved in it.
				PopulateHistoryListBox(txtCustomerID.Text)

			Case SBS_TAB_NAME_CUST_DOCUMENTS
				Dim DocumentDialog As New dlgDocuments
				With DocumentDialog
					' Of the three dialogs, only the documents dialog is given this form as its
					' Owner.
					.Owner = Me
					.DatabaseConnection = DatabaseConnection
					.CurrentUserID = CurrentUserID
					.OwnerTableName = SBS_CRM_INDIVIDUAL_TABLE_NAME
					.KeyFieldName1 = "CUSTOMER_ID"
					.KeyFieldValue1 = txtCustomerID.Text
					.txtDocID.Text = SBS_AUTO_ASSIGNED
					.FormMode = SBS_FORM_MODE_NEW
					.CallerModuleID = SBS_MODULE_CRM_CUSTOMER
					.ShowDialog()
				End With
				PopulateDocumentListBox(txtCustomerID.Text)

			Case SBS_TAB_NAME_CUST_EXTRA_INFO
				Dim XtraInfoDialog As New dlgExtraInfo
				With XtraInfoDialog
					.DatabaseConnection = DatabaseConnection
					.CurrentUserID = CurrentUserID
					.OwnerTableName = SBS_CRM_INDIVIDUAL_TABLE_NAME
					.KeyFieldName1 = "CUSTOMER_ID"
					.KeyFieldValue1 = txtCustomerID.Text
					.CallerModuleID = SBS_MODULE_CRM_CUSTOMER
					.txtXtraInfoID.Text = SBS_AUTO_ASSIGNED
					.FormMode = SBS_FORM_MODE_NEW
					.ShowDialog()
				End With
				PopulateXtraListBox(txtCustomerID.Text)

		End Select

		Exit Sub
ErrorHandler:
		SBSErrorHandling("frmCRMIndividual.vb", "cmdAddDetails_Click", Err.Number, Err.Source, Err.Description, "", "")
	End Sub

	Private Sub lstHistory_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstHistory.DoubleClick
		On Error GoTo ErrorHandler

		If lstHistory.SelectedItems.Count > 0 Then
			Dim HistoryDialog As New dlgHistory
			With HistoryDialog
				.DatabaseConnection = DatabaseConnection
				.CurrentUserID = CurrentUserID
				.OwnerTableName = SBS_CRM_INDIVIDUAL_TABLE_NAME
				.KeyFieldName1 = "CUSTOMER_ID"
				.KeyFieldValue1 = txtCustomerID.Text
				' The Tag of the selected item carries the history ID.
				.ContactHistoryID = lstHistory.SelectedItems(0).Tag
				' The dialog opens in this form's current mode, unlike Add, which always opens it
				' in new mode.
				.FormMode = FormMode
				.CallerModuleID = SBS_MODULE_CRM_CUSTOMER
				.ShowDialog()
			End With

			PopulateHistoryListBox(txtCustomerID.Text)
		End If

		Exit Sub
ErrorHandler:
		SBSErrorHandling("frmCRMIndividual.vb", "lstHistory_DoubleClick", Err.Number, Err.Source, Err.Description, "", "")
	End Sub

	Private Sub tlbCustomer_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbCustomer.ButtonClick
		On Error GoTo ErrorHandler

		' Buttons are matched by their caption text.
		Select Case e.Button.Text
			Case SBS_NEW_BUTTON_TEXT
				PrepareNewRecord()

			Case SBS_SAVE_BUTTON_TEXT
				' New mode saves with True and any other mode with False, the same as
				' cmdSave_Click.
				If FormMode = SBS_FORM_MODE_NEW Then
					SaveCustomerData(True)
				Else
					SaveCustomerData(False)
				End If

			Case SBS_DELETE_BUTTON_TEXT
				DeleteRecord()

			Case SBS_UNLOCK_BUTTON_TEXT
				' Pushed holds the toggle state after the click. Pushed in switches to update mode
				' and released returns to browse, so Field_Changed starts or stops marking edits.
				If e.Button.Pushed = True Then
					FormMode = SBS_FORM_MODE_UPDATE
				Else
					FormMode = SBS_FORM_MODE_BROWSE
				End If

			Case SBS_RECORD_NAV_FIRST, SBS_RECORD_NAV_PREVIOUS, SBS_RECORD_NAV_NEXT, SBS_RECORD_NAV_LAST
				' The button caption is passed on as the navigation direction, so the four
				' captions must match the direction constants that BrowsingRecords expects.
				BrowsingRecords(e.Button.Text)

			Case SBS_REFRESH_BUTTON_TEXT
				RefreshSpecificRecord()

			Case SBS_SEARCH_BUTTON_TEXT
				' As with Find in the menu: easy search first prepares the search screen.
				If FormMode = SBS_FORM_MODE_SEARCH Or mnuAdvancedSearch.Checked = True Then
					DoSearchRecord()
				Else
					' Example: in browse mode with advanced search off, the first Search click
					' clears the fields and enters search mode. The second click then finds
					' FormMode set to search and runs DoSearchRecord on the typed values.
					PrepareSearchScreen()
				End If

			Case SBS_CALC_BUTTON_TEXT
				ExecuteThirdPartyApp(SBS_THIRDPARTYAPP_CALC)

		End Select

		Exit Sub
ErrorHandler:
		' Like every handler here, this reports under the form's file name and its own name, then
		' returns without rethrowing.
		SBSErrorHandling("frmCRMIndividual.vb", "tlbCustomer_ButtonClick", Err.Number, Err.Source, Err.Description, "", "")
	End Sub

End Class
