Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Xml

''' <summary>
''' Image indexes of the sort arrows in a sorter's image list (dlgTableView's imlTableView).
''' </summary>
Public Enum ImageListCustomEnum
    ShowDOWN = 0
    ShowUP = 1
End Enum

Module modCommonFunctions

    ''' <summary>
    ''' The Key element of the settings file, as &lt;SBSSettings&gt;&lt;Section name=".."&gt;&lt;Key name=".."
    ''' value=".."/&gt;. With blnCreate, the section and key are added when missing; otherwise Nothing.
    ''' </summary>
    Private Function FindSettingsKey(ByVal xmlDoc As XmlDocument, ByVal strSection As String, ByVal strKey As String, _
                                     ByVal blnCreate As Boolean) As XmlElement
        Dim xmlSection As XmlElement = Nothing
        Dim xmlKey As XmlElement

        For Each xmlItem As XmlElement In xmlDoc.DocumentElement.SelectNodes("Section")
            If xmlItem.GetAttribute("name") = strSection Then xmlSection = xmlItem : Exit For
        Next
        If xmlSection Is Nothing Then
            If Not blnCreate Then Return Nothing
            xmlSection = xmlDoc.DocumentElement.AppendChild(xmlDoc.CreateElement("Section"))
            xmlSection.SetAttribute("name", strSection)
        End If
        For Each xmlItem As XmlElement In xmlSection.SelectNodes("Key")
            If xmlItem.GetAttribute("name") = strKey Then Return xmlItem
        Next
        If Not blnCreate Then Return Nothing
        xmlKey = xmlSection.AppendChild(xmlDoc.CreateElement("Key"))
        xmlKey.SetAttribute("name", strKey)
        Return xmlKey
    End Function

    ''' <summary>
    ''' The value of strSection/strKey in the settings file strFile, or strDefault when the file,
    ''' section or key is missing. blnFlag is not used.
    ''' </summary>
    Public Function ReadSettingsInXML(ByVal strSection As String, ByVal strKey As String, ByVal strFile As String, _
                                      Optional ByVal strDefault As String = "", _
                                      Optional ByVal blnFlag As Boolean = False) As String
        On Error GoTo ErrorHandler
        Dim xmlDoc As New XmlDocument
        Dim xmlKey As XmlElement

        ReadSettingsInXML = strDefault
        If Not File.Exists(strFile) Then Exit Function
        xmlDoc.Load(strFile)
        xmlKey = FindSettingsKey(xmlDoc, strSection, strKey, False)
        If xmlKey IsNot Nothing Then ReadSettingsInXML = xmlKey.GetAttribute("value")
        Exit Function
ErrorHandler:
        SBSErrorHandling("modCommonFunctions.vb", "ReadSettingsInXML", Err.Number, Err.Source, Err.Description, "", "")
        ReadSettingsInXML = strDefault
    End Function

    ''' <summary>
    ''' Stores strValue under strSection/strKey in strFile (note: the value comes before the file),
    ''' creating the file, section and key as needed.
    ''' </summary>
    Public Function SaveSettingsInXML(ByVal strSection As String, ByVal strKey As String, ByVal strValue As String, _
                                      ByVal strFile As String) As Boolean
        On Error GoTo ErrorHandler
        Dim xmlDoc As New XmlDocument

        If File.Exists(strFile) Then
            xmlDoc.Load(strFile)
        Else
            xmlDoc.AppendChild(xmlDoc.CreateElement("SBSSettings"))
        End If
        FindSettingsKey(xmlDoc, strSection, strKey, True).SetAttribute("value", strValue)
        xmlDoc.Save(strFile)
        SaveSettingsInXML = True
        Exit Function
ErrorHandler:
        SBSErrorHandling("modCommonFunctions.vb", "SaveSettingsInXML", Err.Number, Err.Source, Err.Description, "", "")
        SaveSettingsInXML = False
    End Function

    Public Sub GenericErrorHandler(ByVal strModule As String, ByVal strProc As String, ByVal lngErrNo As Integer, _
                                   ByVal strErrSource As String, ByVal strErrDesc As String, _
                                   Optional ByVal strSQL As String = "", Optional ByVal strExtra As String = "")
        SBSErrorHandling(strModule, strProc, lngErrNo, strErrSource, strErrDesc, strSQL, strExtra)
    End Sub

    ''' <summary>
    ''' Colours frm from the "Display Color" settings: the form, its buttons, and its text boxes by
    ''' their current ReadOnly state. Does nothing when there is no settings file.
    ''' </summary>
    Public Sub ApplyColorCustomisation(ByVal frm As Form)
        On Error GoTo ErrorHandler
        Dim strFile As String = Application.StartupPath & "\" & SBS_INI_XML_FILENAME
        Dim clrColors(3) As Color

        If Not DoesFileExist(strFile) Then Exit Sub
        clrColors(0) = ConvertStringToColor(ReadSettingsInXML("Display Color", "FormBackColor", strFile, ConvertColorToString(Control.DefaultBackColor), False))
        clrColors(1) = ConvertStringToColor(ReadSettingsInXML("Display Color", "ButtonBackColor", strFile, ConvertColorToString(Control.DefaultBackColor), False))
        clrColors(2) = ConvertStringToColor(ReadSettingsInXML("Display Color", "Read-Only Box", strFile, ConvertColorToString(Control.DefaultBackColor), False))
        clrColors(3) = ConvertStringToColor(ReadSettingsInXML("Display Color", "NormalTextBoxColor", strFile, ConvertColorToString(Color.White), False))
        frm.BackColor = clrColors(0)
        ApplyColorToControls(frm, clrColors)
        Exit Sub
ErrorHandler:
        SBSErrorHandling("modCommonFunctions.vb", "ApplyColorCustomisation", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub ApplyColorToControls(ByVal ctlParent As Control, ByVal clrColors() As Color)
        For Each ctlChild As Control In ctlParent.Controls
            If TypeOf ctlChild Is Button Then
                ctlChild.BackColor = clrColors(1)
            ElseIf TypeOf ctlChild Is TextBox Then
                ctlChild.BackColor = IIf(CType(ctlChild, TextBox).ReadOnly, clrColors(2), clrColors(3))
            End If
            ApplyColorToControls(ctlChild, clrColors)
        Next
    End Sub

    ''' <summary>
    ''' A named or system colour as its name (e.g. "Control", "White"), any other as its ARGB number;
    ''' ConvertStringToColor turns either back into the same colour.
    ''' </summary>
    Public Function ConvertColorToString(ByVal clrColor As Color) As String
        If clrColor.IsNamedColor Then Return clrColor.Name
        Return CStr(clrColor.ToArgb())
    End Function

    ''' <summary>
    ''' The colour written by ConvertColorToString. The four integers are not used (callers pass -1).
    ''' </summary>
    Public Function ConvertStringToColor(ByVal strColor As String, Optional ByVal intX1 As Integer = -1, _
                                         Optional ByVal intX2 As Integer = -1, Optional ByVal intX3 As Integer = -1, _
                                         Optional ByVal intX4 As Integer = -1) As Color
        If IsNumeric(strColor) Then Return Color.FromArgb(CInt(strColor))
        Return Color.FromName(Trim(strColor))
    End Function

    ''' <summary>
    ''' A picture of frm as it is shown, for printing. It is copied from the screen: under Mono,
    ''' DrawToBitmap paints only the form's background, none of its controls.
    ''' </summary>
    Public Function GetFormBitmapImage(ByVal frm As Form) As Bitmap
        On Error GoTo ErrorHandler
        Dim bmForm As New Bitmap(frm.Width, frm.Height)

        Using grForm As Graphics = Graphics.FromImage(bmForm)
            grForm.CopyFromScreen(frm.Location, Point.Empty, frm.Size)
        End Using
        Return bmForm
