' Shows a Crystal Reports report file bound to a DataSet the caller supplies through properties.
' The caller must set CurrentDataSet and ReportFilename before the form loads, because the report
' is built only once, during Load. Control runs from the Load handler to InitialiseForm and then
' to LoadCrystalReport. Each routine passes its errors to SBSErrorHandling with its own file and
' routine name.
Imports MySql.Data.MySqlClient
Imports CrystalDecisions.CrystalReports.Engine

Public Class dlgReportViewer
    Inherits System.Windows.Forms.Form

    ' Variables to pass over values
    Private cnDBConnection As MySqlConnection
    Private dsCurrentDataSet As DataSet
    Private dsCurrentDataRow As DataRow
    Private strLastSQLCommand As String
    Private strLastSQLQuery As String
    Private strCurrentUserID As String
    Private strCompanyType As String
    Private strWhereClause As String
    Private strReportFilename As String

    Public Property DatabaseConnection() As MySqlConnection
        Get
            Return cnDBConnection
        End Get
        Set(ByVal Value As MySqlConnection)
            cnDBConnection = Value
        End Set
    End Property

    ''' <summary>
    ''' Must be non-Nothing when the form loads, or no report is shown.
    ''' </summary>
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

    Public Property LastSQLCommand() As String
        Get
            Return strLastSQLCommand
        End Get
        Set(ByVal Value As String)
            strLastSQLCommand = Value
        End Set
    End Property

    Public Property LastSQLQuery() As String
        Get
            Return strLastSQLQuery
        End Get
        Set(ByVal Value As String)
            strLastSQLQuery = Value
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

    Public Property SQLWhereClause() As String
        Get
            Return strWhereClause
        End Get
        Set(ByVal Value As String)
            strWhereClause = Value
        End Set
    End Property

    ''' <summary>
    ''' Path handed to ReportDocument.Load; a blank or whitespace-only value leaves the viewer
    ''' empty.
    ''' </summary>
    Public Property ReportFilename() As String
        Get
            Return strReportFilename
        End Get
        Set(ByVal Value As String)
            strReportFilename = Value
        End Set
    End Property

    Private Sub dlgReportViewer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler

        InitialiseForm()
        Exit Sub

' Errors are reported here, not raised to the code that opened the dialog.
ErrorHandler:
        Call SBSErrorHandling("dlgReportViewer.vb", "dlgReportViewer_Load", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub InitialiseForm()
        On Error GoTo ErrorHandler

        ' Trim turns Nothing into an empty string, so an unset filename counts as blank. Because
        ' Or evaluates both sides, Trim runs even when the DataSet is missing.
        If CurrentDataSet Is Nothing Or Trim(ReportFilename) = "" Then
            ' Returns silently, with no message, leaving the viewer with no report source.
            Exit Sub
        Else
            LoadCrystalReport()
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("dlgReportViewer.vb", "InitialiseForm", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub LoadCrystalReport()
        On Error GoTo ErrorHandler

        ' A new ReportDocument is created for each load, so no report state carries over from an
        ' earlier dialog.
        Dim rep As New ReportDocument

        ' The report definition must be loaded before data is bound. The viewer gets it last, so
        ' it displays an already populated report.
        rep.Load(ReportFilename)
        rep.SetDataSource(CurrentDataSet)
        crReportViewer.ReportSource = rep

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("dlgReportViewer.vb", "LoadCrystalReport", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

End Class
