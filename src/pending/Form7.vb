' Placeholder until the real class comes into the build; delete this file then.
Public Class Form7
    Inherits Form
End Class
