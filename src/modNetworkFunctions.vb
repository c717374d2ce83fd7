Imports System.Net
Imports System.Management
Module modNetworkFunctions

    '********************************************************************************************************************************
    'Name: GetLocalMACAddress
    'Arguments: None
    'Returns: The MAC addresses of all local NIC's
    'Processing: Uses the System.Management Namespace's services to enumerate NIC's and pull out MAC addresses
    'Called By: 1)Private Sub frmEmployeeManagement_Load()
    'Calls: None
    'Modified: 03/08/2011 Fixed bug where NULL was added even if there was no MAC address. Also, reset the delimiter
    '                     to comma (,)
    'Date Created: 03/12/2008     Date Last Modified: 02/09/2011
    Public Function GetLocalMACAddress() As String
        ' Any error logs and returns "ERR", so callers must test for that value rather than an
        ' empty string.
        On Error GoTo ErrorHandler
        '*************************************************************************************************************************
        '* This function uses the Windows Management Instrumentation or WMI libraries to obtain a list of all active NICs on    *
        '* the local machine. It then loops through them, pulling out the MAC address.                                           *
        '*************************************************************************************************************************
        Dim ipdData As ManagementObject
        Dim wmiObjEnum As ManagementObjectCollection.ManagementObjectEnumerator
        ' Only IP-enabled adapters are listed, so disabled or unbound adapters add no address.
        Dim wmiObjSearch As New ManagementObjectSearcher("SELECT * FROM Win32_NetworkAdapterConfiguration " & _
                                                             "WHERE IPEnabled = 1")

        'Reset strings
        GetLocalMACAddress = ""

        'Get all active adapters and loop through them, pulling the MAC address
        wmiObjEnum = wmiObjSearch.Get().GetEnumerator

        ' Each address is followed by a comma and the final comma is dropped after the loop. Two
        ' adapters give "A,B".
        While wmiObjEnum.MoveNext
            ipdData = CType(wmiObjEnum.Current, ManagementObject)
            If Trim(ipdData.Item("MacAddress")) = vbNull.ToString Then
                GetLocalMACAddress = GetLocalMACAddress & "NULL" & ","
            Else
                GetLocalMACAddress = GetLocalMACAddress & Trim(ipdData.Item("MacAddress")) & ","
            End If
        End While

        'Clean up
        If wmiObjEnum IsNot Nothing Then wmiObjEnum.Dispose()

        'Return MAC list
        GetLocalMACAddress = Mid(GetLocalMACAddress, 1, Len(GetLocalMACAddress) - 1)

        Exit Function

