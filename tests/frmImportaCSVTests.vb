Imports System.IO

''' <summary>Recipients imported from a CSV file, with or without their declarations (frmImportaCSV).</summary>
Public Class frmImportaCSVTests

    ''' <summary>
    ''' The sample file must contain exactly this line and nothing else, with no trailing newline,
    ''' as ReadAllText shows.
    ''' </summary>
    Private Const Intestazione As String = "1CodiceFiscale;2PartitaIVA;3Denominazione;4Cognome;5SNome;6Sesso(M/F)"

    ''' <summary>The form for company 1 (with an intermediary), which already has declaration 4.</summary>
    Private Shared Function ApriModulo() As frmImportaCSV
        ' Declaration 4 makes the form propose number 5.
        Base.Execute("INSERT INTO AB_AZIENDE (CodiceAz, CF, Persona, DENOMINAZIONE, INTCF, ABACO) VALUES ('1', '01234567897', 0, 'ALFA SRL', 'RSSMRA80A01H501U', 0)")
        Base.Execute("INSERT INTO AB_MODELLO (CodiceAz, NUMERO) VALUES ('1', '4')")
        CodAnaAzienda = "1"
        Dim Modulo As New frmImportaCSV
        Modulo.Show()
        Application.DoEvents()
        Return Modulo
    End Function

    ''' <summary>What ControllaDati asks for declarations over the whole of 2016.</summary>
    Private Shared Sub DatiValidi(Modulo As frmImportaCSV)
        Modulo.txtDATAIMPEGNO.Text = "10/03/2016"
        Modulo.txtDATAFIRMA.Text = "15/03/2016"
        Modulo.txtPERIODODA.Text = "01/01/2016"
        Modulo.txtPERIODOA.Text = "31/12/2016"
        ' One quadro A2 box is ticked, so generation does not ask whether to force the data.
        Modulo.chkESPORTAZIONI.Checked = True
    End Sub

    Private Shared Function FileCsv(ParamArray Righe() As String) As String
        ' The file is written next to the database. The cancel test expects that folder to hold
        ' only the database and Modelli.
        Dim Percorso As String = Path.Combine(Path.GetDirectoryName(CartellaDtb), "Dest.csv")
        File.WriteAllLines(Percorso, Righe)
        Return Percorso
    End Function

    Private Shared Function Conta(Tabella As String) As Long
        Return Valore("SELECT COUNT(*) AS N FROM " & Tabella, "N")
    End Function

    Private Shared Sub Importa(Modulo As frmImportaCSV, Percorso As String, ParamArray Risposte() As Object)
        ' The file choice is queued before the other answers because the file dialog comes first.
        Rispondi(Scegli(Percorso))
        Rispondi(Risposte)
        Modulo.cmdImporta.PerformClick()
        Assert.True(TutteDate)
        Assert.Empty(Imprevisti)
    End Sub

    <Fact>
    Public Sub FileDiEsempio_ScriveLaRigaDeiSeiCampi()
        NuovoArchivio()
        Dim Modulo As frmImportaCSV = ApriModulo()
        Dim Percorso As String = Path.Combine(Path.GetDirectoryName(CartellaDtb), "AnaDest.csv")
        ' After the save dialog the only message is titled "Crea file", hence Skip(1).
        Rispondi(Scegli(Percorso), MsgBoxResult.Ok)
        Modulo.cmdGeneraFileEsempio.PerformClick()
        Assert.Equal(Intestazione, File.ReadAllText(Percorso))
        Assert.Equal({"Crea file"}, Titoli.Skip(1))
        Modulo.Close()
    End Sub

    <Fact>
    Public Sub SoloAnagrafiche_AggiungeOSovrascriveIDestinatariPuliti()
        NuovoArchivio()
        ' A recipient already holding this tax code, which the import must overwrite.
        Base.Execute("INSERT INTO ANA_DESTINATARI VALUES ('RSSMRA80A01H501U', '11111111111', 'VECCHIO', 'X', 'Y', 'F')")
        Dim Modulo As frmImportaCSV = ApriModulo()
        Modulo.optTipoImport1.Checked = True
        ' Separated by ";", with a comma in a field of every line.
        Importa(Modulo, FileCsv(Intestazione.Replace("3Denominazione", "3Denominazione, ragione sociale"),
                                " RSSMRA80A01H501U ;12.345.678-903;""Beta; snc"";Rossi;Mario, Luigi;m",
                                "01234567897;01234567897;" & New String("a"c, 70) & ", S.r.l.;;;",
                                ";12345678903;Senza codice, scartato;;;"), MsgBoxResult.Ok)
        ' 2 = the overwritten RSSMRA… plus the new 01234567897. The blank-code row adds nothing.
        Assert.Equal(2L, Conta("ANA_DESTINATARI"))
        Assert.Equal({"12345678903", "BETA; SNC", "ROSSI", "MARIO, LUIGI", "M"},
                     {"DESTPIVA", "DESTDENOMINAZIONE", "DESTCOGNOME", "DESTNOME", "DESTSESSO"}.Select(Function(c) CStr(Valore("SELECT * FROM ANA_DESTINATARI WHERE DESTCF='RSSMRA80A01H501U'", c))))
        Assert.Equal(New String("A"c, 60), Valore("SELECT * FROM ANA_DESTINATARI WHERE DESTCF='01234567897'", "DESTDENOMINAZIONE"))
        ' This import type only writes recipients, so AB_MODELLO still holds just '4'.
        Assert.Equal(0L, Valore("SELECT COUNT(*) AS N FROM AB_MODELLO WHERE NUMERO<>'4'", "N"))
        Assert.Equal(DialogResult.OK, Modulo.DialogResult)
        Assert.True(Modulo.IsDisposed)
    End Sub

    <Fact>
    Public Sub FileSenzaSeiColonneOIlleggibile_RifiutatoSenzaScrivere()
        NuovoArchivio()
        Dim Modulo As frmImportaCSV = ApriModulo()
        Modulo.optTipoImport1.Checked = True
        ' A header with five columns is refused, and nothing is written.
        Importa(Modulo, FileCsv("1CodiceFiscale;2PartitaIVA;3Denominazione;4Cognome;5SNome", "RSSMRA80A01H501U;12345678903;BETA;ROSSI;MARIO"), MsgBoxResult.Ok)
        Dim Sparito As String = FileCsv(Intestazione)
        Rispondi(New Action(Of Form)(Sub(f)
                                         Scegli(Sparito)(f)
                                         ' The chosen file is deleted before it is read, so the
                                         ' import meets an unreadable file.
                                         File.Delete(Sparito)
                                     End Sub), MsgBoxResult.Ok)
        Modulo.cmdImporta.PerformClick()
        ' Even-indexed titles belong to the file dialogs. The messages are "Controllo" for the
        ' wrong column count and the form's caption for the unreadable file.
        Assert.Equal({"Controllo", Modulo.Text}, Titoli.Where(Function(t, i) i Mod 2 = 1))
        Assert.Equal(0L, Conta("ANA_DESTINATARI"))
        Assert.True(Modulo.Visible And Modulo.Enabled)
        Modulo.Close()
    End Sub

    <Fact>
    Public Sub ImportaEGenera_UnaDichiarazionePerRigaPoiApreLeDichiarazioni()
        NuovoArchivio()
        Dim Modulo As frmImportaCSV = ApriModulo()
        Assert.Equal(5, Modulo.txtNUMERO.Value)
        DatiValidi(Modulo)
        Modulo.optDicRif1.Checked = True
        Modulo.txtIMPOPERAZIONE.Value = 1500
        Modulo.txtDESCRIZIONEMERCE.Text = "MERCI VARIE"
        ' A comma-separated file is accepted too. Its header row is skipped whatever its labels.
        Importa(Modulo, FileCsv("CF,PIVA,DEN,COG,NOME,SESSO", "RSSMRA80A01H501U,12345678903,,Rossi,Mario,M", "01234567897,,ALFA SRL,,,"), MsgBoxResult.Ok)
        Assert.Equal(DialogResult.OK, Modulo.DialogResult)
        Dim Campo = Function(Numero As String, Nome As String) Valore("SELECT * FROM AB_MODELLO WHERE CodiceAz='1' AND NUMERO=?", Nome, Numero)
        Assert.Equal({"RSSMRA80A01H501U", "ROSSI", "10/03/2016", "15/03/2016", "MERCI VARIE", "2016"},
                     {"DESTCF", "DESTCOGNOME", "DATAIMPEGNO", "DATAFIRMA", "DESCRIZIONEMERCE", "ANNODICHIARAZIONE"}.Select(Function(c) CStr(Campo("5", c))))
        ' IMPEGNO is set when a commitment date was entered.
        Assert.Equal({1500.0, True, True, False}, {Campo("5", "IMPOPERAZIONE"), Campo("5", "ESPORTAZIONI"), Campo("5", "IMPEGNO"), Campo("5", "Anomalia")})
        Assert.Equal({"01234567897", "ALFA SRL"}, {Campo("6", "DESTCF"), Campo("6", "DESTDENOMINAZIONE")})
        ' ALFA SRL has no VAT number, so its declaration is flagged.
        Assert.True(CBool(Campo("6", "Anomalia")))
        ' 3 = the existing '4' plus 5 and 6, one per data row.
        Assert.Equal(3L, Conta("AB_MODELLO"))

        ' On OK the company list opens the company's declarations.
        Dim Elenco As New frmInputAzienda
        Elenco.Show()
        Application.DoEvents()
        Rispondi(New Action(Of Form)(Sub(f) f.DialogResult = DialogResult.OK))
        ' Import from the company list opens this form; closing it with OK leads to the company's
        ' declarations.
        Elenco.cmdImport.PerformClick()
        Assert.True(DichiarazioniIntento.My.MyProject.Forms.frmGestioneModello.Visible)
        DichiarazioniIntento.My.MyProject.Forms.frmGestioneModello.Dispose()
    End Sub

    <Fact>
    Public Sub Annulla_NonScriveNulla()
        NuovoArchivio()
        Dim Modulo As frmImportaCSV = ApriModulo()
        DatiValidi(Modulo)
        ' Both file dialogs are cancelled, one per button.
        Rispondi(MsgBoxResult.Cancel, MsgBoxResult.Cancel)
        Modulo.cmdImporta.PerformClick()
        Modulo.cmdGeneraFileEsempio.PerformClick()
        Assert.Equal(0L, Conta("ANA_DESTINATARI"))
        Assert.Equal(1L, Conta("AB_MODELLO"))
        ' Nothing new appears in the database folder.
        Assert.Equal({"DichiarazioniIntento.db", "Modelli"}, Directory.GetFileSystemEntries(Path.GetDirectoryName(CartellaDtb)).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))
        Assert.Equal({"Seleziona file CSV", "Crea file CSV"}, Titoli)
        Assert.Empty(Imprevisti)
        Assert.True(Modulo.Visible And Modulo.Enabled)
        Modulo.Close()
    End Sub

    <Fact>
    Public Sub ControllaDati_FermaLaGenerazioneFinoAiDatiCorretti()
        NuovoArchivio()
        Dim Modulo As frmImportaCSV = ApriModulo()
        ' Commitment date, signature date, period from, period to: each row fails one check.
        Dim Casi(,) As String = {{"", "15/03/2016", "01/01/2016", "31/12/2016"}, {"31/02/2016", "15/03/2016", "01/01/2016", "31/12/2016"},
                                 {"10/03/2016", "", "01/01/2016", "31/12/2016"}, {"10/03/2016", "31/02/2016", "01/01/2016", "31/12/2016"},
                                 {"10/03/2016", "15/03/2016", "01/01/2015", "31/12/2016"}, {"10/03/2016", "15/03/2016", "01/06/2016", "31/05/2016"},
                                 {"10/03/2016", "15/03/2016", "01/06/2016", ""}, {"10/03/2016", "15/03/2016", "01/06/2016", "31/12/2016"}}
        For i As Integer = 0 To Casi.GetUpperBound(0)
            Modulo.txtDATAIMPEGNO.Text = Casi(i, 0)
            Modulo.txtDATAFIRMA.Text = Casi(i, 1)
            Modulo.txtPERIODODA.Text = Casi(i, 2)
            Modulo.txtPERIODOA.Text = Casi(i, 3)
            ' The last row checks no box of quadro A2: No to forcing stops too.
            Rispondi(If(i < 7, MsgBoxResult.Ok, MsgBoxResult.No))
            Modulo.cmdImporta.PerformClick()
        Next
        Assert.Equal(8, Titoli.Count)
        Assert.True(Titoli.All(Function(t) t = "Controllo"))
        ' No stop got as far as writing: only '4' remains.
        Assert.Equal(1L, Conta("AB_MODELLO"))
        ' Yes forces the data, then the file is chosen, then Ok closes the final message.
        Rispondi(MsgBoxResult.Yes, Scegli(FileCsv(Intestazione, "RSSMRA80A01H501U;12345678903;;ROSSI;MARIO;M")), MsgBoxResult.Ok)
        Modulo.cmdImporta.PerformClick()
        ' The forced declaration keeps the period typed in the last case.
        Assert.Equal({"01/06/2016", "31/12/2016"}, {Valore("SELECT * FROM AB_MODELLO WHERE NUMERO='5'", "PERIODODA"), Valore("SELECT * FROM AB_MODELLO WHERE NUMERO='5'", "PERIODOA")})
        Assert.Empty(Imprevisti)
    End Sub

    <Fact>
    Public Sub ControllaDatiAnomalia_SegnaCodiciMancantiOErrati()
        NuovoArchivio()
        Dim Modulo As frmImportaCSV = ApriModulo()
        DatiValidi(Modulo)
        Importa(Modulo, FileCsv(Intestazione,
                                "RSSMRA80A01H501U;12345678903;;ROSSI;MARIO;M",
                                ";12345678903;SENZA CODICE;;;",
                                "12345678901;12345678903;PIVA ERRATA;;;",
                                "RSSMRA80A01H501X;12345678903;;ROSSI;MARIO;M",
                                "12345678903;;SENZA PIVA;;;",
                                "01234567897;12345678901;PIVA ERRATA;;;"), MsgBoxResult.Ok)
        Dim Anomalie As New List(Of Boolean)
        ' Declarations are numbered from 5 in file row order, one per row.
        For Numero As Integer = 5 To 10
            Anomalie.Add(CBool(Valore("SELECT * FROM AB_MODELLO WHERE NUMERO=?", "Anomalia", CStr(Numero))))
        Next
        ' Only the first row, with valid codes, is left without an anomaly.
        Assert.Equal({False, True, True, True, True, True}, Anomalie)
    End Sub

End Class
