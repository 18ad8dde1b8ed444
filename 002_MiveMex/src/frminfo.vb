Public Class frminfo
    Inherits System.Windows.Forms.Form
End Class
