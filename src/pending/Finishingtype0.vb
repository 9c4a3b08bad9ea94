' Placeholder until the real class comes into the build; delete this file then.
Public Class Finishingtype0
    Inherits Form
End Class
