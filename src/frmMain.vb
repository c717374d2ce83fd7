' The main window that starts the application and launches its modules. Its constructor shows a
' splash screen, reads server, port, event-interval and GST settings from an XML file beside the
' executable, and opens one MySQL connection. It then enables or disables menus from module flags.
' Menu items and the module list create module forms or dialogs and pass each the same connection
' through its DatabaseConnection property. A timer refreshes the date and time panels and counts
' ticks, and once enough minutes have built up it runs the system-event check, which may show the
' events dialog modally.
Option Strict Off
Option Explicit On

Imports MySql.Data.MySqlClient

Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The one connection for the whole application, filled during start-up by ConnectToMySQLDB.
    ''' Being a reference type, the same object is handed to every module form and dialog rather
    ''' than a copy of it.
    ''' </summary>
    Dim cnDBConnection As MySqlConnection
    ''' <summary>
    ''' Counted in tmrMain ticks, so they match real seconds and minutes only if the timer fires
    ''' once a second.
    ''' </summary>
    Dim intSeconds, intMinutes, intHours As Integer
    ''' <summary>
    ''' Number of counted minutes between system-event checks. It starts at the built-in default and
    ''' is then overwritten from the settings file during start-up.
    ''' </summary>
    Dim intSysEventTimer As Integer
    ''' <summary>
    ''' Non-Nothing only while the events dialog is open. Timer ticks keep arriving during a modal
    ''' dialog, so this is what stops a second dialog from opening on top of the first.
    ''' </summary>
    Dim dlgNewSystemEvent As dlgSystemEvents

    Private Const LVM_SETITEMPOSITION32 As Integer = &H1031

    ''' <summary>
    ''' Application entry point. STAThread is needed because Windows Forms and its clipboard and
    ''' drag-and-drop features require a single-threaded apartment.
    ''' </summary>
    <STAThread()> Public Shared Sub Main()
        Application.Run(New frmMain)
    End Sub

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        InitialiseSystem()
    End Sub

    ''' <summary>
    ''' ProcessSystemEvents and the preferences dialog read the connection through this property. It
    ''' returns the same object as cnDBConnection.
    ''' </summary>
    Public Property DatabaseConnection() As MySqlConnection
        Get
            Return cnDBConnection
        End Get
        Set(ByVal Value As MySqlConnection)
            cnDBConnection = Value
        End Set
    End Property

    ' Timer for changing application information
    Private Sub tmrMain_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrMain.Tick
        pnlDate.Text = Format(Today, SBS_DEF_LONG_DATE_FORMAT)
        pnlTime.Text = Format(Now, SBS_DEF_SHORT_TIME_AMPM_FORMAT)
        ' intSeconds climbs to 60 before the following tick rolls it over into intMinutes and
        ' resets it to 0.
        If intSeconds < 60 Then
            intSeconds = intSeconds + 1
        Else
            intMinutes = intMinutes + 1
            intSeconds = 0
        End If

        ' With an interval of 5, the check runs when intMinutes reaches 5, and counting then
        ' restarts from 0. Because the test is >=, an interval of 0 or less makes the check run on
        ' every tick. The counter is reset before the call, so it keeps counting while any dialog
        ' the check opens is on screen.
        If intMinutes >= intSysEventTimer Then
            intMinutes = 0
            ProcessSystemEvents()
        End If
    End Sub

    Private Sub mnuCompany_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCompany.Click
        ' Open company module
        On Error GoTo ErrorHandler
        ' Opened modeless with Show, so several module windows can be open at once, all sharing
        ' cnDBConnection.
        Dim frmCRMComp As New frmCRMCompany
        frmCRMComp.DatabaseConnection = cnDBConnection

        frmCRMComp.Show()
        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmMain.vb", "mnuCompany_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub lstModules_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstModules.DoubleClick

        Dim strModuleSelected As String
        On Error GoTo ErrorHandler
        ' Item(0) raises when nothing is selected, and the error goes to the handler. The Tag
        ' object is converted to String implicitly, which Option Strict Off allows.
        strModuleSelected = lstModules.SelectedItems.Item(0).Tag
        Select Case strModuleSelected
            Case SBS_CRM_COMPANY_ICON_TAG
                ' A module opens only when its flag is exactly 1. Any other value falls through
                ' silently, with no message.
                If SBS_CRM_COMPANY_I = 1 Then
                    Dim frmCRMComp As New frmCRMCompany
                    frmCRMComp.DatabaseConnection = cnDBConnection
                    frmCRMComp.Show()
                End If
            Case SBS_CRM_INDIVIDUAL_ICON_TAG
                If SBS_CRM_CUSTOMER_I = 1 Then
                    Dim frmCRMIndiv As New frmCRMIndividual
                    frmCRMIndiv.DatabaseConnection = cnDBConnection
                    frmCRMIndiv.Show()
                End If
            Case SBS_PRODUCT_ICON_TAG
                If SBS_PRODUCT_I = 1 Then
                    Dim frmProducts As New frmProduct
                    frmProducts.DatabaseConnection = cnDBConnection
                    frmProducts.Show()
                End If
            Case SBS_QUOTE_ICON_TAG
                If SBS_QUOTE_I = 1 Then
                    Dim frmQUotes As New frmQuote
                    frmQUotes.DatabaseConnection = cnDBConnection
                    frmQUotes.Show()
                End If
            Case SBS_INVOICE_ICON_TAG
                If SBS_INVOICE_I = 1 Then
                    Dim frmInvoices As New frmInvoice
                    frmInvoices.DatabaseConnection = cnDBConnection
                    frmInvoices.Show()
                End If
            Case SBS_PERSONNEL_ICON_TAG
                If SBS_PERSONNEL_I = 1 Then
                    Dim frmPersonnels As New frmPersonnel
                    frmPersonnels.DatabaseConnection = cnDBConnection
                    frmPersonnels.Show()
                End If
            Case SBS_POINTOFSALE_ICON_TAG
                MsgBox("Under construction")
            Case Else
                MsgBox("Invalid selection", 0 + 64, "Invalid selection")
        End Select
        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmMain.vb", "lstModules_DoubleClick", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click

        On Error GoTo ErrorHandler
        ' Closing the connection affects every open module form, since each one was given this
        ' same connection object. If Close raises, Me.Close is skipped.
        If Not cnDBConnection Is Nothing Then cnDBConnection.Close()
        cnDBConnection = Nothing
        ' Closing the main form ends Application.Run in Main, which shuts the application down.
        Me.Close()

        Exit Sub
ErrorHandler:

        'Call subroutine to process error  
        SBSErrorHandling("frmMain.vb", "mnuExit_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        ' show the about form
        On Error GoTo ErrorHandler
        Dim frmAbout As New frmAbout()
        ' ShowDialog blocks this handler until the About form is closed.
        frmAbout.ShowDialog()
        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmMain.vb", "mnuAbout_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuPreferences_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPreferences.Click
        ' initialise the application global 
        On Error GoTo ErrorHandler
        ' Modal, so the preferences are edited while the other windows here are blocked.
        Dim dlgPrefs As New frmPreferences

        dlgPrefs.DatabaseConnection = DatabaseConnection
        dlgPrefs.ShowDialog()

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmMain.vb", "mnuPreferences_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuCustomer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCustomer.Click
        On Error GoTo ErrorHandler
        Dim frmCRMCust As New frmCRMIndividual
        frmCRMCust.DatabaseConnection = cnDBConnection

        frmCRMCust.Show()
        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmMain.vb", "mnuCompany_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuProducts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuProducts.Click
        ' Launches the product module
        On Error GoTo ErrorHandler
        Dim frmProducts As New frmProduct
        frmProducts.DatabaseConnection = cnDBConnection
        frmProducts.Show()
        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmMain.vb", "mnuProducts_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuQuotation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuQuotation.Click
        ' Launches quotation module
        On Error GoTo ErrorHandler
        Dim frmQuotes As New frmQuote
        frmQuotes.DatabaseConnection = cnDBConnection
        frmQuotes.Show()
        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmMain.vb", "mnuQuotation_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub mnuInvoice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuInvoice.Click
        ' Launches invoice module
        On Error GoTo ErrorHandler
        Dim frmInvoices As New frmInvoice
        frmInvoices.DatabaseConnection = cnDBConnection
        frmInvoices.Show()
        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmMain.vb", "mnuInvoice_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuReportManager_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuReportManager.Click
        ' Launches the report manager module
        On Error GoTo ErrorHandler
        ' Setting Owner keeps the modal dialog above the main form and ties it to this window.
        Dim dlgReportMngr As New dlgReportManager
        dlgReportMngr.DatabaseConnection = cnDBConnection
        dlgReportMngr.Owner = Me
        dlgReportMngr.ShowDialog()
        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmMain.vb", "mnuReportManager_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuLookupValues_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLookupValues.Click
        ' Launches the lookup table admin dialog
        On Error GoTo ErrorHandler
        Dim dlgLookupVals As New dlgLookupTable
        dlgLookupVals.DatabaseConnection = cnDBConnection
        dlgLookupVals.Owner = Me
        dlgLookupVals.ShowDialog()
        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmMain.vb", "mnuLookupValues_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuPersonnel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPersonnel.Click
        ' Launches the personnel management module
        On Error GoTo ErrorHandler
        Dim frmPersonnels As New frmPersonnel
        frmPersonnels.DatabaseConnection = cnDBConnection
        frmPersonnels.Owner = Me
        ' Opened modally from the menu, whereas the module list opens the same form modeless with
        ' Show.
        frmPersonnels.ShowDialog()
        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmMain.vb", "mnuLookupValues_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuQualification_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuQualification.Click
        ' Launches the qualifications admin dialog
        On Error GoTo ErrorHandler
        Dim dlgQualify As New dlgQualifications
        dlgQualify.DatabaseConnection = cnDBConnection
        dlgQualify.Owner = Me
        dlgQualify.ShowDialog()
        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmMain.vb", "mnuQualification_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuAbsenceManager_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAbsenceManager.Click
        ' dialog to manage abscence setup
        On Error GoTo ErrorHandler
        Dim dlgAbsences As New dlgAbsenceSetup
        dlgAbsences.DatabaseConnection = cnDBConnection
        dlgAbsences.Owner = Me
        dlgAbsences.ShowDialog()
        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmMain.vb", "mnuAbsenceManager_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Nothing is done on Load, because all start-up work runs from the constructor through
    ''' InitialiseSystem.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmMain.vb", "frmMain_Load", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuPOS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPOS.Click
        ' enable point of sale
        On Error GoTo ErrorHandler
        Dim dlgPtofSale As New frmPointOfSale()
        dlgPtofSale.DatabaseConnection = cnDBConnection
        dlgPtofSale.Owner = Me
        dlgPtofSale.ShowDialog()
        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmMain.vb", "mnuPOS_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Called from the constructor, after InitializeComponent, because it writes to controls. Any
    ''' raised error jumps to the handler, which closes the splash, and skips every later step,
    ''' including reading the rest of the settings.
    ''' </summary>
    Private Sub InitialiseSystem()
        'Initialise the variables
        Dim strServerName, strGlobalZoom As String
        Dim strPortNumber As String
        Dim bmpLogo As Bitmap

        Dim frmSplash As frmSplashScreen

        On Error GoTo ErrorHandler

        ' Runs before the splash is created, so the customised colours are already applied when
        ' the window first appears.
        ApplyColorCustomisation(Me)

        frmSplash = New frmSplashScreen
        ' Progress runs from 1 to 10 across the steps below. The value 8 is never set.
        frmSplash.MaxProgressValue = 10
        frmSplash.Show()

        ' Fills the panels at once, so they are not blank until the first timer tick.
        pnlDate.Text = Format(Today, SBS_DEF_LONG_DATE_FORMAT)
        pnlTime.Text = Format(Now, SBS_DEF_SHORT_TIME_AMPM_FORMAT)
        frmSplash.CurrentProgressValue = 1
        frmSplash.CurrentInformation = "Information panels initialised.."
        frmSplash.Refresh()

        'get database connection defaults
        strServerName = Trim(ReadSettingsInXML("DB Settings", "Server Name", Application.StartupPath & "\" & SBS_INI_XML_FILENAME, _
                                                SBS_MYSQL_DEF_SERVER, False))
        ' Both values fall back to their built-in defaults when the XML file has no entry for
        ' them.
        strPortNumber = Trim(ReadSettingsInXML("DB Settings", "Port Number", Application.StartupPath & "\" & SBS_INI_XML_FILENAME, _
                                                SBS_MYSQL_DEF_PORT, False))
        frmSplash.CurrentProgressValue = 2
        frmSplash.CurrentInformation = "Database settings loaded.."
        frmSplash.Refresh()

        ' CInt raises on a non-numeric setting. intSysEventTimer then keeps the default and the
        ' rest of start-up is skipped.
        intSysEventTimer = CInt(SBS_DEF_SYSTEM_EVENT_TIMER)
        intSysEventTimer = CInt(Trim(ReadSettingsInXML("Settings", "SysEventTimer", Application.StartupPath & "\" & SBS_INI_XML_FILENAME, _
                                                SBS_DEF_SYSTEM_EVENT_TIMER, False)))

        ' The port is appended only when it differs numerically from the default. For example, a
        ' port setting of 3307 turns a server name of dbhost into dbhost;Port=3307, and that whole
        ' string is what ConnectToMySQLDB receives.
        If Val(strPortNumber) <> Val(SBS_MYSQL_DEF_PORT) Then
            strServerName = strServerName & ";Port=" & strPortNumber
        End If

        'open the connection
        frmSplash.CurrentProgressValue = 3
        frmSplash.CurrentInformation = "Connecting to " & strServerName

        frmSplash.Refresh()
        ' VB's And evaluates both operands, so State is read even when ConnectToMySQLDB returns
        ' False. Success needs both a True result and an open connection; anything else takes the
        ' lock-down branch.
        If ConnectToMySQLDB(strServerName, SBS_SYSTEM_USERNAME, SBS_DEFAULT_DB_PASSWORD, SBS_DEFAULT_DB_NAME, cnDBConnection, 15) And cnDBConnection.State = ConnectionState.Open Then
            pnlInformation.Text = "Successfully connected to database"
            'open successful
            frmSplash.CurrentProgressValue = 4
            frmSplash.CurrentInformation = "Successfully connected to database " & strServerName
            frmSplash.Refresh()
        Else
            ' connection failed, disable modules
            pnlInformation.Text = "Fail to connect to database, cannot proceed"
            ' Start-up carries on after a failed connection, so the window still opens with its
            ' data modules disabled.
            LockDownApplication()
            frmSplash.CurrentProgressValue = 4
            frmSplash.CurrentInformation = "Fail to connect to database, system modules and features will be disabled until it is resolved."
            frmSplash.Refresh()
        End If

        ' load global settings from settings file
        strGlobalZoom = ReadSettingsInXML("Settings", "GST Rate", Application.StartupPath & "\" & SBS_INI_XML_FILENAME, SBS_GST_RATE, False)
        If Trim(strGlobalZoom) = "" Then
            sngGSTRate = SBS_GST_RATE
        Else
            ' The string is converted implicitly under Option Strict Off. Non-numeric text raises
            ' here, which jumps to the handler and skips the logo and menu steps.
            sngGSTRate = strGlobalZoom
        End If
        frmSplash.CurrentProgressValue = 5
        frmSplash.CurrentInformation = "Global settings loaded..."
        frmSplash.Refresh()
        ' set the transparent colour for the company logo
        bmpLogo = New Bitmap(picCompanyLogo.Image)
        bmpLogo.MakeTransparent(bmpLogo.GetPixel(1, 1))
        picCompanyLogo.Image = bmpLogo

        frmSplash.CurrentProgressValue = 6
        frmSplash.CurrentInformation = "Determining access to Product module..."
        ' Only a flag of 0 disables a menu here; any other value leaves it as designed.
        If SBS_PRODUCT_I = 0 Then
            mnuProducts.Enabled = False
        End If
        frmSplash.Refresh()

        frmSplash.CurrentProgressValue = 7
        frmSplash.CurrentInformation = "Determining acccess to CRM module..."
        If SBS_CRM_COMPANY_I = 0 Then
            ' The whole CRM menu depends on the company flag alone.
            mnuCRMModule.Enabled = False
        End If
        frmSplash.Refresh()

        frmSplash.CurrentProgressValue = 9
        frmSplash.CurrentInformation = "Determining acccess to Invoice module..."
        If SBS_INVOICE_I = 0 Then
            mnuInvoice.Enabled = False
        End If
        frmSplash.Refresh()

        frmSplash.CurrentProgressValue = 10
        frmSplash.CurrentInformation = "Determining acccess to Quotation module..."
        If SBS_QUOTE_I = 0 Then
            mnuQuotation.Enabled = False
        End If
        frmSplash.Refresh()

        ' On success the splash is closed here; on failure the handler closes it instead.
        frmSplash.Close()

        frmSplash = Nothing

        Exit Sub
ErrorHandler:
        If Not frmSplash Is Nothing Then frmSplash.Close()
        SBSErrorHandling("frmMain.vb", "InitialiseSystem", Err.Number, Err.Source, Err.Description, "", "")
    End Sub
    Private Sub ProcessSystemEvents()
        'check for product and update the event table
        Dim blnResult As Boolean
        Dim recSysEvent As DataSet
        Dim intResultCount As Integer

        On Error GoTo ErrorHandler

        ' Runs before the query below, so its updates to the event table are seen in the same
        ' pass.
        If SBS_PRODUCT_I = 1 Then
            CheckProductModuleEvents(DatabaseConnection)
        End If
        
        'then get the next scheduled event
        Dim strSQL As String = "SELECT EVENT_ID FROM SYSTEM_EVENTS WHERE (NEXT_REMINDER IS NULL OR " & _
                                " NOW() >= NEXT_REMINDER) AND (DISMISS <> 'TRUE' OR DISMISS IS NULL) "

        ' blnResult is not checked; only the row count decides. The count starts at 0, so if
        ' nothing is written to it, the method exits without showing anything.
        blnResult = RetrieveMySQLData(strSQL, DatabaseConnection, recSysEvent, intResultCount, 0, "")
        If intResultCount < 1 Then
            Exit Sub
        End If
        If dlgNewSystemEvent Is Nothing Then
            ' The dialog receives only the connection, not the matched event IDs.
            dlgNewSystemEvent = New dlgSystemEvents
            dlgNewSystemEvent.DatabaseConnection = DatabaseConnection
            dlgNewSystemEvent.Owner = Me
            dlgNewSystemEvent.ShowDialog()
            ' Cleared after the modal dialog closes, so a later check can open it again.
            dlgNewSystemEvent = Nothing
        End If
        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmMain.vb", "ProcessSystemEvents", Err.Number, Err.Source, Err.Description, "", "")
    End Sub
    ''' <summary>
    ''' Disables the data modules and the module list after a failed connection. Menus and controls
    ''' not named here keep their state.
    ''' </summary>
    Private Sub LockDownApplication()
        On Error GoTo ErrorHandler

        mnuCRMModule.Enabled = False
        mnuAdministration.Enabled = False
        mnuProducts.Enabled = False
        mnuInvoice.Enabled = False
        mnuQuotation.Enabled = False
        mnuPersonnel.Enabled = False
        lstModules.Enabled = False

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmMain.vb", "ProcessSystemEvents", Err.Number, Err.Source, Err.Description, "", "")
    End Sub
End Class
