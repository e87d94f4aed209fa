''' <summary>
''' Declares no members, so instances carry no state or behaviour.
''' </summary>
Public Class CommandBuffer

End Class
