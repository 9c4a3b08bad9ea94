' Placeholder until the real class comes into the build; delete this file then.
Public Class purchase_mat_bill
    Inherits Form
End Class
