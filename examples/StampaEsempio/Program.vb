''' <summary>
''' Try of the print library: prints one declaration to &lt;folder&gt;\&lt;recipient code&gt;.pdf.
''' Arguments: database file, declaration ID, company code, output folder. The templates are read
''' from Modelli\Pagine beside the database, as the program does.
''' </summary>
Module Program
    Function Main(ByVal Argomenti As String()) As Integer
        If Argomenti.Length <> 4 Then
            Console.WriteLine("Uso: StampaEsempio <database> <ID dichiarazione> <codice azienda> <cartella>")
            Return 2
        End If
        ' A try of the library alone: the program itself prints only past its licence check (VersioneDemo).
        Dim Connessione = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Argomenti(0)

        ' The file is named after the recipient's code, or "Dogana" for customs, as frmSceltaModello does.
        Dim Db As New ADODB.Connection
        Db.Open(Connessione)
        Dim Cmd As New ADODB.Command With {.ActiveConnection = Db, .CommandText = "SELECT DESTCF, DOGANA FROM AB_MODELLO WHERE ID=?"}
        Cmd.Parameters.Append(Cmd.CreateParameter("ID", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 4, Argomenti(1)))
        Dim Rs As New ADODB.Recordset
        Rs.Open(Cmd)
        If Rs.EOF Then
            Console.WriteLine("Dichiarazione non trovata")
            Return 1
        End If
        Dim CodDest As String = If(Rs("DOGANA").Value = True, "Dogana", Trim(Rs("DESTCF").Value & ""))
        Rs.Close()
        Db.Close()

        Dim Stampa As New DllStampaModello.clsStampaModello
        If Not Stampa.IniziaStampa(IO.Path.GetDirectoryName(IO.Path.GetFullPath(Argomenti(0))) & "\Modelli\Pagine", Argomenti(1), Connessione, Argomenti(2)) Then
            Console.WriteLine("Modelli non trovati")
            Return 1
        End If
        Stampa.StampaDefinitivamente(CodDest, Argomenti(3), False)
        Return 0
    End Function
End Module
