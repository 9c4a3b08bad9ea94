' Placeholder until the real class comes into the build; delete this file then.
Public Class material_consumption
    Inherits Form
End Class
