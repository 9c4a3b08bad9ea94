' Placeholder until the real class comes into the build; delete this file then.
Public Class Map_Details2
    Inherits Form
End Class
