Public Class frmInvioTelematico
    Inherits System.Windows.Forms.Form

End Class
