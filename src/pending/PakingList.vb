' Placeholder until the real class comes into the build; delete this file then.
Public Class PakingList
    Inherits Form
End Class
