' Placeholder until the real class comes into the build; delete this file then.
Public Class Form73
    Inherits Form
End Class
