''' <summary>
''' Declares a class whose body adds no members, fields or behavior.
''' </summary>
Public Class frmProductVersions

End Class
