''' <summary>
''' Declares the HP class; its body adds no members.
''' </summary>
Public Class HP

End Class
