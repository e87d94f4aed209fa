''' <summary>
''' The page of the Zeiterfassung node.
''' </summary>
Public Class Zeiterfassung

End Class
