Public Class Donate
    Inherits System.Windows.Forms.Form
End Class
