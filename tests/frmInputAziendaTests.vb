Imports System.Net
Imports System.Threading

''' <summary>The company list (frmInputAzienda): start, delete, update check, opening a company.</summary>
Public Class frmInputAziendaTests

    ''' <summary>
    ''' Shows the list and pumps the message queue once, so the rows loaded when the form opens are
    ''' in the grid before the caller reads it; each test then closes or disposes the form it got.
    ''' </summary>
    Private Shared Function ApriElenco() As frmInputAzienda
        Dim Elenco As New frmInputAzienda
        Elenco.Show()
        Application.DoEvents()
        Return Elenco
    End Function

    ''' <summary>
    ''' The person with code '2' is inserted before the company with code '1', and each gets one
    ''' declaration, so the grid order can be told apart from insertion order and deleting one
    ''' company can be seen to leave the other's declaration.
    ''' </summary>
    Private Shared Sub DueAziende()
        Base.Execute("INSERT INTO AB_AZIENDE (CodiceAz, CF, Persona, COGNOME, NOME, ABACO) VALUES ('2', 'RSSMRA80A01H501U', 1, 'ROSSI', 'MARIO', 0)")
        Base.Execute("INSERT INTO AB_AZIENDE (CodiceAz, CF, Persona, DENOMINAZIONE, ABACO) VALUES ('1', '01234567897', 0, 'ALFA SRL', 1)")
        Base.Execute("INSERT INTO AB_MODELLO (CodiceAz, NUMERO) VALUES ('1', '1')")
        Base.Execute("INSERT INTO AB_MODELLO (CodiceAz, NUMERO) VALUES ('2', '1')")
    End Sub

    <Fact>
    Public Sub Avvio_ElencaLeAziendePerCodiceFiscale()
        NuovoArchivio()
        DueAziende()
        Dim Elenco As frmInputAzienda = ApriElenco()
        Assert.Equal(2, Elenco.rptcLista.RowCount)
        Dim Prima = Elenco.rptcLista.GetRow(0), Seconda = Elenco.rptcLista.GetRow(1)
        ' The row with code '1' comes first although it was inserted second, since its tax code
        ' sorts first; the fourth column is "X" where ABACO is 1 and empty where it is 0.
        Assert.Equal({"01234567897", "ALFA SRL", "1", "X"}, {Prima.Cells(0).Value, Prima.Cells(1).Value, Prima.Cells(2).Value, Prima.Cells(3).Value})
        ' For a person the name column joins COGNOME and NOME with one space, while a company
        ' shows DENOMINAZIONE.
        Assert.Equal({"RSSMRA80A01H501U", "ROSSI MARIO", "2", ""}, {Seconda.Cells(0).Value, Seconda.Cells(1).Value, Seconda.Cells(2).Value, Seconda.Cells(3).Value})
        Assert.True(Elenco.cmdGestioneModello.Enabled AndAlso Elenco.cmdEliminaAzienda.Enabled)
        Elenco.Close()
    End Sub

    <Fact>
    Public Sub Avvio_ArchivioVuoto_DisabilitaIPulsantiDiUnaAzienda()
        NuovoArchivio()
        Dim Elenco As frmInputAzienda = ApriElenco()
        Assert.Equal(0, Elenco.rptcLista.RowCount)
        ' With no rows, every button that needs a chosen company is disabled and only creating a
        ' new one stays available.
        Assert.False(Elenco.cmdGestioneModello.Enabled Or Elenco.cmdEliminaAzienda.Enabled Or Elenco.cmdTelematico.Enabled Or Elenco.cmdImport.Enabled Or Elenco.cmdModAutom.Enabled)
        Assert.True(Elenco.cmdCreaNuova.Enabled)
        Elenco.Close()
    End Sub

    <Fact>
    Public Sub EliminaAzienda_ConLaConfermaTogliLAziendaEISuoiModelli()
        NuovoArchivio()
        DueAziende()
        Dim Elenco As frmInputAzienda = ApriElenco()
        ' The first click is answered No and must leave both companies; the second is answered Yes
        ' and removes the first row's company (code '1').
        Rispondi(MsgBoxResult.No)
        Elenco.cmdEliminaAzienda.PerformClick()
        Assert.Equal(2L, Valore("SELECT COUNT(*) AS N FROM AB_AZIENDE", "N"))
        Rispondi(MsgBoxResult.Yes)
        Elenco.cmdEliminaAzienda.PerformClick()
        Assert.Null(Valore("SELECT * FROM AB_AZIENDE WHERE CodiceAz='1'", "CF"))
        Assert.Null(Valore("SELECT * FROM AB_MODELLO WHERE CodiceAz='1'", "ID"))
        ' Only that company's declaration goes: the other company's single AB_MODELLO row and its
        ' grid row remain.
        Assert.Equal(1L, Valore("SELECT COUNT(*) AS N FROM AB_MODELLO", "N"))
        Assert.Equal(1, Elenco.rptcLista.RowCount)
        Assert.Empty(Imprevisti)
        Elenco.Close()
    End Sub

    <Fact>
    Public Sub ControlloAggiornamento_AvvisaSoloDiUnaVersioneNuova()
        NuovoArchivio()
        ' Tests.dll.config points the update check at this port.
        ControlloAggiornamentoSito(True)
        Assert.Empty(Titoli)
        Assert.Empty(Imprevisti)
        For Each Versione As String In {"1.0.0.0", "9.0.0.0"}
            Using Sito As New HttpListener
                Sito.Prefixes.Add("http://127.0.0.1:8766/")
                Sito.Start()
                ' The thread serves exactly one request with a body of the version, a line feed
                ' and a download address; Join then waits for it so the next loop can bind the
                ' same port again.
                Dim Risposta As New Thread(Sub()
                                               Dim Contesto = Sito.GetContext()
                                               Dim Dati = Text.Encoding.ASCII.GetBytes(Versione & vbLf & "http://127.0.0.1:8766/download.html")
                                               Contesto.Response.OutputStream.Write(Dati, 0, Dati.Length)
                                               Contesto.Response.Close()
                                           End Sub)
                Risposta.Start()
                If Versione = "9.0.0.0" Then Rispondi(MsgBoxResult.No)
                ControlloAggiornamentoSito(True)
                Risposta.Join()
            End Using
        Next
        Assert.Equal({"Aggiornamento"}, Titoli)
        Assert.Empty(Imprevisti)
    End Sub

    <Fact>
    Public Sub IstruzioniEHelp_PassanoPdfEIndirizzoAllApritoreDiSistema()
        Dim FileDb As String = NuovoArchivio()
        ' A stand-in xdg-open, first on the PATH, writes down what it is handed.
        Dim Cartella As String = IO.Path.Combine(IO.Path.GetDirectoryName(FileDb), "bin")
        IO.Directory.CreateDirectory(Cartella)
        Dim Registro As String = IO.Path.Combine(Cartella, "aperti.txt")
        ' The script appends its first argument to the log; putting its folder first on PATH makes
        ' it the one found, and the Finally restores PATH for later tests.
        IO.File.WriteAllText(IO.Path.Combine(Cartella, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & Registro & "'" & vbLf)
        Process.Start("chmod", "+x """ & IO.Path.Combine(Cartella, "xdg-open") & """").WaitForExit()
        Dim Percorso As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", Cartella & ":" & Percorso)
        Try
            Dim Elenco As frmInputAzienda = ApriElenco()
            Elenco.cmdIstruzioni_Ministeriali.PerformClick()
            Elenco.cmdHelp.PerformClick()
            ' The two openers run at the same time: their lines may come in either order.
            For i As Integer = 1 To 300
                If IO.File.Exists(Registro) AndAlso IO.File.ReadAllLines(Registro).Length = 2 Then Exit For
                Thread.Sleep(100)
            Next
            ' Sorting ordinally makes the check independent of which opener finished first; the
            ' PDF is expected under Modelli/Pagine beside the database file.
            Assert.Equal({IO.Path.Combine(IO.Path.GetDirectoryName(FileDb), "Modelli", "Pagine", "Istruzioni_DI_2016.pdf"), "http://www.zallafen.it/prodotti/di/manuale.aspx"}, IO.File.ReadAllLines(Registro).OrderBy(Function(Riga) Riga, StringComparer.Ordinal))
            Assert.Empty(Imprevisti)
            Elenco.Close()
        Finally
            Environment.SetEnvironmentVariable("PATH", Percorso)
        End Try
    End Sub

    <Fact>
    Public Sub GestioneDichiarazione_ApreLaSchedaDellAziendaScelta()
        NuovoArchivio()
        DueAziende()
        Dim Elenco As frmInputAzienda = ApriElenco()
        ' Row 1 is the second row, the person with code '2', which is why CodAnaAzienda must
        ' become "2".
        Elenco.rptcLista.Row = 1
        Elenco.cmdGestioneModello.PerformClick()
        Assert.Equal("2", CodAnaAzienda)
        Assert.True(DichiarazioniIntento.My.MyProject.Forms.frmGestioneModello.Visible)
        ' Opening the declaration card disposes the list; the card is the default instance, so it
        ' is disposed here to keep it from leaking into other tests.
        Assert.True(Elenco.IsDisposed)
        DichiarazioniIntento.My.MyProject.Forms.frmGestioneModello.Dispose()
    End Sub

End Class
