Imports Microsoft.Office.Interop
Module modMSOffice

#Region " Public Classes, Structures, Enumerations, Properties and Functions "

    ''' <summary>
    ''' These values are copied onto a new Outlook appointment, and SBSCalendarID is written into
    ''' its body.
    ''' </summary>
    Public Structure OutlookCalendarItem
        Dim SBSCalendarID As String
        Dim Subject As String
        Dim DateStart As DateTime
        Dim DateEnd As DateTime
        Dim Body As String
        Dim AllDayEvent As Boolean
        Dim ReminderEnabled As Boolean
        Dim ReminderMinutesBeforeStart As Integer
    End Structure

#End Region

    '**************************************************************************************************************************************
    'Name: CreateOutlookCalendarEntry()
    'Arguments: ociEntry - an OutlookCalendarItem object containing the data for the calendar item
    'Returns: True if event created successfully, false if not.
    'Processing: This subroutine will create a new calendar event in Outlook.
    'Called By: frmCalendarEvent
    'Calls: None
    'Date Created: 02/21/2011
    Public Function CreateOutlookCalendarEntry(ByVal ociEntry As OutlookCalendarItem) As Boolean
        On Error GoTo ErrorHandler

        ' If Outlook cannot be created through COM, the error handler runs and False is returned.
        Dim oaApp As Outlook.Application = CreateObject("Outlook.Application")
        Dim aiCalendarItem As Outlook.AppointmentItem
        Dim osNamespace As Outlook.NameSpace

        'Initialize outlook and create a new appointment item
        osNamespace = oaApp.GetNamespace("MAPI")
        osNamespace.Logon()
        aiCalendarItem = oaApp.CreateItem(Outlook.OlItemType.olAppointmentItem)

        'Fill the fields and save
        With aiCalendarItem
            .Start = ociEntry.DateStart
            .End = ociEntry.DateEnd
            .Subject = ociEntry.Subject
            ' The body starts with a tag line, so ID "42" gives "[SBS Calendar ID: 42]", then a
            ' new line, then the body text. This keeps the appointment tied to its SBS calendar
            ' record.
            .Body = "[SBS Calendar ID: " & ociEntry.SBSCalendarID & "]" & vbNewLine & ociEntry.Body
            .AllDayEvent = ociEntry.AllDayEvent
            .ReminderSet = ociEntry.ReminderEnabled
            .ReminderMinutesBeforeStart = ociEntry.ReminderMinutesBeforeStart
            ' Save comes last, so an error while setting any field returns False before the item
            ' is saved.
            .Save()
        End With

        Return True

ErrorHandler:
        SBSErrorHandling("modMSOffice.vb", "CreateOutlookCalendarEntry", Err.Number, Err.Source, Err.Description, "", "")
        Return False
    End Function

End Module
