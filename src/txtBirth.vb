Option Strict Off

''' <summary>
''' Declares an empty class with no members, fields or behaviour.
''' </summary>
Class txtBirth
End Class
