' Placeholder until the real class comes into the build; delete this file then.
Public Class twistng_dyng_report
    Inherits Form
End Class
