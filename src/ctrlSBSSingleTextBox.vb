''' <summary>
''' Keeps one Boolean flag, false until assigned, which callers read and set through the
''' HasBeenChanged property.
''' </summary>
Public Class ctrlSBSSingleTextBox

    Private blnHasBeenChanged As Boolean

    Public Property HasBeenChanged() As Boolean
        Get
            Return blnHasBeenChanged
        End Get
        Set(ByVal Value As Boolean)
            blnHasBeenChanged = Value
        End Set
    End Property

End Class
