' Fills Windows Forms combo boxes from the customer, company and contact tables, reads a company's
' payment terms, writes a DataSet table to a CSV file, and inserts or updates company opportunity
' and personnel rows from the controls of their dialog or form. Each routine builds its SQL by
' concatenation, passing free text through CleanUpSQLForMySQL and dates through CDate and
' SBS_DEF_MYSQL_DATE_FORMAT. The statement then runs through modDatabaseFunctions, either on the
' connection passed in or on the one the form exposes. Inserts draw their IDs from named counters
' via GetNewUniqeNumber, which signals failure with "ERR", and then format them with
' FormatIDNumber. The insert and update routines store the statement they ran in the form's
' LastSQLCommand, and every routine sends run-time errors to SBSErrorHandling through On Error
' GoTo.
Partial Module modSBS
    ''' <summary>
    ''' ABSENCE_TYPE values written to PERSONNEL_ABSENCES. A new employee gets one row of each type.
    ''' </summary>
    Public Const SBS_ANNUAL_LEAVE As String = "ANNUAL"
    Public Const SBS_SICK_LEAVE As String = "SICK"
    ''' <summary>
    ''' WORK_STATUS values. The personnel routines choose one of these from whichever radio button
    ''' is checked.
    ''' </summary>
    Public Const SBS_PERSONNEL_FULLTIME As String = "FULLTIME"
    Public Const SBS_PERSONNEL_PARTTIME As String = "PARTTIME"
    Public Const SBS_PERSONNEL_CASUAL As String = "CASUAL"
    ''' <summary>
    ''' Joined with a space to the time format below, this forms the timestamp in the CSV export's
    ''' first header line.
    ''' </summary>
    Public Const SBS_DEF_LONG_DATE_FORMAT As String = "d MMMM yyyy"
    Public Const SBS_DEF_SHORT_TIME_AMPM_FORMAT As String = "hh:mm tt"
    ''' <summary>
    ''' RECORD_FLAG given to the leave rows that InsertNewPersonnelData creates for each new
    ''' employee.
    ''' </summary>
    Public Const SBS_ABS_RECORD_TAG_SETTING As String = "SETTING"

    ''' <summary>
    ''' Refills the combo with every individual customer as "Lastname,Firstname [ID]", in the order
    ''' the query returns them. For example, LAST_NAME "Lastname " with FIRST_NAME " Firstname" and
    ''' CUSTOMER_ID 17 becomes "Lastname,Firstname [17]".
    ''' </summary>
    Sub PopulateComboBoxWithCustNames(ByVal cboTarget As System.Windows.Forms.ComboBox, _
                                      ByVal cnDBConnection As MySql.Data.MySqlClient.MySqlConnection)
        
        On Error GoTo PopulateComboBoxWithCustNames_Error
        
        Dim fRet As Boolean
        Dim objDataSet As DataSet, lngRecordCount As Integer
        Dim strSQL As String, intCounter As Integer
        Dim objCustomerRecord As DataRow
        
        ' Clearing comes before the query, so an empty table or a failed read leaves the combo
        ' empty rather than holding stale entries.
        cboTarget.Items.Clear()
        
        strSQL = "SELECT * FROM CUSTOMER_INDIVIDUAL "
        ' RetrieveMySQLData fills the DataSet and the record count through its ByRef arguments.
        ' The Boolean result is not checked; only the count decides whether to go on.
        fRet = modDatabaseFunctions.RetrieveMySQLData(strSQL, cnDBConnection, objDataSet, lngRecordCount, 0, "")
        If lngRecordCount < 1 Then Exit Sub
        
        For intCounter = 0 To objDataSet.Tables(0).Rows.Count - 1
            objCustomerRecord = objDataSet.Tables(0).Rows(intCounter)
            
            With objCustomerRecord
                ' strSQL is reused here to hold the display text, not a query. Each part is
                ' trimmed and null-safe, so a missing first name still yields "Lastname, [17]".
                strSQL = Trim(modDatabaseFunctions.DBNullToString(.Item("LAST_NAME"), False)) & "," & _
                        Trim(modDatabaseFunctions.DBNullToString(.Item("FIRST_NAME"), False)) & " [" & _
                        Trim(modDatabaseFunctions.DBNullToString(.Item("CUSTOMER_ID"), False)) & "]"
                
                cboTarget.Items.Add(strSQL)
            End With
        Next
        
        Exit Sub
        
