Public Class frmadminlogin
    Inherits System.Windows.Forms.Form
End Class
