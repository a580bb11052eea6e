''' <summary>
''' An empty class with no members, fields or behavior.
''' </summary>
Public Class NoOpPlaceholder

End Class