' With no IP-enabled adapters the list is empty, and dropping the last character asks Mid for a
' length of -1. That raises an error, so this case also returns "ERR".
ErrorHandler:
        GenericErrorHandler("modNetworkFunctions.vb", "GetLocalMACAddress", Err.Number, Err.Source, Err.Description, "", "")
        GetLocalMACAddress = "ERR"
    End Function

    '*******************************************************************************************************************************
    'Name: GetMACFromIPWithNBSTAT
    'Arguments: IP Address (Not a hostname)
    'Returns: MAC Address
    'Processing: Executes the NBSTAT shell command and retrieves the MAC address assocaited with it.
    'Called By: 1)Private sub cmdOK_Click() in frmMachineAccessPermissions.vb
    'Calls: None
    'Dependencies: Requires NBTSTAT shell command to be available (it comes with windows btw)
    'Date Created: 09/02/2008    Date Last Modified: 02/09/2011
    Public Function GetMACFromIPWithNBSTAT(ByVal strIPAddress As String) As String
        ' Any failure, including an unparsable address, returns "ERR".
        On Error GoTo ErrorHandler

        Dim intPosition As Integer
        Dim strReturnString As String
        Dim ipaParsed As IPAddress = Nothing

        'Only pass a valid IP address to the command
        If Not IPAddress.TryParse(Trim(strIPAddress), ipaParsed) Then Return "ERR"

        'Execute NBTSTAT shell command
        Dim objShell As New Process()
        Dim objInfo As New ProcessStartInfo()

        objInfo.FileName = "NBTSTAT"
        objInfo.RedirectStandardInput = False
        objInfo.RedirectStandardOutput = True
        ' The argument is built from the parsed address, so only a normalized IP reaches the
        ' command line. "-A" asks NBTSTAT to query by remote IP address.
        objInfo.Arguments = "-A " & ipaParsed.ToString()
        ' Standard output can only be redirected when UseShellExecute is False.
        objInfo.UseShellExecute = False
        objInfo.WindowStyle = ProcessWindowStyle.Hidden
        objInfo.CreateNoWindow = True
        objShell = Process.Start(objInfo)

        'Process the output from the command
        intPosition = -1

        ' Lines are read until one contains "mac address" in any letter case. If no line matches,
        ' the loop ends at the end of the output. The text after the first "=" is returned
        ' trimmed, so "MAC Address = 00-11-22-33-44-55" gives "00-11-22-33-44-55".
        While intPosition <= -1
            If Not strReturnString = Nothing Then
                intPosition = strReturnString.Trim.ToLower.IndexOf("mac address", 0)
                If intPosition > -1 Then Exit While
            End If
            strReturnString = objShell.StandardOutput.ReadLine
            If strReturnString Is Nothing Then Exit While
        End While
        ' Output is read before waiting, because waiting first can block once the redirected pipe
        ' fills.
        objShell.WaitForExit()

        'Return the value after the equals sign
        If strReturnString Is Nothing Then
            GetMACFromIPWithNBSTAT = "ERR"
        Else
            GetMACFromIPWithNBSTAT = Right(strReturnString, Len(strReturnString) - InStr(1, strReturnString, "=")).Trim
        End If
        objShell.Dispose()

        Exit Function

ErrorHandler:
        GenericErrorHandler("modNetworkFunctions.vb", "GetMACFromIPWithNBSTAT", Err.Number, Err.Source, Err.Description, "", "")
        If objShell IsNot Nothing Then objShell.Dispose()
        GetMACFromIPWithNBSTAT = "ERR"
    End Function

    '*******************************************************************************************************************************
    'Name: GetIPFromHostname()
    'Arguments: HostName
    'Returns: The IP address associated with the hostname
    'Processing: None
    'Called By: N/A
    'Calls: None
    'Created: 02/09/2011
    Public Function GetIPFromHostname(ByVal strHostName As String) As String
        On Error GoTo ErrorHandler

        Dim ihEntry As New IPHostEntry()

        ' Only the first resolved address is returned. An empty address list raises an error that
        ' returns "ERR".
        ihEntry = Dns.GetHostByName(strHostName)
        Dim ipaResolved As IPAddress = CType(ihEntry.AddressList.GetValue(0), IPAddress)
        Return ipaResolved.ToString()

ErrorHandler:
        GenericErrorHandler("modNetworkFunctions.vb", "GetIPFromHostname", Err.Number, Err.Source, Err.Description, "", "")
        GetIPFromHostname = "ERR"
    End Function

    '*******************************************************************************************************************************
    'Name: GetHostnameFromIP()
    'Arguments: IPAddress
    'Returns: The HostName associated with the IP address.
    'Processing: None
    'Called By: N/A
    'Calls: None
    'Created: 02/09/2011
    Public Function GetHostnameFromIP(ByVal strIPAddress As String) As String
        On Error GoTo ErrorHandler

        Dim ihEntry As New IPHostEntry()

        ' A failed reverse lookup raises an error and returns "ERR".
        ihEntry = Dns.GetHostByAddress(strIPAddress)
        Return ihEntry.HostName

ErrorHandler:
        GenericErrorHandler("modNetworkFunctions.vb", "GetHostnameFromIP", Err.Number, Err.Source, Err.Description, "", "")
        GetHostnameFromIP = "ERR"
    End Function

End Module
