' Placeholder until the real class comes into the build; delete this file then.
Public Class Edit_Color_Code
    Inherits Form
End Class
