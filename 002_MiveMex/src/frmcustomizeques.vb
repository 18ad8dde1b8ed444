Public Class frmcustomizeques
    Inherits System.Windows.Forms.Form
End Class
