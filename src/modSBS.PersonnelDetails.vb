Imports MySql.Data
Imports MySql.Data.MySqlClient
Partial Module modSBS

    ''' <summary>
    ''' Module name passed to InsertNewSystemEvents, so the low stock events raised in
    ''' CheckProductModuleEvents are filed under the product module.
    ''' </summary>
    Public Const SBS_MODULE_PRODUCT As String = "PRODUCT"
    ''' <summary>
    ''' Used as the divisor in CalculateAbsences to turn a span of calendar days into whole weeks.
    ''' Every day counts, weekends included.
    ''' </summary>
    Public Const SBS_WORKING_DAYS_IN_A_WEEK As Integer = 7
    ''' <summary>
    ''' RECORD_FLAG value for real absence entries. InsertPAbsenceData writes it, and
    ''' CalculateAbsences sums only rows carrying it, so the per-person rows tagged
    ''' SBS_ABS_RECORD_TAG_SETTING are left out of the hours total.
    ''' </summary>
    Public Const SBS_ABS_RECORD_TAG_RECORD As String = "RECORD"

    ''' <summary>
    ''' Removes a staff member and every row keyed to them, in a fixed order: the generic side
    ''' tables first (EXTRA_INFO, DOCUMENTS, HISTORY, matched through the
    ''' KEY_FIELDNAME_1/KEY_FIELDVALUE_1 pair), then next of kin, qualifications and absences, and
    ''' the PERSONNEL row last. The ID is read from txtPersonnelID on each statement, so that box
    ''' must hold the loaded record's ID for the whole run. No transaction is opened here. A failure
    ''' stops the sequence with False and leaves the earlier deletions in place.
    ''' </summary>
    Public Function DeletePersonnelData(ByRef frmTarget As frmPersonnel) As Boolean
        On Error GoTo ErrorHandler

        Dim SQLStatement As String
        Dim blnResult As Boolean

        'first delete records added for setting up options (PERSONNEL table EXTRA_INFO FIELD)
        SQLStatement = "DELETE FROM EXTRA_INFO WHERE KEY_FIELDNAME_1 = 'PERSONNEL_ID' AND KEY_FIELDVALUE_1 = '" & CleanUpSQLForMySQL(frmTarget.txtPersonnelID.Text, False) & "' "
        blnResult = ExecuteMySQLStatement(SQLStatement, frmTarget.DatabaseConnection, "")
        ' LastSQLCommand is set before the result is checked, so after a failed step it holds the
        ' statement that failed. This holds for every step below.
        frmTarget.LastSQLCommand = SQLStatement
        If Not blnResult Then Return False

        'then delete records added to the 'Documents' section
        SQLStatement = "DELETE FROM DOCUMENTS WHERE KEY_FIELDNAME_1 = 'PERSONNEL_ID' AND KEY_FIELDVALUE_1 = '" & CleanUpSQLForMySQL(frmTarget.txtPersonnelID.Text, False) & "' "
        blnResult = ExecuteMySQLStatement(SQLStatement, frmTarget.DatabaseConnection, "")
        frmTarget.LastSQLCommand = SQLStatement
        If Not blnResult Then Return False

        'then delete history records
        SQLStatement = "DELETE FROM HISTORY WHERE KEY_FIELDNAME_1 = 'PERSONNEL_ID' AND KEY_FIELDVALUE_1 = '" & CleanUpSQLForMySQL(frmTarget.txtPersonnelID.Text, False) & "' "
        blnResult = ExecuteMySQLStatement(SQLStatement, frmTarget.DatabaseConnection, "")
        frmTarget.LastSQLCommand = SQLStatement
        If Not blnResult Then Return False

        'delete now records in the table PERSONNEL_NEXTOFKIN
        SQLStatement = "DELETE FROM PERSONNEL_NEXTOF_KIN WHERE PERSONNEL_ID = '" & CleanUpSQLForMySQL(frmTarget.txtPersonnelID.Text, False) & "' "
        blnResult = ExecuteMySQLStatement(SQLStatement, frmTarget.DatabaseConnection, "")
        frmTarget.LastSQLCommand = SQLStatement
        If Not blnResult Then Return False

        'delete now records in the table PERSONNEL_QUALIFICATION
        SQLStatement = "DELETE FROM PERSONNEL_QUALIFICATION WHERE PERSONNEL_ID = '" & CleanUpSQLForMySQL(frmTarget.txtPersonnelID.Text, False) & "' "
        blnResult = ExecuteMySQLStatement(SQLStatement, frmTarget.DatabaseConnection, "")
        frmTarget.LastSQLCommand = SQLStatement
        If Not blnResult Then Return False

        'delete now records in the table PERSONNEL_ABSENCES
        SQLStatement = "DELETE FROM PERSONNEL_ABSENCES WHERE PERSONNEL_ID = '" & CleanUpSQLForMySQL(frmTarget.txtPersonnelID.Text, False) & "' "
        blnResult = ExecuteMySQLStatement(SQLStatement, frmTarget.DatabaseConnection, "")
        frmTarget.LastSQLCommand = SQLStatement
        If Not blnResult Then Return False

        'Delete the Personnel details
        SQLStatement = "DELETE FROM PERSONNEL WHERE PERSONNEL_ID = '" & CleanUpSQLForMySQL(frmTarget.txtPersonnelID.Text, False) & "' "
        ' The PERSONNEL row goes last, after every row keyed to its ID is gone. If an earlier step
        ' fails, the main record stays and the delete can be run again.
        blnResult = ExecuteMySQLStatement(SQLStatement, frmTarget.DatabaseConnection, "")
        frmTarget.LastSQLCommand = SQLStatement
        If Not blnResult Then Return False

        ' True is reached only when all seven statements reported success.
        Return True

ErrorHandler:
        ' Runtime errors raised while building or running any statement land here, are logged
        ' under this method's name, and give False. This matches an ordinary failed step.
        SBSErrorHandling("modSBS.vb", "DeletePersonnelData", Err.Number, Err.Source, Err.Description, "", "")
        Return False
    End Function

    ''' <summary>
    ''' Adds one next-of-kin row for the person whose ID the dialog carries in PersonnelID. The new
    ''' row's ID comes from the shared counter, and all other columns come from the dialog's
    ''' controls. It returns the execution result, or False if no ID could be drawn.
    ''' </summary>
    Public Function InsertNextOfKin(ByRef dlgTarget As dlgNextOfKin) As Boolean
        On Error GoTo ErrorHandler

        Dim strNOKID As String
        Dim SQLStatement As String
        Dim blnResult As Boolean

        ' GetNewUniqeNumber returns the text "ERR" on failure. Otherwise the raw counter value is
        ' shaped by FormatIDNumber under the same counter name.
        strNOKID = GetNewUniqeNumber("NEXT_OF_KIN_ID_COUNTER", dlgTarget.DatabaseConnection, 0)

        If strNOKID = "ERR" Then
            ' Leaving here keeps the Boolean result at its default of False, and no statement is
            ' run or recorded.
            Exit Function
        Else
            strNOKID = FormatIDNumber(strNOKID, "NEXT_OF_KIN_ID_COUNTER", dlgTarget.DatabaseConnection)
        End If

        ' CREATION_DATE and MODIFIED_TIME both take NOW() from the database server. MODIFIED_BY is
        ' the dialog's CurrentUserID, not a form field.
        SQLStatement = "INSERT INTO PERSONNEL_NEXTOF_KIN (NEXTOFKIN_ID, PERSONNEL_ID, RELATIONSHIP, TITLE, " & _
                       "FIRST_NAME, MIDDLE_NAME, LAST_NAME, HOME_ADDRESS_1, " & _
                       "HOME_ADDRESS_2, CITY, SUBURB, STATE, POSTCODE, COUNTRY, " & _
                       "HOME_NO, MOBILE_NO, WORK_NO, FAX_NO, E_MAIL, " & _
                       "CREATION_DATE, REMARKS, MODIFIED_TIME, MODIFIED_BY) " & _
                       "VALUES ('" & strNOKID & "','" & _
                       dlgTarget.PersonnelID & "','" & _
                       CleanUpSQLForMySQL(dlgTarget.cboRelationship.Text, False) & "','" & _
                       CleanUpSQLForMySQL(dlgTarget.cboTitle.Text, False) & "','" & _
                       CleanUpSQLForMySQL(dlgTarget.txtFirstName.Text, False) & "','" & _
                       CleanUpSQLForMySQL(dlgTarget.txtMiddleName.Text, False) & "','" & _
                       CleanUpSQLForMySQL(dlgTarget.txtLastName.Text, False) & "','" & _
                       CleanUpSQLForMySQL(dlgTarget.txtAddress1.Text, False) & "','" & _
                       CleanUpSQLForMySQL(dlgTarget.txtAddress2.Text, False) & "','" & _
                       CleanUpSQLForMySQL(dlgTarget.cboCity.Text, False) & "','" & _
                       CleanUpSQLForMySQL(dlgTarget.cboSuburb.Text, False) & "','" & _
                       CleanUpSQLForMySQL(dlgTarget.cboState.Text, False) & "','" & _
                       CleanUpSQLForMySQL(dlgTarget.txtPostcode.Text, False) & "','" & _
                       CleanUpSQLForMySQL(dlgTarget.cboCountry.Text, False) & "','" & _
                       CleanUpSQLForMySQL(dlgTarget.txtHomeNo.Text, False) & "','" & _
                       CleanUpSQLForMySQL(dlgTarget.txtMobileNo.Text, False) & "','" & _
                       CleanUpSQLForMySQL(dlgTarget.txtWorkNo.Text, False) & "','" & _
                       CleanUpSQLForMySQL(dlgTarget.txtFaxNo.Text, False) & "','" & _
                       CleanUpSQLForMySQL(dlgTarget.txtEmail.Text, False) & "', NOW(), '" & _
                       CleanUpSQLForMySQL(dlgTarget.txtRemarks.Text, False) & "', NOW(), '" & _
                       CleanUpSQLForMySQL(dlgTarget.CurrentUserID, False) & "') "

        blnResult = ExecuteMySQLStatement(SQLStatement, dlgTarget.DatabaseConnection, "")
        dlgTarget.LastSQLCommand = SQLStatement

        ' The returned value is the result of ExecuteMySQLStatement, so a rejected insert gives
        ' False even though no error was raised.
        InsertNextOfKin = blnResult
        dlgTarget.LastSQLCommand = SQLStatement
        Exit Function

ErrorHandler:
        SBSErrorHandling("modSBS.vb", "InsertNextOfKin", Err.Number, Err.Source, Err.Description, "", "")
        Return False
    End Function

    ''' <summary>
    ''' Rewrites every editable column of one next-of-kin row from the dialog and stamps
    ''' MODIFIED_TIME and MODIFIED_BY. NEXTOFKIN_ID, PERSONNEL_ID and CREATION_DATE are left as
    ''' inserted.
    ''' </summary>
    Public Function UpdateNextOfKin(ByRef dlgTarget As dlgNextOfKin) As Boolean
        On Error GoTo ErrorHandler

        Dim SQLStatement As String
        Dim blnResult As Boolean

        SQLStatement = "UPDATE PERSONNEL_NEXTOF_KIN SET " & _
                       "TITLE = '" & CleanUpSQLForMySQL(dlgTarget.cboTitle.Text, False) & "', RELATIONSHIP = '" & CleanUpSQLForMySQL(dlgTarget.cboRelationship.Text, False) & "', " & _
                       "FIRST_NAME = '" & CleanUpSQLForMySQL(dlgTarget.txtFirstName.Text, False) & "', MIDDLE_NAME = '" & CleanUpSQLForMySQL(dlgTarget.txtMiddleName.Text, False) & "', " & _
                       "LAST_NAME = '" & CleanUpSQLForMySQL(dlgTarget.txtLastName.Text, False) & "', HOME_ADDRESS_1 = '" & CleanUpSQLForMySQL(dlgTarget.txtAddress1.Text, False) & "', " & _
                       "HOME_ADDRESS_2 = '" & CleanUpSQLForMySQL(dlgTarget.txtAddress2.Text, False) & "', CITY = '" & CleanUpSQLForMySQL(dlgTarget.cboCity.Text, False) & "', " & _
                       "SUBURB = '" & CleanUpSQLForMySQL(dlgTarget.cboSuburb.Text, False) & "', STATE = '" & CleanUpSQLForMySQL(dlgTarget.cboState.Text, False) & "', " & _
                       "POSTCODE = '" & CleanUpSQLForMySQL(dlgTarget.txtPostcode.Text, False) & "', COUNTRY = '" & CleanUpSQLForMySQL(dlgTarget.cboCountry.Text, False) & "', " & _
                       "HOME_NO = '" & CleanUpSQLForMySQL(dlgTarget.txtHomeNo.Text, False) & "', MOBILE_NO = '" & CleanUpSQLForMySQL(dlgTarget.txtMobileNo.Text, False) & "', " & _
                       "WORK_NO = '" & CleanUpSQLForMySQL(dlgTarget.txtWorkNo.Text, False) & "', FAX_NO = '" & CleanUpSQLForMySQL(dlgTarget.txtFaxNo.Text, False) & "', " & _
                       "E_MAIL = '" & CleanUpSQLForMySQL(dlgTarget.txtEmail.Text, False) & "', REMARKS = '" & CleanUpSQLForMySQL(dlgTarget.txtRemarks.Text, False) & "', " & _
                       "MODIFIED_TIME = NOW(), MODIFIED_BY = '" & CleanUpSQLForMySQL(dlgTarget.CurrentUserID, False) & "' "
        ' The row must match both the kin ID and the owning PersonnelID, so a kin ID that belongs
        ' to another person matches nothing.
        SQLStatement = SQLStatement & " WHERE NEXTOFKIN_ID = '" & dlgTarget.NextOfKinID & "' AND PERSONNEL_ID = '" & dlgTarget.PersonnelID & "' "

        blnResult = ExecuteMySQLStatement(SQLStatement, dlgTarget.DatabaseConnection, "")
        dlgTarget.LastSQLCommand = SQLStatement

        Return True

ErrorHandler:
        SBSErrorHandling("modSBS.vb", "UpdateNextOfKin", Err.Number, Err.Source, Err.Description, "", "")
        Return False
    End Function

    ''' <summary>
    ''' Deletes one next-of-kin row by its ID alone. It takes a bare connection instead of a dialog,
    ''' so it sets no LastSQLCommand, and it returns the execution result directly.
    ''' </summary>
    Public Function DeleteNextOfKin(ByVal strNOKID As String, ByVal cnDBConnection As MySqlConnection) As Boolean
        On Error GoTo ErrorHandler

        Dim SQLStatement As String

        SQLStatement = "DELETE FROM PERSONNEL_NEXTOF_KIN WHERE NEXTOFKIN_ID = '" & CleanUpSQLForMySQL(strNOKID, False) & "' "

        Return ExecuteMySQLStatement(SQLStatement, cnDBConnection, "")

ErrorHandler:
        SBSErrorHandling("modSBS.vb", "DeleteNextOfKin", Err.Number, Err.Source, Err.Description, "", "")
        Return False
    End Function

    ''' <summary>
    ''' Links a qualification to a person by adding a PERSONNEL_QUALIFICATION row. Its own PQ_ID
    ''' comes from a separate counter and is formatted the same way as the next-of-kin ID. QUALF_ID
    ''' is whatever text the qualification combo holds.
    ''' </summary>
    Public Function InsertPersonnelQualfData(ByRef dlgTarget As dlgPersonnel_Qualf) As Boolean
        On Error GoTo ErrorHandler

        Dim SQLStatement As String
        Dim strPQualfID As String
        Dim blnResult As Boolean

        strPQualfID = GetNewUniqeNumber("PERSONNEL_QUALF_ID_COUNTER", dlgTarget.DatabaseConnection, 0)

        If strPQualfID = "ERR" Then
            Exit Function
        Else
            strPQualfID = FormatIDNumber(strPQualfID, "PERSONNEL_QUALF_ID_COUNTER", dlgTarget.DatabaseConnection)
        End If

        ' The three picker dates are parsed from their text with CDate under the current culture
        ' and rewritten in SBS_DEF_MYSQL_DATE_FORMAT. Text that will not parse raises and goes to
        ' the error handler. RENEWABLE is stored as the text "True" or "False". RENEW_DATE is
        ' written even when the box is unchecked.
        SQLStatement = "INSERT INTO PERSONNEL_QUALIFICATION (PQ_ID, PERSONNEL_ID, QUALF_ID, QUALF_TYPE, " & _
                       "QUALF_DESC, DATE_TAKEN, DATE_GRANTED, VENDOR, RENEWABLE, RENEW_DATE) " & _
                       "VALUES ('" & strPQualfID & "','" & _
                       dlgTarget.PersonnelID & "','" & _
                       CleanUpSQLForMySQL(dlgTarget.cboQualificationID.Text, False) & "','" & _
                       CleanUpSQLForMySQL(dlgTarget.cboQualfType.Text, False) & "','" & _
                       CleanUpSQLForMySQL(dlgTarget.txtQualfDesc.Text, False) & "','" & _
                       Format(CDate(dlgTarget.dtpDateTaken.Text), CStr(SBS_DEF_MYSQL_DATE_FORMAT)) & "','" & _
                       Format(CDate(dlgTarget.dtpDateGranted.Text), CStr(SBS_DEF_MYSQL_DATE_FORMAT)) & "','" & _
                       CleanUpSQLForMySQL(dlgTarget.txtVendor.Text, False) & "','" & _
                       CStr(dlgTarget.chkRenewable.Checked) & "','" & _
                       Format(CDate(dlgTarget.dtpRenewalDate.Text), CStr(SBS_DEF_MYSQL_DATE_FORMAT)) & "') "

        blnResult = ExecuteMySQLStatement(SQLStatement, dlgTarget.DatabaseConnection, "")
        dlgTarget.LastSQLCommand = SQLStatement

        InsertPersonnelQualfData = blnResult
        dlgTarget.LastSQLCommand = SQLStatement
        Exit Function

ErrorHandler:
        SBSErrorHandling("modSBS.vb", "InsertPersonnelQualfData", Err.Number, Err.Source, Err.Description, "", "")
        Return False
    End Function

    ''' <summary>
    ''' Rewrites the qualification columns of one PERSONNEL_QUALIFICATION row, using the same date
    ''' and Boolean conversions as the insert.
    ''' </summary>
    Public Function UpdatePersonnelQualfData(ByRef dlgTarget As dlgPersonnel_Qualf) As Boolean
        On Error GoTo ErrorHandler

        Dim blnResult As Boolean
        Dim SQLStatement As String

        SQLStatement = "UPDATE PERSONNEL_QUALIFICATION SET " & _
                       "QUALF_ID = '" & CleanUpSQLForMySQL(dlgTarget.cboQualificationID.Text, False) & "', " & _
                       "QUALF_TYPE = '" & CleanUpSQLForMySQL(dlgTarget.cboQualfType.Text, False) & "', " & _
                       "QUALF_DESC = '" & CleanUpSQLForMySQL(dlgTarget.txtQualfDesc.Text, False) & "', " & _
                       "DATE_TAKEN = '" & Format(CDate(dlgTarget.dtpDateTaken.Text), CStr(SBS_DEF_MYSQL_DATE_FORMAT)) & "', " & _
                       "DATE_GRANTED = '" & Format(CDate(dlgTarget.dtpDateGranted.Text), CStr(SBS_DEF_MYSQL_DATE_FORMAT)) & "', " & _
                       "VENDOR = '" & CleanUpSQLForMySQL(dlgTarget.txtVendor.Text, False) & "', " & _
                       "RENEWABLE = '" & CStr(dlgTarget.chkRenewable.Checked) & "', " & _
                       "RENEW_DATE = '" & Format(CDate(dlgTarget.dtpRenewalDate.Text), CStr(SBS_DEF_MYSQL_DATE_FORMAT)) & "' "
        ' The row is picked by PQ_ID only, and PERSONNEL_ID is never changed, so a link cannot be
        ' moved to another person here.
        SQLStatement = SQLStatement & " WHERE PQ_ID = '" & dlgTarget.PQ_ID & "' "

        blnResult = ExecuteMySQLStatement(SQLStatement, dlgTarget.DatabaseConnection, "")
        dlgTarget.LastSQLCommand = SQLStatement

        Return True

ErrorHandler:
        SBSErrorHandling("modSBS.vb", "UpdatePersonnelQualfData", Err.Number, Err.Source, Err.Description, "", "")
        Return False
    End Function

    ''' <summary>
    ''' Deletes one person-qualification link by PQ_ID. The QUALIFICATION master row it points to is
    ''' untouched.
    ''' </summary>
    Public Function DeletePersonnelQualfData(ByVal strPQualfID As String, ByVal cnDBConnection As MySqlConnection) As Boolean
        On Error GoTo ErrorHandler

        Dim SQLStatement As String

        SQLStatement = "DELETE FROM PERSONNEL_QUALIFICATION WHERE PQ_ID = '" & CleanUpSQLForMySQL(strPQualfID, False) & "' "
        Return ExecuteMySQLStatement(SQLStatement, cnDBConnection, "")

ErrorHandler:
        SBSErrorHandling("modSBS.vb", "DeletePersonnelQualfData", Err.Number, Err.Source, Err.Description, "", "")
        Return False
    End Function

    ''' <summary>
    ''' Adds a row to the QUALIFICATION master table. Unlike the per-person tables, its key is typed
    ''' by the user in txtQualfID rather than drawn from a counter. RENEWABLE goes in as
    ''' "True"/"False" text. RENEW_PERIOD is cleaned with the second argument True and placed
    ''' without quotes, so the combo text has to form a valid unquoted SQL value or the statement
    ''' fails.
    ''' </summary>
    Public Function InsertQualificationData(ByRef dlgTarget As dlgQualifications) As Boolean
        On Error GoTo ErrorHandler

        Dim SQLStatement As String
        Dim blnResult As Boolean

        'now insert the items for the dlgTarget
        SQLStatement = "INSERT INTO QUALIFICATION (QUALF_ID, QUALF_TYPE, QUALF_DESC, VENDOR_NAME, RENEWABLE, " & _
                       "RENEW_PERIOD) VALUES ('" & _
                       CleanUpSQLForMySQL(dlgTarget.txtQualfID.Text, False) & "','" & _
                       CleanUpSQLForMySQL(dlgTarget.cboQualfType.Text, False) & "','" & _
                       CleanUpSQLForMySQL(dlgTarget.txtQualfDesc.Text, False) & "','" & _
                       CleanUpSQLForMySQL(dlgTarget.cboVendor.Text, False) & "','" & _
                       CleanUpSQLForMySQL(CStr(dlgTarget.chkRenewable.Checked), False) & "'," & _
                       CleanUpSQLForMySQL(dlgTarget.cboRenewPeriod.Text, True) & ") "

        ' The result of this call is not used in the value this function returns.
        blnResult = ExecuteMySQLStatement(SQLStatement, dlgTarget.DatabaseConnection, "")
        dlgTarget.LastSQLCommand = SQLStatement

        InsertQualificationData = True
        dlgTarget.LastSQLCommand = SQLStatement
        Exit Function

ErrorHandler:
        SBSErrorHandling("modSBS.vb", "InsertQualificationData", Err.Number, Err.Source, Err.Description, "", "")
        Return False
    End Function

    ''' <summary>
    ''' Updates one QUALIFICATION master row. The same unquoted rule for RENEW_PERIOD applies as on
    ''' insert.
    ''' </summary>
    Public Function UpdateQualificationData(ByRef dlgTarget As dlgQualifications) As Boolean
        On Error GoTo ErrorHandler

        Dim blnResult As Boolean
        Dim SQLStatement As String

        ' QUALF_ID is not in the SET list because it selects the row below. Changing the ID text
        ' box therefore points the update at a different qualification; it does not rename this
        ' one.
        SQLStatement = "UPDATE QUALIFICATION SET " & _
                       "QUALF_TYPE = '" & CleanUpSQLForMySQL(dlgTarget.cboQualfType.Text, False) & "', " & _
                       "QUALF_DESC = '" & CleanUpSQLForMySQL(dlgTarget.txtQualfDesc.Text, False) & "', " & _
                       "VENDOR_NAME = '" & CleanUpSQLForMySQL(dlgTarget.cboVendor.Text, False) & "', " & _
                       "RENEWABLE = '" & CleanUpSQLForMySQL(CStr(dlgTarget.chkRenewable.Checked), False) & "', " & _
                       "RENEW_PERIOD = " & CleanUpSQLForMySQL(dlgTarget.cboRenewPeriod.Text, True) & " "
        ' txtQualfID is cleaned before use here, since it is user-typed text.
        SQLStatement = SQLStatement & " WHERE QUALF_ID = '" & CleanUpSQLForMySQL(dlgTarget.txtQualfID.Text, False) & "' "

        blnResult = ExecuteMySQLStatement(SQLStatement, dlgTarget.DatabaseConnection, "")
        dlgTarget.LastSQLCommand = SQLStatement

        Return True

ErrorHandler:
        SBSErrorHandling("modSBS.vb", "UpdateQualificationData", Err.Number, Err.Source, Err.Description, "", "")
        Return False
    End Function

    ''' <summary>
    ''' Deletes one master qualification by ID. Nothing in this method touches
    ''' PERSONNEL_QUALIFICATION rows that still carry that QUALF_ID.
    ''' </summary>
    Public Function DeleteQualificationData(ByVal strQualfID As String, ByVal cnDBConnection As MySqlConnection) As Boolean
        On Error GoTo ErrorHandler

        Dim SQLStatement As String

        SQLStatement = "DELETE FROM QUALIFICATION WHERE QUALF_ID = '" & CleanUpSQLForMySQL(strQualfID, False) & "' "
        Return ExecuteMySQLStatement(SQLStatement, cnDBConnection, "")

ErrorHandler:
        SBSErrorHandling("modSBS.vb", "DeleteQualificationData", Err.Number, Err.Source, Err.Description, "", "")
        Return False
    End Function

    ''' <summary>
    ''' Records one absence for the dialog's person. The row is tagged with
    ''' SBS_ABS_RECORD_TAG_RECORD, which is what makes its hours count in CalculateAbsences.
    ''' </summary>
    Public Function InsertPAbsenceData(ByRef dlgTarget As dlgAbsences) As Boolean
        On Error GoTo ErrorHandler

        Dim SQLStatement As String
        Dim strAbsenceID As String
        Dim blnResult As Boolean

        ' The absence ID is used as returned by the counter, without FormatIDNumber, in the same
        ' way as the two setting rows made for a new staff member. On "ERR" the function exits
        ' with its default False.
        strAbsenceID = GetNewUniqeNumber("PERSONNEL_ABS_ID_COUNTER", dlgTarget.DatabaseConnection, 0)

        If strAbsenceID = "ERR" Then
            Exit Function
        End If

        ' ABSENCE_HOURS is written as quoted text straight from txtNoOfHours. Its numeric meaning
        ' only matters later, when CalculateAbsences sums the column.
        SQLStatement = "INSERT INTO PERSONNEL_ABSENCES (PERSONNEL_ABS_ID, PERSONNEL_ID, ABSENCE_TYPE, ABSENCE_HOURS, " & _
                       "DATE_ABS_TAKEN, REASON, RECORD_FLAG) VALUES ('" & _
                       strAbsenceID & "','" & _
                       dlgTarget.PersonnelID & "','" & _
                       CleanUpSQLForMySQL(dlgTarget.cboAbsenceType.Text, False) & "','" & _
                       CleanUpSQLForMySQL(dlgTarget.txtNoOfHours.Text, False) & "','" & _
                       CleanUpSQLForMySQL(Format(CDate(dlgTarget.dtpDateTaken.Text), CStr(SBS_DEF_MYSQL_DATE_FORMAT)), False) & "','" & _
                       CleanUpSQLForMySQL(dlgTarget.txtReason.Text, False) & "','" & _
                       SBS_ABS_RECORD_TAG_RECORD & "') "

        blnResult = ExecuteMySQLStatement(SQLStatement, dlgTarget.DatabaseConnection, "")
        dlgTarget.LastSQLCommand = SQLStatement

        InsertPAbsenceData = blnResult
        dlgTarget.LastSQLCommand = SQLStatement
        Exit Function

ErrorHandler:
        SBSErrorHandling("modSBS.vb", "InsertPAbsenceData", Err.Number, Err.Source, Err.Description, "", "")
        Return False
    End Function

    ''' <summary>
    ''' Edits the type, hours, date and reason of one absence row. RECORD_FLAG and PERSONNEL_ID are
    ''' left as they were, so a row keeps its RECORD or SETTING tag.
    ''' </summary>
    Public Function UpdatePAbsenceData(ByRef dlgTarget As dlgAbsences) As Boolean
        On Error GoTo ErrorHandler

        Dim SQLStatement As String
        Dim blnResult As Boolean

        SQLStatement = "UPDATE PERSONNEL_ABSENCES SET " & _
                       "ABSENCE_TYPE = '" & CleanUpSQLForMySQL(dlgTarget.cboAbsenceType.Text, False) & "', " & _
                       "ABSENCE_HOURS = '" & CleanUpSQLForMySQL(dlgTarget.txtNoOfHours.Text, False) & "', " & _
                       "DATE_ABS_TAKEN = '" & CleanUpSQLForMySQL(Format(CDate(dlgTarget.dtpDateTaken.Text), CStr(SBS_DEF_MYSQL_DATE_FORMAT)), False) & "', " & _
                       "REASON = '" & CleanUpSQLForMySQL(dlgTarget.txtReason.Text, False) & "' "
        ' Both IDs must match, which stops an absence ID from another person's record being edited
        ' through this dialog.
        SQLStatement = SQLStatement & " WHERE PERSONNEL_ABS_ID = '" & dlgTarget.PersonnelAbsenceID & "' " & _
                       " AND PERSONNEL_ID = '" & dlgTarget.PersonnelID & "' "

        blnResult = ExecuteMySQLStatement(SQLStatement, dlgTarget.DatabaseConnection, "")
        dlgTarget.LastSQLCommand = SQLStatement

        Return True

ErrorHandler:
        SBSErrorHandling("modSBS.vb", "UpdatePAbsenceData", Err.Number, Err.Source, Err.Description, "", "")
        Return False
    End Function

    ''' <summary>
    ''' Deletes one absence row by its ID. Removing a RECORD row lowers the total that
    ''' CalculateAbsences subtracts, and so raises the balance it reports.
    ''' </summary>
    Public Function DeletePAbsenceData(ByVal strPAbsenceID As String, ByVal cnDBConnection As MySqlConnection) As Boolean
        On Error GoTo ErrorHandler

        Dim SQLStatement As String

        SQLStatement = "DELETE FROM PERSONNEL_ABSENCES WHERE PERSONNEL_ABS_ID = '" & CleanUpSQLForMySQL(strPAbsenceID, False) & "' "
        Return ExecuteMySQLStatement(SQLStatement, cnDBConnection, "")

ErrorHandler:
        SBSErrorHandling("modSBS.vb", "DeletePAbsenceData", Err.Number, Err.Source, Err.Description, "", "")
        Return False
    End Function

    ''' <summary>
    ''' Returns a leave balance: whole weeks since dtStartDate, times a per-week rate read from the
    ''' program setting named by the absence type plus "_ABSRATE", minus the summed hours of that
    ''' person's RECORD-tagged absences of that type. Because rate times weeks is compared directly
    ''' with ABSENCE_HOURS, the setting has to be in the same unit as the stored hours. Any error
    ''' gives 0.
    ''' </summary>
    Public Function CalculateAbsences(ByVal strPersonnelID As String, ByVal strAbsenceType As String, ByVal dtStartDate As Date, ByVal cnDBConnection As MySqlConnection) As Double
        On Error GoTo ErrorHandler

        'This function will calculate the absence dates between a start date and a currernt date
        Dim DaysDiff As Integer
        Dim Result As Double
        Dim RateDays As Double
        Dim lngToday As Date
        Dim SQLStatement As String
        Dim strHours As String
        Dim ts As System.TimeSpan

        ' Only the date part of the current time is used, so the day count does not depend on the
        ' time of the call.
        lngToday = Now.Date
        ts = lngToday.Subtract(dtStartDate)
        ' Integer division drops part-weeks. For example, 20 days gives 20 \ 7 = 2. A start date
        ' in the future gives a negative count, truncated toward zero, so -10 days gives -1.
        DaysDiff = ts.Days \ SBS_WORKING_DAYS_IN_A_WEEK  'gives number of whole weeks

        'now get the rate per period e.g one week/two weeks
        SQLStatement = GetSingleProgramSetting(strAbsenceType & "_ABSRATE", cnDBConnection)

        ' The setting must convert to Double. A missing or non-numeric value raises, and the
        ' function then returns 0 through the error handler.
        RateDays = CDbl(SQLStatement)

        ' Worked case: 2 whole weeks at a rate of 3 gives 6.
        Result = DaysDiff * RateDays

        ' SUM over ABSENCE_HOURS returns one row even when nothing matches, with a NULL total in
        ' that case. The RECORD_FLAG filter keeps the SETTING rows out of the sum.
        SQLStatement = "SELECT SUM(ABSENCE_HOURS) TOTAL_HOURS_TAKEN FROM PERSONNEL_ABSENCES " & _
                       "WHERE PERSONNEL_ID = '" & CleanUpSQLForMySQL(strPersonnelID, False) & _
                       "' AND ABSENCE_TYPE = '" & CleanUpSQLForMySQL(strAbsenceType, False) & "' AND RECORD_FLAG = '" & _
                       SBS_ABS_RECORD_TAG_RECORD & "' "

        ' The summed value comes back as text. A NULL total is handled by the blank check below.
        strHours = GetSingleDBFieldValue(SQLStatement, "TOTAL_HOURS_TAKEN", cnDBConnection)

        ' With 4 hours taken, the example gives 6 - 4 = 2. A blank total means nothing has been
        ' taken, and the full entitlement is returned.
        If Trim(strHours) <> "" Then
            CalculateAbsences = Result - CDbl(strHours)
        Else
            CalculateAbsences = Result - 0
        End If
        Exit Function

ErrorHandler:
        SBSErrorHandling("modSBS.vb", "CalculateAbsences", Err.Number, Err.Source, Err.Description, "", "")
        Return 0
    End Function

    ''' <summary>
    ''' Scans the product table for stock at or below its reorder quantity and raises one low-stock
    ''' system event per matching product on each call. The event is keyed by product ID under
    ''' SBS_MODULE_PRODUCT.
    ''' </summary>
    Public Sub CheckProductModuleEvents(ByVal cnDBConnection As MySqlConnection)
        On Error GoTo ErrorHandler

        'This function will check production module and if there are any events that are due and pending
        Dim SQLStatement As String
        Dim rsTemp As DataSet
        Dim lngRecordCount As Integer
        Dim n As Integer
        Dim Row As DataRow
        Dim blnResults As Boolean

        '/////////////////// Low Stock Events //////////////////////
        SQLStatement = "SELECT PRODUCT_ID FROM PRODUCT WHERE QUANTITY <= REORDER_QTY "

        ' rsTemp and lngRecordCount are filled through the call's reference arguments, and the
        ' loop relies on the count to know whether the dataset has rows.
        blnResults = RetrieveMySQLData(SQLStatement, cnDBConnection, rsTemp, lngRecordCount, 0, "")

        ' With zero matches the dataset is never indexed, so an empty result returns without
        ' touching Tables(0).
        If lngRecordCount > 0 Then
            For n = 0 To rsTemp.Tables(0).Rows.Count - 1
                Row = rsTemp.Tables(0).Rows(n)

                ' The product ID is both the event key and part of the message text.
                ' DBNullToString keeps a NULL ID from breaking the concatenation. The last
                ' argument is the literal text "NULL".
                blnResults = InsertNewSystemEvents(SBS_EVENT_PRODUCT_LOW_STOCK, _
                                                     SBS_MODULE_PRODUCT, _
                                                     DBNullToString(Row.Item("PRODUCT_ID"), False), _
                                                     cnDBConnection, "", "", _
                                                     "Product ID " & DBNullToString(Row.Item("PRODUCT_ID"), False) & _
                                                     "  has stock level lower than defined threshold", _
                                                     "NULL" _
                                                   )
            Next
        End If

        Exit Sub


ErrorHandler:
        ' Errors are logged and swallowed. Being a Sub, the check gives its caller no sign that it
        ' stopped partway through the product list.
        SBSErrorHandling("modSBS.vb", "CheckProductModuleEvents", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

End Module
