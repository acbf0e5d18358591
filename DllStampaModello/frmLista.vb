''' <summary>Holds the list of the temporary page files of a print.</summary>
Public Class frmLista
    Inherits Form
    Friend WithEvents lstvLista As ListView

    Public Sub New()
        lstvLista = New ListView With {.Dock = DockStyle.Fill, .View = View.Details}
        lstvLista.Columns.Add("File", 300)
        lstvLista.Columns.Add("N.", 50)
        Controls.Add(lstvLista)
        Text = "Pagine"
    End Sub
End Class
