' Placeholder until the real class comes into the build; delete this file then.
Public Class Finisher
    Inherits Form
End Class
