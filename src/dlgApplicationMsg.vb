' Declares a public class whose body adds no members or behaviour.
Imports System.Windows.Forms

Public Class dlgApplicationMsg
End Class
