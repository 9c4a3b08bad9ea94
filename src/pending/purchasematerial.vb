' Placeholder until the real class comes into the build; delete this file then.
Public Class purchasematerial
    Inherits Form
End Class
