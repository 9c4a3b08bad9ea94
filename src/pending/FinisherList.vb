' Placeholder until the real class comes into the build; delete this file then.
Public Class FinisherList
    Inherits Form
End Class
