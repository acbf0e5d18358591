Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' Printing a declaration to PDF (DllStampaModello) through the README's example, a try of the
''' library that starts behind the program's licence check; the text is read back with pdftotext.
''' </summary>
Public Class StampaTests

    Private Shared ReadOnly Esempio As String = Path.Combine(CartellaRepo, "examples", "StampaEsempio", "bin", "Debug", "net48", "StampaEsempio.exe")

    Private Shared Function Esegui(Programma As String, Argomenti As String) As String
        Dim Avvio As New ProcessStartInfo(Programma, Argomenti) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        ' An .exe is started through mono with its path quoted, so paths with spaces reach it as
        ' one argument; other programs are started directly.
        If Programma.EndsWith(".exe") Then Avvio = New ProcessStartInfo("mono", """" & Programma & """ " & Argomenti) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        ' The child gets TEMP set explicitly to this process's temp folder, whatever TEMP holds in
        ' the environment at that moment.
        Avvio.EnvironmentVariables("TEMP") = Path.GetTempPath()
        Using Processo As Process = Process.Start(Avvio)
            ' Standard output is read to its end before WaitForExit, so a child that fills the
            ' pipe cannot block while this process waits on it.
            Esegui = Processo.StandardOutput.ReadToEnd()
            Processo.WaitForExit()
        End Using
    End Function

    ''' <summary>The words of one page with their left edge and baseline, as "text@x,y".</summary>
    Private Shared Function Parole(FilePdf As String, Pagina As Integer) As List(Of String)
        ' With -bbox, pdftotext writes an HTML page where each word carries its box; -f and -l
        ' limit it to one page, and "-" sends it to standard output.
        Dim Html As String = Esegui("pdftotext", "-bbox -f " & Pagina & " -l " & Pagina & " """ & FilePdf & """ -")
        Parole = New List(Of String)
        ' Only xMin, yMax and the word text are captured; yMin and xMax must be present but are
        ' not kept.
        For Each m As Match In Regex.Matches(Html, "xMin=""([\d.]+)"" yMin=""[\d.]+"" xMax=""[\d.]+"" yMax=""([\d.]+)"">([^<]*)<")
            ' Val reads the numbers with a dot whatever the culture; 1.888 is taken from yMax
            ' before rounding, so xMin="456.2" and yMax="88.9" give "7@456,87".
            Parole.Add(m.Groups(3).Value & "@" & Math.Round(CDbl(Val(m.Groups(1).Value))) & "," & Math.Round(CDbl(Val(m.Groups(2).Value)) - 1.888))
        Next
    End Function

    ''' <summary>
    ''' Builds a new archive holding company '1' and its declaration number 7 of 2016, with the
    ''' recipient code 03456789012 that the printed file is expected to be named after.
    ''' </summary>
    Private Shared Function Dichiarazione() As String
        Dim FileDb As String = NuovoArchivio()
        ' The birth date 05/03/1975 is the value checked later as three separate words on page 2.
        Base.Execute("INSERT INTO AB_AZIENDE (CodiceAz, CF, PIVA, Persona, COGNOME, NOME, DENOMINAZIONE, COMUNENASCITA, PRNASCITA, DATANASCITA, SESSO, TEL, EMAIL, RCF, RCODICECARICA, RCOGNOME, RNOME, RSESSO, RDATANASCITA, RCOMUNENASCITA, RPRNASCITA, RCFSOC, INTCF, ABACO) " &
                     "VALUES ('1', 'RSSMRA80A01H501U', '01234567897', 1, 'ROSSI', 'MARIO', '', 'ROMA', 'RM', '05/03/1975', 'M', '', '', '', '', '', '', '', '', '', '', '', 'BNCMRA80A01H501A', 0)")
        ' IMPOPERAZIONE 1234.5 and IMPFINOACONCORRENZA 1000 are printed with their decimals apart,
        ' which is why the checks look for "5" and "00" beside the whole parts.
        Base.Execute("INSERT INTO AB_MODELLO (CodiceAz, NUMERO, ANNO, DATACREAZIONEMOD, TIPO_IMPEGNO, DATAIMPEGNO, PROTOCOLLO1, PROTOCOLLO2, DATAFIRMA, FIRMAST, FIRMASTINT, ANNODICHIARAZIONE, DESCRIZIONEMERCE, PERIODODA, PERIODOA, DESTCF, DESTPIVA, DESTCOGNOME, DESTNOME, DESTDENOMINAZIONE, DESTSESSO, TIPOPLAFON, INTEGRATIVA, ACQUISTI, IMPOPERAZIONE, IMPFINOACONCORRENZA, ESPORTAZIONI) " &
                     "VALUES ('1', '7', 2016, '2016-02-01 00:00:00', '1', '15/02/2016', '16021712345678901', '000123', '01/02/2016', 'MARIO ROSSI', 'INT FIRMA', '2016', 'MERCI', '01/02/2016', '31/12/2016', '03456789012', '03456789012', '', '', 'FORNITORE SPA', '', '1', 1, 1, 1234.5, 1000, 1)")
        Return FileDb
    End Function

    <Fact>
    Public Sub Stampa_TrePagineConIValoriAlPostoEUnaCopiaAllaSeconda()
        Dim FileDb As String = Dichiarazione()
        Dim Cartella As String = Path.Combine(Path.GetDirectoryName(FileDb), "out")
        Directory.CreateDirectory(Cartella)
        Esegui(Esempio, """" & FileDb & """ 1 1 """ & Cartella & """")
        Dim Pdf As String = Path.Combine(Cartella, "03456789012.pdf")
        ' pdfinfo reports the page count on a "Pages:" line; exactly three pages are expected.
        Assert.Matches("Pages:\s+3\s", Esegui("pdfinfo", """" & Pdf & """"))
        Dim Pagina2 As List(Of String) = Parole(Pdf, 2)
        ' Each expected word has a fixed position, so a value drawn at the wrong place fails even
        ' if its text is right; dates and amounts are split into their boxes.
        For Each Attesa As String In {"7@456,87", "2016@523,87", "RSSMRA80A01H501U@120,183", "01234567897@360,183", "05@129,255", "03@158,255", "1975@194,255",
                                      "1@222,434", "6@236,434", "0@482,434", "3@552,434", "1234@323,543", "5@354,543", "1000@323,568", "00@354,568",
                                      "01@281,590", "02@308,590", "2016@340,590", "31@416,590", "12@442,590", "2016@476,590", "03456789012@122,663", "FORNITORE@122,698"}
            Assert.Contains(Attesa, Pagina2)
        Next
        Dim Pagina3 As List(Of String) = Parole(Pdf, 3)
        ' The X mark and the commitment date 15/02/2016 are looked for on the third page.
        For Each Attesa As String In {"X@156,111", "BNCMRA80A01H501A@121,217", "15@126,256", "02@156,256", "2016@195,256"}
            Assert.Contains(Attesa, Pagina3)
        Next
        ' Printing a second time into the same folder must keep the first PDF and write the new
        ' one under a "- Copia(1)" name.
        Esegui(Esempio, """" & FileDb & """ 1 1 """ & Cartella & """")
        Assert.True(File.Exists(Path.Combine(Cartella, "03456789012- Copia(1).pdf")))
    End Sub

    <Fact>
    Public Sub ModelliMancanti_NessunaStampa()
        Dim FileDb As String = Dichiarazione()
        Dim Cartella As String = Path.Combine(Path.GetDirectoryName(FileDb), "out")
        Directory.CreateDirectory(Cartella)
        ' Removing one page template from the archive's copy makes the set incomplete.
        File.Delete(Path.Combine(Path.GetDirectoryName(FileDb), "Modelli", "Pagine", "3.pdf"))
        Dim Stampa As New DllStampaModello.clsStampaModello
        ' Called directly, IniziaStampa answers False; run through the example, the message
        ' appears and no file is written.
        Assert.False(Stampa.IniziaStampa(Path.Combine(Path.GetDirectoryName(FileDb), "Modelli", "Pagine"), "1", ConnessioneVista, "1"))
        Assert.Contains("Modelli non trovati", Esegui(Esempio, """" & FileDb & """ 1 1 """ & Cartella & """"))
        Assert.Empty(Directory.GetFiles(Cartella))
    End Sub

    <Fact>
    Public Sub CartellaTemporaneaMancante_OgniPaginaDaLErroreELaStampaNonSiBlocca()
        Dim FileDb As String = Dichiarazione()
        Dim Temp As String = Environment.GetEnvironmentVariable("TEMP")
        ' TEMP points at a missing folder only while the object is built and is restored before
        ' printing, so the three errors show that the folder was taken at construction.
        Environment.SetEnvironmentVariable("TEMP", Path.Combine(Path.GetDirectoryName(FileDb), "manca"))
        Dim Stampa As New DllStampaModello.clsStampaModello
        Environment.SetEnvironmentVariable("TEMP", Temp)
        ' Run apart, so that a wait that never ends fails the test.
        Dim Lavoro As New Threading.Thread(Sub()
                                               ' The answers are queued on the worker thread
                                               ' because the answering timer is per thread and must
                                               ' tick where the message boxes are shown.
                                               Rispondi(MsgBoxResult.Yes, MsgBoxResult.Yes, MsgBoxResult.Yes)
                                               Stampa.IniziaStampa(Path.Combine(Path.GetDirectoryName(FileDb), "Modelli", "Pagine"), "1", ConnessioneVista, "1")
                                           End Sub) With {.IsBackground = True}
        ' Windows Forms dialogs need a single-threaded apartment.
        Lavoro.SetApartmentState(Threading.ApartmentState.STA)
        Lavoro.Start()
        ' A print that waits forever fails here after 60 seconds, and IsBackground keeps the stuck
        ' thread from holding the test run open.
        Assert.True(Lavoro.Join(60000))
        ' One "Errore" box per page is expected, each answered Yes, and no dialog may be left
        ' unanswered.
        Assert.Equal({"Errore", "Errore", "Errore"}, Titoli)
        Assert.Empty(Imprevisti)
    End Sub

    <Fact>
    Public Sub Prova_ConLaSoluzioneAccantoOgniCampoMostraIlSuoNumero()
        Dim FileDb As String = Dichiarazione()
        Dim Copia As String = Path.Combine(Path.GetDirectoryName(FileDb), "esempio")
        Directory.CreateDirectory(Copia)
        For Each Parte As String In Directory.GetFiles(Path.GetDirectoryName(Esempio))
            File.Copy(Parte, Path.Combine(Copia, Path.GetFileName(Parte)))
        Next
        ' An empty solution file beside the copied example is the only difference from the first
        ' test; with it the page shows field numbers instead of the declaration's values.
        File.WriteAllText(Path.Combine(Copia, "DichiarazioniIntento2016.sln"), "")
        Dim Cartella As String = Path.Combine(Path.GetDirectoryName(FileDb), "out")
        Directory.CreateDirectory(Cartella)
        Esegui(Path.Combine(Copia, "StampaEsempio.exe"), """" & FileDb & """ 1 1 """ & Cartella & """")
        Dim Pagina2 As List(Of String) = Parole(Path.Combine(Cartella, "03456789012.pdf"), 2)
        ' 1234.5 no longer appears: its boxes hold the field numbers 100 and 11 instead, and the
        ' fiscal code is gone.
        Assert.Contains("100@328,543", Pagina2)
        Assert.Contains("11@354,543", Pagina2)
        Assert.Contains("12@354,568", Pagina2)
        Assert.DoesNotContain("RSSMRA80A01H501U@120,183", Pagina2)
    End Sub

End Class
