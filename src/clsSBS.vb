''' <summary>
''' Holds a nested FormMode enumeration whose three values are numbered 0 to 2.
''' </summary>
Public Class clsSBS
    Public Enum FormMode
        FormNew = 0
        FormUpdate = 1
        FormBrowse = 2
    End Enum
End Class
