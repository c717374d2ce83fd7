' Stand-in for Microsoft Outlook's interop, which cannot be had here: only the types and members
' that the program calls. CreateObject("Outlook.Application") finds this class by its ProgId.
' A saved appointment is written as a text file into the folder that the environment variable
' SBS_OUTLOOK_CALENDAR names (default: the system's temporary folder, "SBSCalendar").
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Outlook

    Public Enum OlItemType
        olMailItem = 0
        olAppointmentItem = 1
    End Enum

    <ProgId("Outlook.Application"), ComVisible(True)>
    Public Class Application
        Public Function GetNamespace(ByVal strType As String) As [NameSpace]
            Return New [NameSpace]
        End Function

        Public Function CreateItem(ByVal itemType As OlItemType) As Object
            If itemType <> OlItemType.olAppointmentItem Then Throw New NotSupportedException("Only appointments can be created")
            Return New AppointmentItem
        End Function
    End Class

    Public Class [NameSpace]
        Public Sub Logon()
        End Sub
    End Class

    Public Class AppointmentItem
        Public Start As DateTime
        Public [End] As DateTime
        Public Subject As String = ""
        Public Body As String = ""
        Public AllDayEvent As Boolean
        Public ReminderSet As Boolean
        Public ReminderMinutesBeforeStart As Integer

        ''' <summary>The folder that saved appointments go to.</summary>
        Public Shared Function CalendarFolder() As String
            Dim strFolder As String = Environment.GetEnvironmentVariable("SBS_OUTLOOK_CALENDAR")
            If String.IsNullOrEmpty(strFolder) Then strFolder = IO.Path.Combine(IO.Path.GetTempPath(), "SBSCalendar")
            Return strFolder
        End Function

        Public Sub Save()
            Dim strFolder As String = CalendarFolder()
            IO.Directory.CreateDirectory(strFolder)
            Dim strFile As String = IO.Path.Combine(strFolder, Start.ToString("yyyyMMdd-HHmmss") & "-" & Guid.NewGuid().ToString("N").Substring(0, 8) & ".txt")
            IO.File.WriteAllText(strFile, "Subject: " & Subject & vbNewLine & "Start: " & Start.ToString("s") & vbNewLine & _
                "End: " & [End].ToString("s") & vbNewLine & "AllDayEvent: " & AllDayEvent & vbNewLine & "ReminderSet: " & ReminderSet & _
                vbNewLine & "ReminderMinutesBeforeStart: " & ReminderMinutesBeforeStart & vbNewLine & vbNewLine & Body)
        End Sub
    End Class

End Namespace
