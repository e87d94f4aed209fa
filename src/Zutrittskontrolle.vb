''' <summary>
''' The page of the Zutrittskontrolle node.
''' </summary>
Public Class Zutrittskontrolle

End Class
