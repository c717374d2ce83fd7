' Builds the personnel form and disposes of its designer components, and holds a default title and
' a comma-separated list of column names.
Imports MySql.Data
Imports MySql.Data.MySqlClient

Partial Public Class frmPersonnel
    Inherits System.Windows.Forms.Form

    Dim SBS_PERSONNEL_FORM_DEF_TITLE As String = "Personnel Module"
    ''' <summary>
    ''' Joined across lines with &amp; and continuations, so entries are separated by a comma and
    ''' space, with no trailing comma.
    ''' </summary>
    Dim PERSONNEL_FORM_SEARCHABLE_FIELDS As String = "PERSONNEL_ID, " & _
        "TITLE, FIRST_NAME, MIDDLE_NAME, LAST_NAME, JOB_TITLE, DEPARTMENT, " & _
        "HOME_ADDRESS_1, HOME_ADDRESS_2, CITY, SUBURB, STATE, POSTCODE, " & _
        "COUNTRY, HOME_NO, MOBILE_NO, WORK_NO, FAX_NO, E_MAIL, " & _
        "CREATION_DATE, DOB, START_DATE, GROUPING, REMARKS, USERNAME, " & _
        "MODIFIED_TIME, MODIFIED_BY"

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' The components container may be Nothing when the designer created none.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs whether or not disposing is set, so the base form always releases its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
