''' <summary>
''' Empty class with no members or behavior of its own.
''' </summary>
Public Class PleaseWait

End Class
