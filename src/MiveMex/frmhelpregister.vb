''' <summary>
''' Takes all its behaviour from Registration.frmReg and adds none of its own.
''' </summary>
Public Class frmhelpregister
    Inherits Registration.frmReg
End Class
