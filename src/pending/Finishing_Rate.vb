' Placeholder until the real class comes into the build; delete this file then.
Public Class Finishing_Rate
    Inherits Form
End Class
