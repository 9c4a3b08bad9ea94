' Placeholder until the real class comes into the build; delete this file then.
Public Class material_ordr_agnst_req
    Inherits Form
End Class
