''' <summary>
''' Empty form; its whole layout is in the designer file.
''' </summary>
Public Class TestForm

End Class