PopulateComboBoxWithCustNames_Error:
        SBSErrorHandling("modSBS.vb", "PopulateComboBoxWithCustNames", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    ''' <summary>
    ''' Same pattern as the customer list, but each company shows as "COMPANY_NAME [COMPANY_ID]",
    ''' with no comma.
    ''' </summary>
    Sub PopulateComboBoxWithCompanyNames(ByVal cboTarget As System.Windows.Forms.ComboBox, _
                                         ByVal cnDBConnection As MySql.Data.MySqlClient.MySqlConnection)
        
        On Error GoTo PopulateComboBoxWithCompanyNames_Error
        
        Dim fRet As Boolean
        Dim objDataSet As DataSet, lngRecordCount As Integer
        Dim strSQL As String, intCounter As Integer
        Dim objCustomerRecord As DataRow
        
        cboTarget.Items.Clear()
        
        strSQL = "SELECT * FROM CUSTOMER_COMPANY "
        fRet = modDatabaseFunctions.RetrieveMySQLData(strSQL, cnDBConnection, objDataSet, lngRecordCount, 0, "")
        If lngRecordCount < 1 Then Exit Sub
        
        For intCounter = 0 To objDataSet.Tables(0).Rows.Count - 1
            objCustomerRecord = objDataSet.Tables(0).Rows(intCounter)
            
            With objCustomerRecord
                cboTarget.Items.Add(Trim(modDatabaseFunctions.DBNullToString(.Item("COMPANY_NAME"), False)) & " [" & Trim(modDatabaseFunctions.DBNullToString(.Item("COMPANY_ID"), False)) & "]")
            End With
        Next
        
        Exit Sub
        
PopulateComboBoxWithCompanyNames_Error:
        SBSErrorHandling("modSBS.vb", "PopulateComboBoxWithCompanyNames", Err.Number, Err.Source, Err.Description, "", "")
        
    End Sub

    ''' <summary>
    ''' Returns PAYMENT_TERMS as an integer for one company. The result is 0 when the company is not
    ''' found, when the query or conversion raises an error, and when the stored value converts to
    ''' 0, so callers cannot tell these cases apart.
    ''' </summary>
    Function GetPaymentTerms(ByVal strCompanyID As String, _
                             ByVal cnDBConnection As MySql.Data.MySqlClient.MySqlConnection) As Integer
        
        On Error GoTo GetPaymentTerms_Error
        
        Dim fRet As Boolean
        Dim objDataSet As DataSet, lngRecordCount As Integer
        Dim strSQL As String, intCounter As Integer
        Dim objCustomerRecord As DataRow
        
        ' The ID is escaped by CleanUpSQLForMySQL before being put inside single quotes in the
        ' WHERE clause.
        strSQL = "SELECT PAYMENT_TERMS FROM CUSTOMER_COMPANY " & _
                 "WHERE COMPANY_ID = '" & modDatabaseFunctions.CleanUpSQLForMySQL(strCompanyID, False) & "' "
        fRet = modDatabaseFunctions.RetrieveMySQLData(strSQL, cnDBConnection, objDataSet, lngRecordCount, 0, "")
        ' Leaving here without setting a result returns the Integer default of 0.
        If lngRecordCount < 1 Then Exit Function
        ' Only the first row is read. Any further rows with the same COMPANY_ID are ignored.
        objCustomerRecord = objDataSet.Tables(0).Rows(0)
            
        ' Return leaves the function here, so the error block below runs only when a run-time
        ' error jumps to it.
        Return modDatabaseFunctions.DBNullToInteger(objCustomerRecord.Item("PAYMENT_TERMS"), 0)
        
GetPaymentTerms_Error:
        SBSErrorHandling("modSBS.vb", "GetPaymentTerms", Err.Number, Err.Source, Err.Description, "", "")
        Return 0
    End Function

    ''' <summary>
    ''' Lists the contacts of one company as "Lastname,Firstname [CONTACT_ID]". The combo is cleared
    ''' first, so a company with no contacts leaves it empty.
    ''' </summary>
    Sub PopulateComboBoxWithContacts(ByVal strCompanyID As String, _
                                     ByVal cboTarget As System.Windows.Forms.ComboBox, _
                                     ByVal cnDBConnection As MySql.Data.MySqlClient.MySqlConnection)
        
        On Error GoTo PopulateComboBoxWithContacts_Error
        
        Dim fRet As Boolean
        Dim objDataSet As DataSet, lngRecordCount As Integer
        Dim strSQL As String, intCounter As Integer
        Dim objCustomerRecord As DataRow
        
        cboTarget.Items.Clear()
        
        strSQL = "SELECT * FROM COMPANY_CONTACTS " & _
                 "WHERE COMPANY_ID = '" & modDatabaseFunctions.CleanUpSQLForMySQL(strCompanyID, False) & "' "
        fRet = modDatabaseFunctions.RetrieveMySQLData(strSQL, cnDBConnection, objDataSet, lngRecordCount, 0, "")
        If lngRecordCount < 1 Then Exit Sub
        
        For intCounter = 0 To objDataSet.Tables(0).Rows.Count - 1
            objCustomerRecord = objDataSet.Tables(0).Rows(intCounter)
            
            With objCustomerRecord
                strSQL = Trim(modDatabaseFunctions.DBNullToString(.Item("LAST_NAME"), False)) & "," & _
                        Trim(modDatabaseFunctions.DBNullToString(.Item("FIRST_NAME"), False)) & " [" & _
                        Trim(modDatabaseFunctions.DBNullToString(.Item("CONTACT_ID"), False)) & "]"
                
                cboTarget.Items.Add(strSQL)
            End With
        Next
        
        Exit Sub
        
PopulateComboBoxWithContacts_Error:
        SBSErrorHandling("modSBS.vb", "PopulateComboBoxWithContacts", Err.Number, Err.Source, Err.Description, "", "")
        
    End Sub

    ''' <summary>
    ''' Writes the chosen columns of the first table in dsForExport to strFileName. It returns True
    ''' once the file is flushed and closed, and False after any run-time error.
    ''' </summary>
    Function ExportDataToCSVFile(ByVal dsForExport As System.Data.DataSet, _
                                 ByVal strTableName As String, _
                                 ByVal strChosenFields As String, _
                                 ByVal strFileName As String, _
                                 Optional ByRef prgIndicator As System.Windows.Forms.ProgressBar = Nothing) As Boolean
        
        On Error GoTo ExportDataToFile_Error
        
        Dim intRowCount As Integer, intColCount As Integer
        Dim strDataLine As String, strValue As String, fExport As System.IO.StreamWriter
        Dim rowTarget As DataRow, astrFields() As String, fRet As Boolean
        
        ' Field names are used exactly as split, so the list must match the column names with no
        ' spaces after the commas; "A, B" would look up a column named " B".
        astrFields = Split(strChosenFields, ",")
        
        ' CreateText creates the file or overwrites an existing one. The writer is closed on both
        ' the normal path and the error path.
        fExport = System.IO.File.CreateText(strFileName)
        
        ' Three lines of preamble, all before the header row: the table name with the export time,
        ' the row count and a dashed rule.
        fExport.WriteLine("Data Export from " & strTableName & " table - " & Format(Now(), SBS_DEF_LONG_DATE_FORMAT & " " & SBS_DEF_SHORT_TIME_AMPM_FORMAT))
        fExport.WriteLine("Record Count: " & CType(dsForExport.Tables(0).Rows.Count, String))
        fExport.WriteLine("-----------------------------------------------------------------------------")
        
        ' writing out the headers
        fExport.WriteLine(strChosenFields)
        
        If Not prgIndicator Is Nothing Then
            prgIndicator.Minimum = 0
            ' Rows are counted from zero, so the bar ends at rows minus one. Math.Max keeps the
            ' maximum at 0 for an empty table instead of -1.
            prgIndicator.Maximum = Math.Max(CType(dsForExport.Tables(0).Rows.Count, Integer) - 1, 0)
        End If
        
        For intRowCount = 0 To dsForExport.Tables(0).Rows.Count - 1
            rowTarget = dsForExport.Tables(0).Rows(intRowCount)
            
            ' PerformStep advances by the bar's own Step value, which this routine does not set.
            If Not prgIndicator Is Nothing Then prgIndicator.PerformStep()
            
            strDataLine = ""
            For intColCount = 0 To astrFields.Length - 1
                ' A value holding a comma, quote or line break is quoted, its quotes doubled, so
                ' that it stays one column.
                strValue = rowTarget.Item(astrFields(intColCount)) & ""
                ' For example, the value He said "hi", ok becomes "He said ""hi"", ok" in the
                ' file. A value with none of these characters is written unquoted.
                If strValue.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then strValue = """" & Replace(strValue, """", """""") & """"
                strDataLine = strDataLine & strValue & ","
            Next
            ' Every value is followed by a comma, so the trailing one is cut off. For two fields,
            ' "a,b," becomes "a,b".
            strDataLine = Mid(strDataLine, 1, Len(strDataLine) - 1) ' remove the last comma from the data line
        
            fExport.WriteLine(strDataLine)
                
        Next
        
        fExport.Flush()
        fExport.Close()
        
        ExportDataToCSVFile = True
        Exit Function
        
ExportDataToFile_Error:
        ExportDataToCSVFile = False
        ' The writer may be Nothing if CreateText itself failed, hence the check before closing.
        If Not fExport Is Nothing Then fExport.Close()
        SBSErrorHandling("modSBS.vb", "ExportDataToFile", Err.Number, Err.Source, Err.Description, "", "")
    End Function

    ''' <summary>
    ''' Inserts a new COMPANY_OPPORTUNITY row from the dialog's controls and returns the result of
    ''' the execute call. It returns False without touching the table when no ID can be drawn, and
    ''' False on any run-time error.
    ''' </summary>
    Function InsertCompOpportunity(ByRef dlgTarget As dlgCompOpportunity) As Boolean
        
        On Error GoTo InsertCompOpportunity_Error
        
        Dim fRet As Boolean, strCompOppID As String, strSQL As String
        
        ' "ERR" is the failure marker from the counter lookup. The raw number is formatted only
        ' after this check passes.
        strCompOppID = GetNewUniqeNumber("COMP_OPP_ID_COUNTER", dlgTarget.DatabaseConnection, 0)
        
        If strCompOppID = "ERR" Then
            InsertCompOpportunity = False
            Exit Function
        End If
        
        strCompOppID = FormatIDNumber(strCompOppID, "COMP_OPP_ID_COUNTER", dlgTarget.DatabaseConnection)
        
        ' The follow-up date text is parsed with CDate and rewritten in the MySQL date format, and
        ' an unparsable date raises an error into the handler. REMIND_USER stores the Boolean as
        ' the text "True" or "False". CREATION_DATE and MODIFIED_TIME both come from the server's
        ' NOW().
        strSQL = "INSERT INTO COMPANY_OPPORTUNITY (OPPORTUNITY_ID, COMPANY_ID, TOPIC, SUMMARY, " & _
                 "CONTACT_NAME, FOLLOW_UP_DATE, REMIND_USER, IMPORTANCE, CREATED_BY, CREATION_DATE, MODIFIED_TIME) " & _
                 "VALUES ('" & strCompOppID & "','" & _
                 modDatabaseFunctions.CleanUpSQLForMySQL(dlgTarget.CompanyID, False) & "','" & _
                 modDatabaseFunctions.CleanUpSQLForMySQL(dlgTarget.cboTopic.Text, False) & "','" & _
                 modDatabaseFunctions.CleanUpSQLForMySQL(dlgTarget.txtSummary.Text, False) & "','" & _
                 modDatabaseFunctions.CleanUpSQLForMySQL(dlgTarget.cboContactName.Text, False) & "','" & _
                 Format(CDate(dlgTarget.dtpFollowupDate.Text), SBS_DEF_MYSQL_DATE_FORMAT) & "','" & _
                 CType(dlgTarget.chkRemindUser.Checked, String) & "','" & _
                 modDatabaseFunctions.CleanUpSQLForMySQL(dlgTarget.cboImportance.Text, False) & "','" & _
                 modDatabaseFunctions.CleanUpSQLForMySQL(dlgTarget.CurrentUserID, False) & "', " & _
                 "NOW(), NOW())"
        
        fRet = modDatabaseFunctions.ExecuteMySQLStatement(strSQL, dlgTarget.DatabaseConnection, "")
        
        dlgTarget.LastSQLCommand = strSQL
        
        InsertCompOpportunity = fRet
        dlgTarget.LastSQLCommand = strSQL
        
        Exit Function
        
InsertCompOpportunity_Error:
        SBSErrorHandling("modSBS.vb", "InsertCompOpportunity", Err.Number, Err.Source, Err.Description, "", "")
        Return False
    End Function

    ''' <summary>
    ''' Rewrites the editable columns of the opportunity whose ID the dialog holds and refreshes
    ''' MODIFIED_TIME. COMPANY_ID, CREATED_BY and CREATION_DATE are left unchanged.
    ''' </summary>
    Function UpdateCompOpportunity(ByRef dlgTarget As dlgCompOpportunity) As Boolean
        
        On Error GoTo UpdateInsertCompOpportunity_Error
        
        Dim strSQL As String, fRet As Boolean
        
        strSQL = "UPDATE COMPANY_OPPORTUNITY SET " & _
                 "TOPIC = '" & modDatabaseFunctions.CleanUpSQLForMySQL(dlgTarget.cboTopic.Text, False) & "', " & _
                 "SUMMARY = '" & modDatabaseFunctions.CleanUpSQLForMySQL(dlgTarget.txtSummary.Text, False) & "', " & _
                 "CONTACT_NAME = '" & modDatabaseFunctions.CleanUpSQLForMySQL(dlgTarget.cboContactName.Text, False) & "', " & _
                 "FOLLOW_UP_DATE = '" & Format(CDate(dlgTarget.dtpFollowupDate.Text), SBS_DEF_MYSQL_DATE_FORMAT) & "', " & _
                 "REMIND_USER = '" & CType(dlgTarget.chkRemindUser.Checked, String) & "', " & _
                 "IMPORTANCE = '" & modDatabaseFunctions.CleanUpSQLForMySQL(dlgTarget.cboImportance.Text, False) & "', " & _
                 "MODIFIED_TIME = NOW() "
        
        ' The WHERE clause is appended separately, after the SET list, so the key comes from
        ' dlgTarget.OpportunityID and never from an edited control.
        strSQL = strSQL & " WHERE OPPORTUNITY_ID = '" & modDatabaseFunctions.CleanUpSQLForMySQL(dlgTarget.OpportunityID, False) & "' "
        
        fRet = modDatabaseFunctions.ExecuteMySQLStatement(strSQL, dlgTarget.DatabaseConnection, "")
        
        dlgTarget.LastSQLCommand = strSQL
        
        ' Return skips the error block. On success or on a false result from the execute call,
        ' LastSQLCommand already holds the statement.
        Return fRet
        
UpdateInsertCompOpportunity_Error:
        SBSErrorHandling("modSBS.vb", "UpdateCompOpportunity", Err.Number, Err.Source, Err.Description, "", "")
        Return False
    End Function

    ''' <summary>
    ''' Offers to add a combo's typed text to the lookup table, keyed by module name and the
    ''' control's Name. It asks only when all of these hold: the text is not blank, the LookupOption
    ''' setting is on, and the value is not already stored.
    ''' </summary>
    Sub CheckLookupValues(ByVal cboTarget As System.Windows.Forms.ComboBox, _
                          ByVal strModuleName As String, _
                          ByVal cnDBConnection As MySql.Data.MySqlClient.MySqlConnection)
        
        On Error GoTo CheckLookupValues_Error
        
        If Trim(cboTarget.Text) = "" Then Exit Sub  ' Don't save empty item
        
        ' The setting is read from the XML settings file beside the executable. "False" is the
        ' default when the key is missing, so lookups stay off unless it is set.
        If CType(modCommonFunctions.ReadSettingsInXML("Settings", "LookupOption", Application.StartupPath & "\" & SBS_INI_XML_FILENAME, "False", False), Boolean) = False Then Exit Sub
        
        If IsExistLookUpValue(strModuleName, cboTarget.Name, cboTarget.Text, cnDBConnection) = True Then Exit Sub
        
        ' Answering No ends the routine silently, and nothing is saved.
        If MsgBox("Do you want the entry [" & cboTarget.Text & "] added to the Lookup table?", vbYesNo, "Add Lookup value") = vbNo Then Exit Sub
        
        If SaveSingleLookupValue(strModuleName, cboTarget.Name, Trim(cboTarget.Text), cnDBConnection) = True Then
            MsgBox("Lookup table updated", vbInformation + vbOKOnly, "Lookup value inserted")
        Else
            MsgBox("Lookup table failed", vbExclamation + vbOKOnly, "Lookup value insertion failed")
        End If
        
        Exit Sub
        
CheckLookupValues_Error:
        SBSErrorHandling("modSBS.vb", "CheckLookupValues", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Creates a PERSONNEL row and then two PERSONNEL_ABSENCES rows, one for annual and one for
    ''' sick leave, both linked by the new PERSONNEL_ID. The result is True once the personnel
    ''' insert succeeds; the results of the two absence inserts are overwritten and not checked.
    ''' </summary>
    Function InsertNewPersonnelData(ByRef frmTarget As frmPersonnel) As Boolean
        
        On Error GoTo InsertNewPersonnelData_Error
        
        Dim fRet As Boolean, strWorkStatus As String, strSQL As String, strNewPID As String, strNewAbsID As String
        Dim strAbsPID As String
        
        ' get the new personnel ID
        strNewPID = GetNewUniqeNumber("PERSONNEL_ID_COUNTER", frmTarget.DatabaseConnection, 0)
        ' Both absence IDs come from the same counter, one call after the other. The two leave
        ' rows need distinct keys, and each call supplies one.
        strNewAbsID = GetNewUniqeNumber("PERSONNEL_ABS_ID_COUNTER", frmTarget.DatabaseConnection, 0)
        strAbsPID = GetNewUniqeNumber("PERSONNEL_ABS_ID_COUNTER", frmTarget.DatabaseConnection, 0)
        
        ' All three IDs are drawn before this check, and nothing is written unless all three are
        ' valid.
        If strNewPID = "ERR" Or strNewAbsID = "ERR" Or strAbsPID = "ERR" Then
            InsertNewPersonnelData = False
            Exit Function
        End If
        
        ' Only the personnel ID goes through FormatIDNumber. The two absence IDs are used as the
        ' counter returned them.
        strNewPID = FormatIDNumber(strNewPID, "PERSONNEL_ID_COUNTER", frmTarget.DatabaseConnection)
        
        ' These checks run in order, so if several buttons were checked the last one wins. If none
        ' is checked, strWorkStatus stays Nothing.
        If frmTarget.rbFullTime.Checked = True Then strWorkStatus = SBS_PERSONNEL_FULLTIME
        If frmTarget.rbPartTime.Checked = True Then strWorkStatus = SBS_PERSONNEL_PARTTIME
        If frmTarget.rbCasual.Checked = True Then strWorkStatus = SBS_PERSONNEL_CASUAL
        
        ' DOB and START_DATE are parsed from the pickers' display text and reformatted for MySQL.
        ' CREATION_DATE and MODIFIED_TIME use the server clock, and MODIFIED_BY records the
        ' current user.
        strSQL = "INSERT INTO PERSONNEL (PERSONNEL_ID, TITLE, FIRST_NAME, MIDDLE_NAME, LAST_NAME, JOB_TITLE, " & _
                 "DEPARTMENT, HOME_ADDRESS_1, HOME_ADDRESS_2, CITY, SUBURB, STATE, POSTCODE, " & _
                 "COUNTRY, HOME_NO, MOBILE_NO, FAX_NO, E_MAIL, CREATION_DATE, DOB, START_DATE, " & _
                 "GROUPING, REMARKS, USERNAME, MODIFIED_TIME, MODIFIED_BY, WORK_STATUS) " & _
                 "VALUES ('" & strNewPID & "','" & _
                 modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.cboTitle.Text, False) & "','" & _
                 modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.txtFirstName.Text, False) & "','" & _
                 modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.txtMiddleName.Text, False) & "','" & _
                 modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.txtLastName.Text, False) & "','" & _
                 modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.txtJobTitle.Text, False) & "','" & _
                 modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.cboDepartment.Text, False) & "','" & _
                 modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.txtAddress1.Text, False) & "','" & _
                 modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.txtAddress2.Text, False) & "','" & _
                 modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.cboCity.Text, False) & "','" & _
                 modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.cboSuburb.Text, False) & "','" & _
                 modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.cboState.Text, False) & "','" & _
                 modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.txtPostCode.Text, False) & "','" & _
                 modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.cboCountry.Text, False) & "','" & _
                 modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.txtHomeNo.Text, False) & "','" & _
                 modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.txtMobileNo.Text, False) & "','" & _
                 modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.txtFaxNo.Text, False) & "','" & _
                 modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.txtEMail.Text, False) & "', NOW(), '" & _
                 Format(CDate(frmTarget.dtpDateOfBirth.Text), SBS_DEF_MYSQL_DATE_FORMAT) & "','" & _
                 Format(CDate(frmTarget.dtpStartDate.Text), SBS_DEF_MYSQL_DATE_FORMAT) & "','" & _
                 modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.cboGroupTag.Text, False) & "','" & _
                 modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.txtRemarks.Text, False) & "','" & _
                 modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.txtUsername.Text, False) & "', NOW(), '" & _
                 modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.CurrentUserID, False) & "','" & _
                 modDatabaseFunctions.CleanUpSQLForMySQL(strWorkStatus, False) & "') "
        
        fRet = modDatabaseFunctions.ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")
        ' Stopping here means no leave rows are created for a person whose personnel row failed to
        ' insert.
        If Not fRet Then Return False
        
        ' The leave rows carry no balances. They hold only the type, a LAST_ABS_UPDATE of NOW()
        ' and the SETTING flag.
        strSQL = "INSERT INTO PERSONNEL_ABSENCES (PERSONNEL_ABS_ID, PERSONNEL_ID, " & _
                    "ABSENCE_TYPE, LAST_ABS_UPDATE, RECORD_FLAG) " & _
                    "VALUES ('" & strNewAbsID & "','" & _
                    strNewPID & "','" & _
                    SBS_ANNUAL_LEAVE & "', NOW(), '" & _
                    SBS_ABS_RECORD_TAG_SETTING & "')"
        
        fRet = modDatabaseFunctions.ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")
        
        frmTarget.LastSQLCommand = strSQL
        
        strSQL = "INSERT INTO PERSONNEL_ABSENCES (PERSONNEL_ABS_ID, PERSONNEL_ID, " & _
                    "ABSENCE_TYPE, LAST_ABS_UPDATE, RECORD_FLAG) " & _
                    "VALUES ('" & strAbsPID & "','" & _
                    strNewPID & "','" & _
                    SBS_SICK_LEAVE & "', NOW(), '" & _
                    SBS_ABS_RECORD_TAG_SETTING & "')"
        
        fRet = modDatabaseFunctions.ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")
        
        frmTarget.LastSQLCommand = strSQL
        
        InsertNewPersonnelData = True
        frmTarget.LastSQLCommand = strSQL
        
        Exit Function
        
