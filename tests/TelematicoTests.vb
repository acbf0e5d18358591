Imports System.IO

''' <summary>The telematic file: creating it (frmInvioTelematico) and importing it (frmImportaFile).</summary>
Public Class TelematicoTests

    ' Two companies, each with an unsent declaration; every field holds a value, the flags are all
    ' set in the first declaration and all clear in the second.
    Private Shared Sub DueDichiarazioni()
        ' The rows are inserted without a column list, so they follow the column order of
        ' data/schema.sql.
        Base.Execute("INSERT INTO AB_AZIENDE VALUES ('1', '01234567897', '01234567897', 0, 'BIANCHI', 'LUCA', 'ALFA SRL', 'TORINO', 'TO', '02/02/1970', 'M', '011123456', 'alfa@example.it', 'RSSMRA80A01H501U', '1', 'ROSSI', 'MARIO', 'M', '01/01/1980', 'ROMA', 'RM', '12345678903', 'VRDLGU70B02F205X', 1)")
        Base.Execute("INSERT INTO AB_AZIENDE VALUES ('2', 'BNCNNA75C41F205Z', '09876543210', 1, 'BIANCHI', 'ANNA', 'ANNA BIANCHI', 'MILANO', 'MI', '01/03/1975', 'F', '02765432', 'anna@example.it', 'NRELSU60D45L219K', '2', 'NERI', 'ELISA', 'F', '05/04/1960', 'TORINO', 'TO', '', 'VRDLGU70B02F205X', 0)")
        ' Declaration IDs 1 and 2 are given explicitly because later tests select and update them
        ' by ID.
        Base.Execute("INSERT INTO AB_MODELLO VALUES (1, '1', '7', 2016, '2016-05-13', 1, '1', '14/05/2016', 0, 1, '16051312345678901', '000001', 1, '15/05/2016', 'MARIO ROSSI', 'LUIGI VERDI', 1, 1, '2016', 'materie prime', 1234.56, 0.01, '01/01/2016', '31/12/2016', 1, '09876543210', '09876543210', 'GIALLI', 'PAOLO', 'BETA SPA', 'M', '1', 1, 1, 1, 1, 1, 1, 1)")
        Base.Execute("INSERT INTO AB_MODELLO VALUES (2, '2', '8', 2016, '2016-06-01', 0, '2', '', 0, 0, '', '', 0, '', '', '', 0, 0, '2016', 'servizi', 99999999.99, 500, '', '', 0, 'GLLPLA70A01F205Y', '', 'GIALLI', 'PAOLA', '', 'F', '2', 0, 0, 0, 0, 0, 0, 0)")
    End Sub

    ' Every row of the query in the database FileDb, as "field=value".
    Private Shared Function Righe(FileDb As String, Sql As String) As List(Of String)
        Dim Valori As New List(Of String)
        ' SQLite is opened directly rather than through Base, so a database other than the open
        ' archive can be read.
        Using Cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & FileDb), Cmd As Mono.Data.Sqlite.SqliteCommand = Cn.CreateCommand()
            Cn.Open()
            Cmd.CommandText = Sql
            Using R = Cmd.ExecuteReader()
                While R.Read()
                    For i As Integer = 0 To R.FieldCount - 1
                        ' Invariant culture keeps decimals and dates the same text on any machine,
                        ' and fields stay in column order so two lists compare column by column.
                        Valori.Add(R.GetName(i) & "=" & Convert.ToString(R(i), Globalization.CultureInfo.InvariantCulture))
                    Next
                End While
            End Using
        End Using
        Return Valori
    End Function

    <Fact>
    Public Sub CreaFile_ScriveLeDichiarazioniSpuntateELeSegnaInviate()
        Dim FileDb As String = NuovoArchivio()
        DueDichiarazioni()
        Dim Percorso As String = Path.Combine(Path.GetDirectoryName(FileDb), "invio.txt")
        Dim Invio As New frmInvioTelematico
        Invio.Show()
        ' DoEvents lets the form finish loading its list before the row count is read.
        Application.DoEvents()
        Assert.Equal(2, Invio.rptcLista.RowCount)
        ' With nothing ticked, Create answers with one message and writes no file.
        Rispondi(MsgBoxResult.Ok)
        Invio.cmdCreaFile.PerformClick()
        Assert.False(File.Exists(Percorso))
        Spunta(Invio.rptcLista, 0, 1)
        ' The file dialog gets the path first, then the closing message gets Ok.
        Rispondi(Scegli(Percorso), MsgBoxResult.Ok)
        Invio.cmdCreaFile.PerformClick()
        Dim Testo As String = File.ReadAllText(Percorso)
        Assert.EndsWith(vbCrLf, Testo)
        ' The final CRLF is cut before splitting, so no empty record is left at the end.
        Dim Record() As String = Split(Testo.Substring(0, Testo.Length - 2), vbCrLf)
        ' One A record, one B per ticked declaration, one Z record.
        Assert.Equal({"A", "B", "B", "Z"}, Record.Select(Function(R) Left(R, 1)))
        Assert.All(Record, Sub(R) Assert.Equal(LunghezzaRecord, R.Length))
        ' Characters 2 to 17 of the first B record hold the company code padded with spaces.
        Assert.Equal("01234567897", Mid(Record(1), 2, 16).Trim())
        ' Characters 7 to 15 of the Z record count the B records, zero-padded to nine digits.
        Assert.Equal("000000002", Mid(Record(3), 7, 9))
        ' SQLite returns COUNT as a Long, hence 2L.
        Assert.Equal(2L, Valore("SELECT COUNT(*) AS N FROM AB_MODELLO WHERE INVIATO = 1", "N"))
        ' Declarations marked sent leave the list.
        Assert.Equal(0, Invio.rptcLista.RowCount)
        Assert.Empty(Imprevisti)
        Invio.Close()
        ' Closing the form shows the default frmInputAzienda instance, disposed here so that it
        ' does not stay open into other tests.
        Assert.True(DichiarazioniIntento.My.MyProject.Forms.frmInputAzienda.Visible)
        DichiarazioniIntento.My.MyProject.Forms.frmInputAzienda.Dispose()
    End Sub

    <Fact>
    Public Sub CreaFile_UnaDescrizioneSuDueRigheStaInUnSoloRecord()
        Dim FileDb As String = NuovoArchivio()
        DueDichiarazioni()
        ' A CRLF inside the description must not split the record.
        Esegui("UPDATE AB_MODELLO SET DESCRIZIONEMERCE = ? WHERE ID = 1", "materie" & vbCrLf & "prime")
        Dim Percorso As String = Path.Combine(Path.GetDirectoryName(FileDb), "invio.txt")
        ScriviFileTelematico(Percorso, New List(Of Long) From {1})
        Dim Record() As String = Split(File.ReadAllText(Percorso).TrimEnd(), vbCrLf)
        ' Three records (A, B, Z) and a full-length B show the line break stayed inside one field;
        ' reading back gives it as a space.
        Assert.Equal(3, Record.Length)
        Assert.Equal(LunghezzaRecord, Record(1).Length)
        Assert.Equal("materie prime", LeggiFileTelematico(Percorso, "").Single()("DESCRIZIONEMERCE"))
    End Sub

    <Fact>
    Public Sub ImportaFile_RestituisceAziendeEDichiarazioniConTuttiICampi()
        Dim Prima As String = NuovoArchivio()
        DueDichiarazioni()
        ' The declarations are marked sent so that the source rows match the imported ones, which
        ' are compared field by field.
        Base.Execute("UPDATE AB_MODELLO SET INVIATO = 1")
        Dim DueAziende As String = Path.Combine(Path.GetDirectoryName(Prima), "invio.txt")
        ScriviFileTelematico(DueAziende, New List(Of Long) From {1, 2})
        ' The second declaration moved to the first company, in a file of its own.
        Base.Execute("UPDATE AB_MODELLO SET CodiceAz = '1' WHERE ID = 2")
        Dim Seconda As String = Path.Combine(Path.GetDirectoryName(Prima), "seconda.txt")
        ScriviFileTelematico(Seconda, New List(Of Long) From {2})
        Dim Dopo As String = NuovoArchivio()
        Dim Importa As New frmImportaFile
        Importa.Show()
        ' Unregistered, the second company of the first file is refused by the licence check.
        Rispondi(Scegli(DueAziende), MsgBoxResult.Ok, MsgBoxResult.Ok)
        Importa.cmdImporta.PerformClick()
        ' Titles in order: the file dialog, the demo-version refusal, then the form's own message.
        Assert.Equal({"Apri file telematico", "Versione dimostrativa", Importa.Text}, Titoli)
        Assert.Equal(1L, Valore("SELECT COUNT(*) AS N FROM AB_AZIENDE", "N"))
        ' The first company is found again by its fiscal code and gets the second declaration.
        Rispondi(Scegli(Seconda), MsgBoxResult.Ok)
        Importa.cmdImporta.PerformClick()
        For Each Sql As String In {"SELECT * FROM AB_AZIENDE WHERE CodiceAz = '1'", "SELECT * FROM AB_MODELLO ORDER BY ID"}
            ' Prima is read straight from its file even though Dopo is now the open archive.
            Assert.Equal(Righe(Prima, Sql), Righe(Dopo, Sql))
        Next
        Assert.Equal(1L, Valore("SELECT COUNT(*) AS N FROM AB_AZIENDE", "N"))
        Assert.Empty(Imprevisti)
        Importa.Dispose()
    End Sub

    <Fact>
    Public Sub ImportaFile_UnFileDiversoVieneRifiutatoSenzaAggiungereNulla()
        Dim FileDb As String = NuovoArchivio()
        DueDichiarazioni()
        Dim Cartella As String = Path.GetDirectoryName(FileDb)
        ScriviFileTelematico(Path.Combine(Cartella, "buono.txt"), New List(Of Long) From {1, 2})
        Dim Buono() As String = File.ReadAllLines(Path.Combine(Cartella, "buono.txt"))
        ' Inizio counts from 1, so Inizio - 1 is the string index of the amount's first character.
        Dim Importo = Tracciato.First(Function(C) C.Campo = "IMPOPERAZIONE")
        ' Three bad inputs: text not in the record layout, a letter in the amount, and a file
        ' missing one B record while its Z record still counts two.
        Dim Guasti As New List(Of String) From {
            "CF;COGNOME;NOME" & vbCrLf & "RSSMRA80A01H501U;ROSSI;MARIO" & vbCrLf,
            String.Join(vbCrLf, Buono(0), Buono(1), Buono(2).Remove(Importo.Inizio - 1, 1).Insert(Importo.Inizio - 1, "X"), Buono(3)) & vbCrLf,
            String.Join(vbCrLf, Buono(0), Buono(1), Buono(3)) & vbCrLf}
        ' The empty archive is opened after the good file is written, so the rejects must leave it
        ' empty.
        NuovoArchivio()
        Dim Importa As New frmImportaFile
        Importa.Show()
        For i As Integer = 0 To Guasti.Count - 1
            Dim Percorso As String = Path.Combine(Cartella, "guasto" & i & ".txt")
            File.WriteAllText(Percorso, Guasti(i))
            Rispondi(Scegli(Percorso), MsgBoxResult.Ok)
            Importa.cmdImporta.PerformClick()
        Next
        ' Each attempt shows only the file dialog and one message titled like the form.
        Assert.Equal(Enumerable.Repeat({"Apri file telematico", Importa.Text}, 3).SelectMany(Function(T) T), Titoli)
        Assert.Equal(0L, Valore("SELECT COUNT(*) AS N FROM AB_AZIENDE", "N"))
        Assert.Equal(0L, Valore("SELECT COUNT(*) AS N FROM AB_MODELLO", "N"))
        Assert.Empty(Imprevisti)
        Importa.Dispose()
    End Sub

End Class
