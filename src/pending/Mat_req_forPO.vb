' Placeholder until the real class comes into the build; delete this file then.
Public Class Mat_req_forPO
    Inherits Form
End Class
