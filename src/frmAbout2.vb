Public Class frmAbout2
    Inherits System.Windows.Forms.Form
End Class
