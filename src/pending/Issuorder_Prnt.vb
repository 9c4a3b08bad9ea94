' Placeholder until the real class comes into the build; delete this file then.
Public Class Issuorder_Prnt
    Inherits Form
End Class
