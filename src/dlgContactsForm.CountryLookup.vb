Option Strict Off
Option Explicit On

Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop

Partial Public Class dlgContactsForm
	Inherits System.Windows.Forms.Form

#Region "Form Functions/Process"

    ''' <summary>
    ''' Looks up the exact country, state, city and suburb combination in COUNTRIES. When no row
    ''' matches, it offers to insert that combination as a new row.
    ''' </summary>
    Private Sub CheckCountryStateLookup()
        On Error GoTo ErrorHandler

        Dim DS As DataSet
        Dim RowCount As Integer
        Dim SQLStatement As String

        Dim CountryOrRegionList As String

        ' With all four fields blank there is nothing to look up or add.
        If Trim(cboCountry.Text) = "" And _
           Trim(cboState.Text) = "" And _
           Trim(cboCity.Text) = "" And _
           Trim(cboSuburb.Text) = "" Then
            Exit Sub
        End If

        ' The setting defaults to "False" when it is missing, so the check runs only when
        ' LookupOption is set to a true value. Text that CBool cannot convert goes to the error
        ' handler.
        CountryOrRegionList = modCommonFunctions.ReadSettingsInXML("Settings", "LookupOption", Application.StartupPath & "\" & SBS_INI_XML_FILENAME, "False", False)
        If Not CBool(CountryOrRegionList) Then Exit Sub


        ' The country is always part of the filter, even when blank. Blank later fields are left
        ' out and match any value. Example: country "Australia" and city "Sydney" with no state
        ' matches a Sydney row under any state.
        SQLStatement = "SELECT * FROM COUNTRIES WHERE COUNTRY_NAME = '" & CleanUpSQLForMySQL(Trim(cboCountry.Text), False) & "' "

        If Not Trim(cboState.Text) = "" Then
            SQLStatement = SQLStatement & "AND STATE_NAME = '" & CleanUpSQLForMySQL(Trim(cboState.Text), False) & "' "
        End If
        If Not Trim(cboCity.Text) = "" Then
            SQLStatement = SQLStatement & "AND CITY_NAME = '" & CleanUpSQLForMySQL(Trim(cboCity.Text), False) & "' "
        End If
        If Not Trim(cboSuburb.Text) = "" Then
            SQLStatement = SQLStatement & "AND SUBURB_NAME = '" & CleanUpSQLForMySQL(Trim(cboSuburb.Text), False) & "' "
        End If

        RetrieveMySQLData(SQLStatement, DatabaseConnection, DS, RowCount, 0, "")
        ' Any matching row means the combination is already known, so no prompt is shown.
        If RowCount > 0 Then Return

        If MsgBox("Do you want the entry [" & _
                       cboCountry.Text & "," & _
                       cboState.Text & "," & _
                       cboCity.Text & "," & _
                       cboSuburb.Text & "] added to the Lookup table?", MsgBoxStyle.YesNo, "Add Lookup value") = MsgBoxResult.No Then Exit Sub

        ' Columns and values are appended under the same conditions and in the same order, so each
        ' value lines up with its column. Blank fields are left out of the INSERT.
        SQLStatement = "INSERT INTO COUNTRIES (COUNTRY_NAME"
        If Not Trim(cboState.Text) = "" Then
            SQLStatement = SQLStatement & ", STATE_NAME"
        End If
        If Not Trim(cboCity.Text) = "" Then
            SQLStatement = SQLStatement & ", CITY_NAME"
        End If
        If Not Trim(cboSuburb.Text) = "" Then
            SQLStatement = SQLStatement & ", SUBURB_NAME"
        End If

        SQLStatement = SQLStatement & ") VALUES ('"

        SQLStatement = SQLStatement & CleanUpSQLForMySQL(Trim(cboCountry.Text), False) & "'"
        If Not Trim(cboState.Text) = "" Then
            SQLStatement = SQLStatement & ", '" & CleanUpSQLForMySQL(Trim(cboState.Text), False) & "'"
        End If
        If Not Trim(cboCity.Text) = "" Then
            SQLStatement = SQLStatement & ", '" & CleanUpSQLForMySQL(Trim(cboCity.Text), False) & "'"
        End If
        If Not Trim(cboSuburb.Text) = "" Then
            SQLStatement = SQLStatement & ", '" & CleanUpSQLForMySQL(Trim(cboSuburb.Text), False) & "'"
        End If
        SQLStatement = SQLStatement & ")"

        ' The result is only reported to the user; the combo boxes are not reloaded here.
        If ExecuteMySQLStatement(SQLStatement, DatabaseConnection, "") Then
            MsgBox("Lookup table updated", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Lookup value inserted")
        Else
            MsgBox("Lookup table failed", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Lookup value insertion failed")
        End If
        Exit Sub

ErrorHandler:
        SBSErrorHandling("dlgContactsForm.vb", "CheckCountryStateLookup", Err.Number, Err.Source, Err.Description, "", "")

    End Sub
#End Region

End Class