InsertNewPersonnelData_Error:
        SBSErrorHandling("modSBS.vb", "InsertNewPersonnelData", Err.Number, Err.Source, Err.Description, "", "")
        ' On error the function ends with its default result, False.
        Exit Function
    End Function

    ''' <summary>
    ''' Rewrites every editable PERSONNEL column for the ID shown in txtPersonnelID and returns the
    ''' result of the execute call. The absence rows are not touched.
    ''' </summary>
    Function UpdatePersonnelData(ByRef frmTarget As frmPersonnel) As Boolean
        
        ' Do the actual updating of data
        
        On Error GoTo UpdatePersonnelData_Error
        
        Dim fRet As Boolean, strWorkStatus As String
        
        ' update the personnel record
        If frmTarget.rbFullTime.Checked = True Then strWorkStatus = SBS_PERSONNEL_FULLTIME
        If frmTarget.rbPartTime.Checked = True Then strWorkStatus = SBS_PERSONNEL_PARTTIME
        ' With no radio button checked, strWorkStatus is Nothing, and the concatenation below
        ' stores WORK_STATUS as an empty string.
        If frmTarget.rbCasual.Checked = True Then strWorkStatus = SBS_PERSONNEL_CASUAL

        Dim strSQL As String
        
        ' Unlike the insert, WORK_STATUS is concatenated without going through CleanUpSQLForMySQL.
        ' It only ever holds one of the three constants or Nothing.
        strSQL = "UPDATE PERSONNEL SET " & _
                 "TITLE = '" & modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.cboTitle.Text, False) & "', " & _
                 "FIRST_NAME = '" & modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.txtFirstName.Text, False) & "', " & _
                 "MIDDLE_NAME = '" & modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.txtMiddleName.Text, False) & "', " & _
                 "LAST_NAME = '" & modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.txtLastName.Text, False) & "', " & _
                 "JOB_TITLE = '" & modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.txtJobTitle.Text, False) & "', " & _
                 "DEPARTMENT = '" & modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.cboDepartment.Text, False) & "', " & _
                 "HOME_ADDRESS_1 = '" & modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.txtAddress1.Text, False) & "', " & _
                 "HOME_ADDRESS_2 = '" & modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.txtAddress2.Text, False) & "', " & _
                 "CITY = '" & modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.cboCity.Text, False) & "', " & _
                 "SUBURB = '" & modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.cboSuburb.Text, False) & "', " & _
                 "STATE = '" & modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.cboState.Text, False) & "', " & _
                 "POSTCODE = '" & modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.txtPostCode.Text, False) & "', " & _
                 "COUNTRY = '" & modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.cboCountry.Text, False) & "', " & _
                 "HOME_NO = '" & modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.txtHomeNo.Text, False) & "', " & _
                 "MOBILE_NO = '" & modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.txtMobileNo.Text, False) & "', " & _
                 "FAX_NO = '" & modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.txtFaxNo.Text, False) & "', " & _
                 "E_MAIL = '" & modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.txtEMail.Text, False) & "', " & _
                 "DOB = '" & Format(CDate(frmTarget.dtpDateOfBirth.Text), SBS_DEF_MYSQL_DATE_FORMAT) & "', " & _
                 "START_DATE = '" & Format(CDate(frmTarget.dtpStartDate.Text), SBS_DEF_MYSQL_DATE_FORMAT) & "', " & _
                 "GROUPING = '" & modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.cboGroupTag.Text, False) & "', " & _
                 "REMARKS = '" & modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.txtRemarks.Text, False) & "', " & _
                 "USERNAME = '" & modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.txtUsername.Text, False) & "', " & _
                 "MODIFIED_TIME = NOW(), " & _
                 "MODIFIED_BY = '" & modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.CurrentUserID, False) & "', " & _
                 "WORK_STATUS = '" & strWorkStatus & "' "
        
        ' The key is read from the txtPersonnelID text box, so the form must show the ID of an
        ' existing record before this runs.
        strSQL = strSQL & "WHERE PERSONNEL_ID = '" & modDatabaseFunctions.CleanUpSQLForMySQL(frmTarget.txtPersonnelID.Text, False) & "' "
        
        fRet = modDatabaseFunctions.ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")
        
        UpdatePersonnelData = fRet
        frmTarget.LastSQLCommand = strSQL
        
        Exit Function
UpdatePersonnelData_Error:
        ' strSQL is passed to the handler here. It is Nothing if the error happened before the
        ' statement was built, for example when a date failed to parse.
        SBSErrorHandling("modSBS.vb", "UpdatePersonnelData", Err.Number, Err.Source, Err.Description, strSQL, "")
        Return False
    End Function

End Module
