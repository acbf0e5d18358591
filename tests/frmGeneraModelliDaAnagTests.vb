Imports System.Reflection

''' <summary>Declarations generated for the recipients checked in the registry (frmGeneraModelliDaAnag).</summary>
Public Class frmGeneraModelliDaAnagTests

    ''' <summary>
    ''' Forme reaches the project's default form instances, so the test can inspect forms that the
    ''' code under test opens on its own, such as frmModello, and not only forms it creates itself.
    ''' </summary>
    Private Shared Function Forme() As DichiarazioniIntento.My.MyProject.MyForms
        Return DichiarazioniIntento.My.MyProject.Forms
    End Function

    ' Company 1 (INTCF as given) with declarations 4 and X; company 2 with 9; the recipients given.
    Private Shared Sub Archivio(Intermediario As String, ParamArray Destinatari() As String)
        ' Company 1 has the same tax code and VAT number. Its declarations are '4' and 'X', and
        ' company 2 owns '9'. With these rows the form proposes number 5, as the second test
        ' checks: '4' is company 1's only numeric number, 'X' is not numeric, and '9' belongs to
        ' another company.
        Esegui("INSERT INTO AB_AZIENDE (CodiceAz, CF, PIVA, Persona, DENOMINAZIONE, INTCF, ABACO) VALUES ('1', '01234567897', '01234567897', 0, 'ALFA SRL', ?, 0)", Intermediario)
        Base.Execute("INSERT INTO AB_MODELLO (CodiceAz, NUMERO) VALUES ('1', '4'), ('1', 'X'), ('2', '9')")
        For Each Riga As String In Destinatari
            ' Each recipient row is in table column order: tax code; VAT number; surname; name;
            ' company name; sex. Split keeps empty fields, so every row here yields six values.
            Dim Campi() As String = Riga.Split(";"c)
            ' The statement gets one "?" per field, so the placeholder count always matches the
            ' number of values passed.
            Esegui("INSERT INTO ANA_DESTINATARI VALUES (" & String.Join(", ", Campi.Select(Function(C) "?")) & ")", Campi)
        Next
        ' The form opens on this company, which is why the first test sees ALFA SRL in the status
        ' bar.
        CodAnaAzienda = "1"
    End Sub

    ''' <summary>
    ''' The rows are a person, a company and company 1 itself. BETA SPA's VAT number is the one the
    ''' anomaly test calls wrong, so its declaration is the flagged one in the generation test.
    ''' </summary>
    Private Shared ReadOnly TreDestinatari As String() = {"RSSMRA80A01H501U;12345678903;ROSSI;MARIO;;M", "09876543217;12345678901;;;BETA SPA;", "01234567897;01234567897;;;ALFA SRL;"}

    Private Shared Function ApriModulo() As frmGeneraModelliDaAnag
        Dim Modulo As New frmGeneraModelliDaAnag
        Modulo.Show()
        ' DoEvents lets the load-time handlers finish filling the grid before the test reads it.
        Application.DoEvents()
        Return Modulo
    End Function

    Private Shared Function Righe(Modulo As frmGeneraModelliDaAnag) As String()
        ' Reads the DESTCF cell of each row the grid currently shows, in display order, so
        ' filtered rows are left out.
        Return Enumerable.Range(0, Modulo.rptcListaAna.RowCount).Select(Function(i) CStr(Modulo.rptcListaAna.GetRow(i).Cells("DESTCF").Value)).ToArray()
    End Function

    Private Shared Function Campo(Numero As String, Nome As String) As Object
        ' Reads one column of company 1's declaration with that number. The forcing test relies on
        ' it yielding Nothing when no such declaration exists.
        Return Valore("SELECT * FROM AB_MODELLO WHERE CodiceAz='1' AND NUMERO=?", Nome, Numero)
    End Function

    <Fact>
    Public Sub Elenco_PerCodiceFiscale_IFiltriTengonoLeRigheCheContengonoIlTesto()
        NuovoArchivio()
        Archivio("", TreDestinatari)
        Dim Modulo As frmGeneraModelliDaAnag = ApriModulo()
        ' Rows come sorted by tax code, not in insertion order, which was RSSMRA…, 0987…, 0123….
        Assert.Equal({"01234567897", "09876543217", "RSSMRA80A01H501U"}, Righe(Modulo))
        Assert.Equal({"ALFA SRL", "ROSSI", "M"}, {Modulo.UiStatusBar.Panels("lblAzienda").Text, Modulo.rptcListaAna.GetRow(2).Cells("DESTCOGNOME").Value, Modulo.rptcListaAna.GetRow(2).Cells("DESTSESSO").Value})
        ' The match ignores case: "spa" finds BETA SPA.
        Modulo.txtFiltro.Text = "spa"
        Assert.Equal({"09876543217"}, Righe(Modulo))
        ' The tax code is searched too.
        Modulo.txtFiltro.Text = "0123"
        Assert.Equal({"01234567897"}, Righe(Modulo))
        ' "1" occurs in all three tax codes, so nothing is hidden.
        Modulo.txtFiltro.Text = "1"
        Assert.Equal(3, Modulo.rptcListaAna.RowCount)
        ' The column filter row keeps only the rows whose cell contains its box's text.
        Modulo.chkAttivaFiltro.Checked = True
        ' The box is picked by its position among the grid's child TextBoxes, so changing the
        ' column layout changes which box this is. "ross" occurs only in ROSSI, not in the tax
        ' code RSSMRA….
        Modulo.rptcListaAna.Controls.OfType(Of TextBox)().ElementAt(2).Text = "ross"
        Assert.Equal({"RSSMRA80A01H501U"}, Righe(Modulo))
        Modulo.chkAttivaFiltro.Checked = False
        ' Turning the filter row off drops its condition and brings back all rows.
        Assert.Equal(3, Modulo.rptcListaAna.RowCount)
        Modulo.Close()
    End Sub

    <Fact>
    Public Sub Genera_UnaDichiarazionePerSpuntato_PoiApreLeDichiarazioniConLAnomalia()
        NuovoArchivio()
        Archivio("", TreDestinatari)
        Dim Modulo As frmGeneraModelliDaAnag = ApriModulo()
        Assert.Equal(5L, Modulo.txtNUMERO.Value)
        ' Rows 1 and 2 in sorted order are BETA SPA (0987…) and ROSSI.
        Spunta(Modulo.rptcListaAna, 1, 2)
        Modulo.cmdModello.PerformClick()
        Assert.Same(Modulo.UiTabPage2, Modulo.tabGenModDaAnag.SelectedTab)
        Assert.Equal("2016", Modulo.lblANNODICHIARAZIONE.Text)
        ' The proposed 5 is overridden. The two ticked recipients get consecutive numbers in grid
        ' order: BETA 7, ROSSI 8.
        Modulo.txtNUMERO.Value = 7
        Modulo.txtDESCRIZIONEMERCE.Text = "merci varie"
        Modulo.optDicRif2.Checked = True
        Modulo.txtIMPFINOACONCORRENZA.Value = 2500
        Modulo.optTIPOPLAFON_2.Checked = True
        Modulo.chkCESSIONIINTRA.Checked = True
        Modulo.txtDATAFIRMA.Text = "15/03/2016"
        Modulo.txtFIRMAST.Text = "M. ROSSI"
        Modulo.optTIPO_IMPEGNO_2.Checked = True
        ' A single Ok answers the only message, whose title must be the form's caption.
        Rispondi(MsgBoxResult.Ok)
        Modulo.cmdGenera.PerformClick()
        Assert.Equal({Modulo.Text}, Titoli)
        Assert.Equal(DialogResult.OK, Modulo.DialogResult)
        ' 4 = the existing '4' and 'X' plus the new 7 and 8. Company 2's '9' falls outside the
        ' CodiceAz filter.
        Assert.Equal(4L, Valore("SELECT COUNT(*) AS N FROM AB_MODELLO WHERE CodiceAz='1'", "N"))
        Assert.Equal({"09876543217", "12345678901", "BETA SPA", "RSSMRA80A01H501U", "ROSSI", "MARIO", "M"},
                     {Campo("7", "DESTCF"), Campo("7", "DESTPIVA"), Campo("7", "DESTDENOMINAZIONE"), Campo("8", "DESTCF"), Campo("8", "DESTCOGNOME"), Campo("8", "DESTNOME"), Campo("8", "DESTSESSO")})
        ' Empty strings come back for the period and commitment date that were never filled in.
        ' The two "2" values follow the option buttons ending in _2.
        Assert.Equal({"merci varie", "15/03/2016", "M. ROSSI", "2", "2", "2016", "", ""},
                     {"DESCRIZIONEMERCE", "DATAFIRMA", "FIRMAST", "TIPO_IMPEGNO", "TIPOPLAFON", "ANNODICHIARAZIONE", "PERIODODA", "DATAIMPEGNO"}.Select(Function(c) CStr(Campo("8", c))))
        ' IMPOPERAZIONE stays 0 because only the up-to-limit amount was entered.
        Assert.Equal({2500.0, 0.0, 2016L}, {Campo("8", "IMPFINOACONCORRENZA"), Campo("8", "IMPOPERAZIONE"), Campo("8", "ANNO")})
        Assert.Equal({True, True, True, False, False, False},
                     {"CESSIONIINTRA", "FIRMA", "ACQUISTI", "IMPEGNO", "ESPORTAZIONI", "INVIATO"}.Select(Function(c) CBool(Campo("8", c))))
        ' Only BETA's declaration carries the anomaly, matching the wrong VAT number in its row.
        Assert.Equal({True, False}, {CBool(Campo("7", "Anomalia")), CBool(Campo("8", "Anomalia"))})

        ' On OK the company details open the declarations; the one flagged shows its anomaly.
        Rispondi(New Action(Of Form)(Sub(F) F.DialogResult = DialogResult.OK),
                 New Action(Of Form)(Sub(F)
                                         ' The second handler acts on the declaration list. It
                                         ' finds the first row whose Anomalia cell is true, here
                                         ' declaration 7.
                                         Dim Griglia = CType(F, frmSceltaModello).rptcListaModelli
                                         Dim Riga As Integer = Enumerable.Range(0, Griglia.RowCount).First(Function(i) CBool(Griglia.GetRow(i).Cells("Anomalia").Value))
                                         ' OnCellDoubleClick is protected, so reflection raises it
                                         ' as a user double-click on column 1 of that row would.
                                         GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Griglia, {New DataGridViewCellEventArgs(1, Riga)})
                                     End Sub))
        Dim Scheda As New frmGestioneModello
        Scheda.Show()
        ' The first handler closes the generation form with OK, which opens the declaration list;
        ' the double-click then opens frmModello.
        Scheda.cmdModAutom.PerformClick()
        Assert.Equal("Generazione automatica modelli da anagrafiche", Titoli(1))
        Assert.True(Forme.frmModello.Visible)
        Assert.Equal("7", Forme.frmModello.txtNUMERO.Text)
        Assert.True(Forme.frmModello.lblAnomalia.Visible)
        Assert.Empty(Imprevisti)
        ' frmModello is a default instance, so it is disposed here rather than left for later
        ' tests.
        Forme.frmModello.Dispose()
    End Sub

    <Fact>
    Public Sub ControllaDati_FermaSulCampo_SenzaPlafondChiedeSeForzare()
        NuovoArchivio()
        ' This time the intermediary is a person's tax code.
        Archivio("RSSMRA80A01H501U", TreDestinatari)
        Dim Modulo As frmGeneraModelliDaAnag = ApriModulo()
        Modulo.cmdModello.PerformClick()
        ' Row 0 in tax-code order is 01234567897, company 1 itself.
        Spunta(Modulo.rptcListaAna, 0)
        Dim Fermati As New List(Of String)
        ' Commitment date, signature date, period from, period to, reference: each row fails one check.
        For Each Caso As String In {";15/03/2016;;;3", "31/02/2016;15/03/2016;;;3", "10/03/2016;;;;3", "10/03/2016;31/02/2016;;;3",
                                    "10/03/2016;15/03/2016;01/01/2015;;3", "10/03/2016;15/03/2016;;31/12/2017;3", "10/03/2016;15/03/2016;31/05/2016;30/05/2016;3",
                                    "10/03/2016;15/03/2016;;;1", "10/03/2016;15/03/2016;;;2", "10/03/2016;15/03/2016;;31/12/2016;3", "10/03/2016;15/03/2016;01/01/2016;;3"}
            Dim Dati As String() = Caso.Split(";"c)
            ' Exactly one of the three reference options ends up checked, taken from the fifth
            ' field.
            Modulo.optDicRif1.Checked = Dati(4) = "1"
            Modulo.optDicRif2.Checked = Dati(4) = "2"
            Modulo.optDicRif3.Checked = Dati(4) = "3"
            Modulo.txtDATAIMPEGNO.Text = Dati(0)
            Modulo.txtDATAFIRMA.Text = Dati(1)
            Modulo.txtPERIODODA.Text = Dati(2)
            Modulo.txtPERIODOA.Text = Dati(3)
            Rispondi(MsgBoxResult.Ok)
            Modulo.cmdGenera.PerformClick()
            ' The control holding focus after the click shows which check stopped the generation.
            Fermati.Add(Modulo.ActiveControl.Name)
        Next
        ' Reading the cases in order: an empty or impossible (31/02) commitment date stops on
        ' txtDATAIMPEGNO, and the same holds for the signature date. A 2015 start or a 2017 end
        ' stops on its own field, and an end one day before the start stops on txtPERIODOA.
        ' Reference 1 needs the operation amount and reference 2 the up-to-limit amount. With
        ' reference 3, a lone end date stops on txtPERIODODA and a lone start date on txtPERIODOA.
        Assert.Equal({"txtDATAIMPEGNO", "txtDATAIMPEGNO", "txtDATAFIRMA", "txtDATAFIRMA", "txtPERIODODA", "txtPERIODOA", "txtPERIODOA",
                      "txtIMPOPERAZIONE", "txtIMPFINOACONCORRENZA", "txtPERIODODA", "txtPERIODOA"}, Fermati)
        Assert.True(Titoli.All(Function(t) t = "Controllo"))
        ' No box of quadro A2: No stops, Yes forces the generation.
        Modulo.txtPERIODOA.Text = "31/12/2016"
        Rispondi(MsgBoxResult.No)
        Modulo.cmdGenera.PerformClick()
        ' Answering No leaves no declaration 5 behind.
        Assert.Null(Campo("5", "ID"))
        Rispondi(MsgBoxResult.Yes, MsgBoxResult.Ok)
        Modulo.cmdGenera.PerformClick()
        ' Dates are stored as the text typed, and the period start is the value left over from the
        ' loop.
        Assert.Equal({"10/03/2016", "01/01/2016", "31/12/2016"}, {Campo("5", "DATAIMPEGNO"), Campo("5", "PERIODODA"), Campo("5", "PERIODOA")})
        Assert.True(CBool(Campo("5", "IMPEGNO")))
        Assert.Equal(DialogResult.OK, Modulo.DialogResult)
        Assert.Empty(Imprevisti)
    End Sub

    <Fact>
    Public Sub ControllaDatiAnomalia_SegnaCodiciMancantiOErrati()
        NuovoArchivio()
        ' Fine; no tax code; numeric code that is no VAT number; wrong tax code; no VAT number; wrong VAT number.
        Archivio("", "RSSMRA80A01H501U;12345678903;ROSSI;MARIO;;M", ";12345678903;;;SENZA CODICE;", "12345678901;12345678903;;;PIVA ERRATA;",
                 "RSSMRA80A01H501X;12345678903;;;CF ERRATO;", "12345678903;;;;SENZA PIVA;", "01234567897;12345678901;;;PIVA ERRATA;")
        ' A recipient whose other fields are null reads them as empty.
        Base.Execute("INSERT INTO ANA_DESTINATARI (DESTCF) VALUES ('09876543217')")
        Dim Modulo As frmGeneraModelliDaAnag = ApriModulo()
        ' Every row is ticked, including the one with the blank tax code.
        Spunta(Modulo.rptcListaAna, Enumerable.Range(0, Modulo.rptcListaAna.RowCount).ToArray())
        Modulo.cmdModello.PerformClick()
        Modulo.txtDATAFIRMA.Text = "15/03/2016"
        Modulo.chkDICIVAPRESENTATA.Checked = True
        Rispondi(MsgBoxResult.Ok)
        Modulo.cmdGenera.PerformClick()
        ' Each declaration is found by its recipient's tax code; the blank one matches DESTCF=''.
        Dim Anomalie = {"RSSMRA80A01H501U", "", "12345678901", "RSSMRA80A01H501X", "12345678903", "01234567897", "09876543217"}.Select(Function(Cf) CBool(Valore("SELECT * FROM AB_MODELLO WHERE DESTCF=?", "Anomalia", Cf)))
        ' Only the first recipient passes. The recipient whose fields were null is flagged too.
        Assert.Equal({False, True, True, True, True, True, True}, Anomalie)
        ' The null VAT number is stored in the declaration as an empty string.
        Assert.Equal("", Valore("SELECT * FROM AB_MODELLO WHERE DESTCF='09876543217'", "DESTPIVA"))
        Assert.Empty(Imprevisti)
    End Sub

End Class
