Partial Class issueorderReport
    Inherits System.Windows.Forms.Form

End Class
