' Placeholder until the real class comes into the build; delete this file then.
Public Class Issuematerial2
    Inherits Form
End Class
