' Placeholder until the real class comes into the build; delete this file then.
Public Class Find_Carpet_Info
    Inherits Form
End Class
