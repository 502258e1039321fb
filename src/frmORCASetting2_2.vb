Public Class frmORCASetting2_2
    Inherits System.Windows.Forms.Form
End Class
