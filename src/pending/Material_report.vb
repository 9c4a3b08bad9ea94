' Placeholder until the real class comes into the build; delete this file then.
Public Class Material_report
    Inherits Form
End Class
