Imports System.Reflection

''' <summary>The list of a company's declarations (frmSceltaModello) and the search dialog (frmRicerca).</summary>
Public Class frmSceltaModelloTests

    Private Shared Function Forme() As DichiarazioniIntento.My.MyProject.MyForms
        Return DichiarazioniIntento.My.MyProject.Forms
    End Function

    ' Company 7 with declarations 1 (numero 3, March, sent), 2 (numero 1, January, company recipient)
    ' and 3 (numero 2, February, customs, anomaly); company 8 has one of its own.
    Private Shared Sub Dichiarazioni()
        ' IDs follow insertion order, so company 7's declarations get IDs 1 to 3 and company 8's
        ' gets ID 4.
        Base.Execute("INSERT INTO AB_AZIENDE (CodiceAz, CF, PIVA, Persona, COGNOME, NOME, DATANASCITA, SESSO, ABACO) VALUES ('7', 'RSSMRA80A01H501U', '01234567897', 1, 'ROSSI', 'MARIO', '01/01/1980', 'M', 0)")
        Base.Execute("INSERT INTO AB_AZIENDE (CodiceAz, CF, Persona, DENOMINAZIONE, ABACO) VALUES ('8', '01234567897', 0, 'ALFA SRL', 0)")
        Base.Execute("INSERT INTO AB_MODELLO (CodiceAz, NUMERO, ANNO, DATACREAZIONEMOD, DESTCF, DESTPIVA, DESTCOGNOME, DESTNOME, INVIATO) VALUES ('7', '3', 2016, '2016-03-10 00:00:00', 'VRDGPP70B02F205X', '', 'VERDI', 'GIUSEPPE', 1)")
        Base.Execute("INSERT INTO AB_MODELLO (CodiceAz, NUMERO, ANNO, DATACREAZIONEMOD, DESTCF, DESTPIVA, DESTDENOMINAZIONE) VALUES ('7', '1', 2016, '2016-01-15 00:00:00', '09876543217', '09876543217', 'BETA SPA')")
        Base.Execute("INSERT INTO AB_MODELLO (CodiceAz, NUMERO, ANNO, DATACREAZIONEMOD, DESTCF, DOGANA, Anomalia) VALUES ('7', '2', NULL, '2016-02-20 00:00:00', '', 1, 1)")
        Base.Execute("INSERT INTO AB_MODELLO (CodiceAz, NUMERO, DATACREAZIONEMOD) VALUES ('8', '1', '2016-01-01 00:00:00')")
        CodAnaAzienda = "7"
    End Sub

    Private Shared Sub DoppioClick(Griglia As DataGridView, Riga As Integer)
        ' OnCellDoubleClick is protected, so reflection raises the same event a real double click
        ' on column 1 of that row would.
        GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Griglia, {New DataGridViewCellEventArgs(1, Riga)})
    End Sub

    Private Shared Function Righe(Griglia As Janus.Windows.GridEX.GridEX, Colonna As String) As String()
        ' Reads one column of every row in display order as strings, so ordering and filtering can
        ' be compared as arrays.
        Return Enumerable.Range(0, Griglia.RowCount).Select(Function(i) CStr(Griglia.GetRow(i).Cells(Colonna).Value)).ToArray()
    End Function

    Private Shared Function ApriElenco() As frmSceltaModello
        Dim Elenco As New frmSceltaModello
        Elenco.Show()
        Application.DoEvents()
        Return Elenco
    End Function

    <Fact>
    Public Sub Scelta_ElencaPerDataEDoppioClickApreLaDichiarazione()
        NuovoArchivio()
        Dichiarazioni()
        Dim Numeri As String() = Nothing, Nomi As String() = Nothing, Segni As String = "", Azienda As String = "", Anomalia As Boolean
        ' The list opens modally from the company card, so its contents are read inside the
        ' callback before the double click closes it.
        Rispondi(New Action(Of Form)(Sub(F)
                                         Dim Elenco = CType(F, frmSceltaModello), G = Elenco.rptcListaModelli
                                         Numeri = Righe(G, "NUMERO")
                                         Nomi = Righe(G, "DESTDENOMINAZIONE")
                                         ' Rows are ordered by creation date, January, February,
                                         ' March, so numbers read 1, 2, 3; the flag columns come
                                         ' out as "True"/"False".
                                         Segni = String.Join(",", Righe(G, "CodiceFiscaleDest")) & "|" & Format(G.GetRow(0).Cells("DATACREAZIONE").Value, "dd/MM/yyyy")
                                         For Each Campo In {"DOGANA", "INVIATO", "Anomalia"}
                                             Segni &= "|" & String.Join(",", Righe(G, Campo))
                                         Next
                                         Azienda = Elenco.UiStatusBar.Panels("lblAzienda").Text
                                         Anomalia = Elenco.UiStatusBar.Panels(1).Visible
                                         ' Row index 2 is number 3, whose ID is 1, so the search
                                         ' result and the opened editor both carry ID 1.
                                         DoppioClick(G, 2)
                                     End Sub))
        Dim Scheda As New frmGestioneModello
        Scheda.Show()
        Scheda.cmdModello.PerformClick()
        Assert.Equal({"1", "2", "3"}, Numeri)
        ' A person recipient shows surname and first name joined; the customs row has no recipient
        ' name.
        Assert.Equal({"BETA SPA", "", "VERDI GIUSEPPE"}, Nomi)
        Assert.Equal("09876543217,,VRDGPP70B02F205X|15/01/2016|False,True,False|False,False,True|False,True,False", Segni)
        Assert.Equal("ROSSI MARIO", Azienda)
        Assert.True(Anomalia)
        Assert.Equal("1", RisultatoRicerca)
        Assert.True(Forme.frmModello.Visible)
        Assert.Equal("1", Forme.frmModello.lblID.Text)
        Assert.Equal("3", Forme.frmModello.txtNUMERO.Text)
        Assert.Empty(Imprevisti)
        Forme.frmModello.Dispose()
    End Sub

    <Fact>
    Public Sub Nuovo_ApreUnaDichiarazioneNuova_ChiusuraSenzaSceltaRestaSullAzienda()
        NuovoArchivio()
        Dichiarazioni()
        Dim Scheda As New frmGestioneModello
        Scheda.Show()
        ' Closing the list without a choice leaves the company card open; its default list
        ' instance is disposed before the second round.
        Rispondi(MsgBoxResult.Cancel)
        Scheda.cmdModello.PerformClick()
        Assert.True(Scheda.Visible)
        Forme.frmSceltaModello.Dispose()
        ' Choosing New leaves an empty search result and opens an editor for a new declaration
        ' rather than ID 1.
        Rispondi(New Action(Of Form)(Sub(F) CType(F, frmSceltaModello).cmdNuovo.PerformClick()))
        Scheda.cmdModello.PerformClick()
        Assert.Equal({"Elenco dichiarazioni esistenti", "Elenco dichiarazioni esistenti"}, Titoli)
        Assert.Equal("", RisultatoRicerca)
        Assert.True(Scheda.IsDisposed)
        Assert.True(Forme.frmModello.Visible)
        Assert.NotEqual("1", Forme.frmModello.lblID.Text)
        Assert.Empty(Imprevisti)
        Forme.frmModello.Dispose()
    End Sub

    <Fact>
    Public Sub Filtro_TieneLeRigheConUnaColonnaCheIniziaColTesto()
        NuovoArchivio()
        Dichiarazioni()
        Dim Elenco As frmSceltaModello = ApriElenco()
        ' The filter keeps rows where some column starts with the text, ignoring case: "vrd"
        ' matches only number 3's recipient code.
        Elenco.txtFiltro.Text = "vrd"
        Assert.Equal({"3"}, Righe(Elenco.rptcListaModelli, "NUMERO"))
        ' "1" keeps number 1 (its number) and number 3 (its date 10/03/2016); "GIUSEPPE" matches
        ' nothing because the name column starts with the surname.
        Elenco.txtFiltro.Text = "1"
        Assert.Equal({"1", "3"}, Righe(Elenco.rptcListaModelli, "NUMERO"))
        Elenco.txtFiltro.Text = "GIUSEPPE"
        Assert.Equal(0, Elenco.rptcListaModelli.RowCount)
        Elenco.txtFiltro.Text = ""
        Assert.Equal(3, Elenco.rptcListaModelli.RowCount)
        ' Ticking the box adds a filter row of text boxes to the grid; unticking removes them all.
        Elenco.chkAttivaFiltro.Checked = True
        ' The filter row: a box under each text column's header.
        Assert.NotEmpty(Elenco.rptcListaModelli.Controls.OfType(Of TextBox)())
        Elenco.chkAttivaFiltro.Checked = False
        Assert.Empty(Elenco.rptcListaModelli.Controls.OfType(Of TextBox)())
        Elenco.Close()
    End Sub

    <Fact>
    Public Sub Elimina_DopoLaConfermaTogliLeRigheSpuntateERifiltra()
        NuovoArchivio()
        Dichiarazioni()
        Dim Elenco As frmSceltaModello = ApriElenco()
        Elenco.txtFiltro.Text = "1"
        ' With filter "1" the rows are numbers 1 and 3, so row index 1 is number 3, whose ID is 1.
        Spunta(Elenco.rptcListaModelli, 1)
        Rispondi(MsgBoxResult.No)
        Elenco.cmdElimina.PerformClick()
        Assert.Equal(4L, Valore("SELECT COUNT(*) AS N FROM AB_MODELLO", "N"))
        Rispondi(MsgBoxResult.Yes)
        Elenco.cmdElimina.PerformClick()
        Assert.Null(Valore("SELECT ID FROM AB_MODELLO WHERE ID=1", "ID"))
        Assert.Equal(3L, Valore("SELECT COUNT(*) AS N FROM AB_MODELLO", "N"))
        ' After the delete the filter is applied again, leaving only number 1.
        Assert.Equal({"1"}, Righe(Elenco.rptcListaModelli, "NUMERO"))
        Assert.Equal({"Elimina dichiarazioni", "Elimina dichiarazioni"}, Titoli)
        ' Printing stops at the licence check, with no message and no folder dialog.
        Elenco.cmdStampa.PerformClick()
        Assert.Equal(2, Titoli.Count)
        Assert.Empty(Imprevisti)
        Elenco.Close()
    End Sub

    ''' <summary>
    ''' The result is preset to "?" so a returned value proves the dialog wrote it; the dialog must
    ''' also be disposed once closed.
    ''' </summary>
    Private Shared Function Cerca(Azione As Action(Of frmRicerca)) As String
        Dim Ricerca As New frmRicerca
        Ricerca.CostruisciRicerca("Destinatari")
        RisultatoRicerca = "?"
        Rispondi(New Action(Of Form)(Sub(F) Azione(CType(F, frmRicerca))))
        Ricerca.ShowDialog()
        Assert.True(Ricerca.IsDisposed)
        Return RisultatoRicerca
    End Function

    <Fact>
    Public Sub RicercaDestinatari_OkODoppioClickDannoIlCodiceFiscale_AnnullaNiente()
        NuovoArchivio()
        Base.Execute("INSERT INTO ANA_DESTINATARI (DESTCF, DESTPIVA, DESTCOGNOME, DESTNOME) VALUES ('VRDGPP70B02F205X', '', 'VERDI', 'GIUSEPPE')")
        Base.Execute("INSERT INTO ANA_DESTINATARI (DESTCF, DESTPIVA, DESTCOGNOME, DESTNOME) VALUES ('BNCLRA75C41H501Y', '', 'BIANCHI', 'LAURA')")
        Base.Execute("INSERT INTO ANA_DESTINATARI (DESTCF, DESTPIVA, DESTDENOMINAZIONE) VALUES ('09876543217', '09876543217', 'BETA SPA')")
        Dim Codici As String() = Nothing, Filtrati As Integer, PerCodice As String() = Nothing
        ' Rows sort by tax code; "vrdgpp" matches one code's start, "lau" leaves one row, and Ok
        ' returns that row's code.
        Assert.Equal("BNCLRA75C41H501Y", Cerca(Sub(R)
                                                   Codici = Righe(R.rptcListaCerca, "C.F. Dest.")
                                                   R.txtFiltro.Text = "vrdgpp"
                                                   PerCodice = Righe(R.rptcListaCerca, "C.F. Dest.")
                                                   R.txtFiltro.Text = "lau"
                                                   Filtrati = R.rptcListaCerca.RowCount
                                                   R.cmdOk.PerformClick()
                                               End Sub))
        Assert.Equal({"09876543217", "BNCLRA75C41H501Y", "VRDGPP70B02F205X"}, Codici)
        Assert.Equal(1, Filtrati)
        Assert.Equal({"VRDGPP70B02F205X"}, PerCodice)
        ' A double click on row index 2, the third code in order, returns that code; Cancel
        ' returns an empty string.
        Assert.Equal("VRDGPP70B02F205X", Cerca(Sub(R) DoppioClick(R.rptcListaCerca, 2)))
        Assert.Equal("", Cerca(Sub(R) R.cmdCancel.PerformClick()))
        Assert.Empty(Imprevisti)
    End Sub

    <Fact>
    Public Sub RicercaModelli_ElencaLeDichiarazioniDellAzienda()
        NuovoArchivio()
        Dichiarazioni()
        Dim Ricerca As New frmRicerca
        Ricerca.CostruisciRicerca("Modelli")
        Ricerca.Show()
        Dim G = Ricerca.rptcListaCerca
        ' "Modelli" lists only company 7's declarations by ID; the customs row shows the DOGANA
        ' marker and the row with NULL ANNO still shows 2016.
        Assert.Equal({"1", "2", "3"}, Righe(G, "ID"))
        Assert.Equal({"VERDI", "BETA SPA", " *** DOGANA ***"}, Righe(G, "Cognome/Denominazione Dest."))
        Assert.Equal({"2016", "2016", "2016"}, Righe(G, "Anno"))
        ' Filtering on "dogana" keeps only the customs row, and Ok returns its ID and disposes the
        ' dialog.
        Ricerca.txtFiltro.Text = "dogana"
        Assert.Equal({"3"}, Righe(G, "ID"))
        Ricerca.cmdOk.PerformClick()
        Assert.Equal("3", RisultatoRicerca)
        Assert.True(Ricerca.IsDisposed)
    End Sub

End Class
