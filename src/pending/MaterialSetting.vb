' Placeholder until the real class comes into the build; delete this file then.
Public Class MaterialSetting
    Inherits Form
End Class