ErrorHandler:
        SBSErrorHandling("modCommonFunctions.vb", "GetFormBitmapImage", Err.Number, Err.Source, Err.Description, "", "")
        GetFormBitmapImage = Nothing
    End Function

    ''' <summary>
    ''' KeyDown filter: lets through digits and editing keys (Back, Delete, Tab, arrows, Home, End);
    ''' with blnDecimal also the decimal point. Any other key is suppressed.
    ''' </summary>
    Private Sub KeystrokeFilter(ByVal e As KeyEventArgs, ByVal blnDecimal As Boolean)
        Select Case e.KeyCode
            Case Keys.D0 To Keys.D9
                e.SuppressKeyPress = e.Shift
            Case Keys.NumPad0 To Keys.NumPad9, Keys.Back, Keys.Delete, Keys.Tab, _
                 Keys.Left, Keys.Right, Keys.Up, Keys.Down, Keys.Home, Keys.End
                e.SuppressKeyPress = False
            Case Keys.OemPeriod, Keys.Decimal
                e.SuppressKeyPress = Not blnDecimal
            Case Else
                e.SuppressKeyPress = True
        End Select
    End Sub

    Public Sub KeystrokeAcceptNumbersOnly(ByVal e As KeyEventArgs)
        KeystrokeFilter(e, False)
    End Sub

    Public Sub KeystrokeAcceptCurrencyOnly(ByVal e As KeyEventArgs)
        KeystrokeFilter(e, True)
    End Sub

    ''' <summary>
    ''' The file name with extension, after the last "\" or "/" (either separator, whatever the OS).
    ''' </summary>
    Public Function ExtractFileNameWithExtension(ByVal strPath As String) As String
        Return Mid(strPath, Math.Max(InStrRev(strPath, "\"), InStrRev(strPath, "/")) + 1)
    End Function

    Public Function DoesFileExist(ByVal strPath As String) As Boolean
        Return File.Exists(strPath)
    End Function

    ''' <summary>
    ''' intCount copies of chrPad, e.g. ("0"c, 6) gives the Format pattern "000000".
    ''' </summary>
    Public Function CharacterPadding(ByVal chrPad As Char, ByVal intCount As Integer) As String
        If intCount < 1 Then Return ""
        Return New String(chrPad, intCount)
    End Function

    ''' <summary>
    ''' Rebuilds lvw in Details view from ds.Tables(0): one column per field, headed by the column
    ''' name (callers match headers to field names), one item per row, NULL shown as "".
    ''' </summary>
    Public Function CreateListViewFromDS(ByVal ds As DataSet, ByVal lvw As ListView, ByVal hzAlign As HorizontalAlignment, _
                                         ByVal intColWidth As Integer) As Boolean
        On Error GoTo ErrorHandler
        Dim lviItem As ListViewItem
        Dim intCol As Integer

        lvw.BeginUpdate()
        lvw.Items.Clear()
        lvw.Columns.Clear()
        lvw.View = View.Details
        For Each dcColumn As DataColumn In ds.Tables(0).Columns
            lvw.Columns.Add(dcColumn.ColumnName, intColWidth, hzAlign)
        Next
        For Each drRow As DataRow In ds.Tables(0).Rows
            lviItem = New ListViewItem(DBNullToString(drRow.Item(0)))
            For intCol = 1 To ds.Tables(0).Columns.Count - 1
                lviItem.SubItems.Add(DBNullToString(drRow.Item(intCol)))
            Next
            lvw.Items.Add(lviItem)
        Next
        lvw.EndUpdate()
        CreateListViewFromDS = True
        Exit Function
ErrorHandler:
        SBSErrorHandling("modCommonFunctions.vb", "CreateListViewFromDS", Err.Number, Err.Source, Err.Description, "", "")
        lvw.EndUpdate()
        CreateListViewFromDS = False
    End Function

    ''' <summary>
    ''' Adds ctlField to frm at intTop, with its caption in a label on its left (a dialog laid out
    ''' by code, one labelled row per field).
    ''' </summary>
    Public Sub AddLabelledField(ByVal frm As Form, ByVal strCaption As String, ByVal ctlField As Control, ByVal strName As String, _
                                ByVal intTop As Integer, ByVal intWidth As Integer)
        Dim lblField As New Label()

        lblField.Location = New Point(8, intTop + 3)
        lblField.Size = New Size(104, 14)
        lblField.Text = strCaption
        ctlField.Location = New Point(112, intTop)
        ctlField.Width = intWidth
        ctlField.Name = strName
        ctlField.TabIndex = frm.Controls.Count
        frm.Controls.Add(lblField)
        frm.Controls.Add(ctlField)
    End Sub

End Module
