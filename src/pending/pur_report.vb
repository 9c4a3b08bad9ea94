' Placeholder until the real class comes into the build; delete this file then.
Public Class pur_report
    Inherits Form
End Class
