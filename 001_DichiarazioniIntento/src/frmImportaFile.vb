Public Class frmImportaFile
    Inherits System.Windows.Forms.Form

End Class
