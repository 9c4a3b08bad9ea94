' Placeholder until the real class comes into the build; delete this file then.
Public Class Form101
    Inherits Form
End Class
