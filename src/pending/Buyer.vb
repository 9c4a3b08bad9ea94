' Placeholder until the real class comes into the build; delete this file then.
Public Class Buyer
    Inherits Form
End Class
