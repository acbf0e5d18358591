Imports System.Configuration
Imports System.IO

Namespace My

    Partial Friend Class MyApplication

        ' Reads the settings (App.config) and opens the database before the first form loads.
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            ApriArchivio(ConfigurationManager.AppSettings("CartellaDtb"), ConfigurationManager.AppSettings("ConnessioneVista"))
        End Sub

        ''' <summary>
        ''' Sets CartellaDtb (a relative path counts from the program's folder) and ConnessioneVista
        ''' ({0} stands for the database file), then opens basModulo.Base on it.
        ''' </summary>
        Friend Shared Sub ApriArchivio(Cartella As String, Connessione As String)
            If Not Path.IsPathRooted(Cartella) Then
                Cartella = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Cartella.Replace("\"c, Path.DirectorySeparatorChar)))
            End If
            CartellaDtb = Cartella
            ConnessioneVista = String.Format(Connessione, Cartella)
            Base = New ADODB.Connection
            Base.Open(ConnessioneVista)
        End Sub
    End Class
End Namespace
