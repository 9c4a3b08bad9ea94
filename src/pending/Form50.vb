' Placeholder until the real class comes into the build; delete this file then.
Public Class Form50
    Inherits Form
End Class
