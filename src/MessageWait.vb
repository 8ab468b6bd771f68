''' <summary>
''' Declares the MessageWait class, which has no members in its body.
''' </summary>
Public Class MessageWait
End Class
