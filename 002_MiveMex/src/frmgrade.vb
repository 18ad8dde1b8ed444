Public Class frmgrade
    Inherits System.Windows.Forms.Form
End Class
