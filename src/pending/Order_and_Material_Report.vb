' Placeholder until the real class comes into the build; delete this file then.
Public Class Order_and_Material_Report
    Inherits Form
End Class
