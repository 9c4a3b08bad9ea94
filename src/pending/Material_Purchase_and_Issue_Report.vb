' Placeholder until the real class comes into the build; delete this file then.
Public Class Material_Purchase_and_Issue_Report
    Inherits Form
End Class
