''' <summary>
''' Thrown when an id is not in the panel's dictionaries.
''' </summary>
Public Class InvalidIdException
    Inherits Exception
End Class
