' Placeholder until the real class comes into the build; delete this file then.
Public Class finishing_print
    Inherits Form
End Class
