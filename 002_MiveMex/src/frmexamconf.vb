Public Class frmexamconf
    Inherits System.Windows.Forms.Form
End Class
