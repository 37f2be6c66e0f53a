''' <summary>
''' Form class opened by the main form's Shareware button; its body declares nothing.
''' </summary>
Public Class Shareware

End Class
