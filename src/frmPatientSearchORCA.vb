Public Class frmPatientSearchORCA
    Inherits System.Windows.Forms.Form
End Class
