Public Class BugReport
    Inherits System.Windows.Forms.Form
End Class
