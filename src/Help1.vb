''' <summary>
''' An empty class with no members, state or behaviour.
''' </summary>
Public Class Help1

End Class
