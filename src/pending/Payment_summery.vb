' Placeholder until the real class comes into the build; delete this file then.
Public Class Payment_summery
    Inherits Form
End Class
