Public Class frmOptionDB3
    Inherits System.Windows.Forms.Form
End Class
