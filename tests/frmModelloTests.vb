''' <summary>The declaration editor (frmModello) and its About box.</summary>
Public Class frmModelloTests

    ''' <summary>
    ''' The default form instances, which are the ones the code under test opens on its own, as
    ''' opposed to those a test creates with New.
    ''' </summary>
    Private Shared Function Forme() As DichiarazioniIntento.My.MyProject.MyForms
        Return DichiarazioniIntento.My.MyProject.Forms
    End Function

    ' Company 7 (a person with a representative and an intermediary) and three declarations: two of
    ' its own, one of company 8.
    Private Shared Sub UnaAzienda()
        ' Company 7 has numbers '3' and 'A12'; a new declaration must get "4", so the next number
        ' comes from company 7's numeric ones and ignores 'A12' and company 8's '40'.
        Base.Execute("INSERT INTO AB_AZIENDE (CodiceAz, CF, PIVA, Persona, COGNOME, NOME, COMUNENASCITA, PRNASCITA, DATANASCITA, SESSO, TEL, EMAIL, RCF, RCODICECARICA, RCOGNOME, RNOME, RSESSO, RDATANASCITA, RCOMUNENASCITA, RPRNASCITA, RCFSOC, INTCF, ABACO) " &
                     "VALUES ('7', 'RSSMRA80A01H501U', '01234567897', 1, 'ROSSI', 'MARIO', 'ROMA', 'RM', '01/01/1980', 'M', '061234', 'a@b.it', 'BNCMRA80A01H501A', '07', 'BIANCHI', 'MARIA', 'F', '02/02/1960', 'MILANO', 'MI', '01234567897', '01234567897', 0)")
        Base.Execute("INSERT INTO AB_MODELLO (CodiceAz, NUMERO) VALUES ('7', '3'), ('7', 'A12'), ('8', '40')")
        ' The forms read the current company from CodAnaAzienda, so it must be set before any of
        ' them opens.
        CodAnaAzienda = "7"
    End Sub

    ''' <summary>
    ''' ID 0 prepares a new declaration, any other ID loads that row; the data is loaded before the
    ''' form is shown and its queue pumped.
    ''' </summary>
    Private Shared Function Apri(ID As Long) As frmModello
        Dim Modello As New frmModello
        Modello.RichiamaModelloEsistente(ID)
        Modello.Show()
        Application.DoEvents()
        Return Modello
    End Function

    ' Clicks the menu command whose text (without "&") is Testo.
    Private Shared Sub Comando(Modello As frmModello, Testo As String)
        ' Searches only the top-level menus and their direct drop-down items; a text that matches
        ' nothing throws, so a renamed command fails the test instead of being skipped silently.
        For Each Menu As ToolStripMenuItem In Modello.UiCommandBarMenu.Items
            For Each Voce As ToolStripItem In Menu.DropDownItems
                If Voce.Text.Replace("&", "") = Testo Then
                    Voce.PerformClick()
                    Exit Sub
                End If
            Next
        Next
        Throw New ArgumentException(Testo)
    End Sub

    ' Fills a new declaration so that every check passes.
    Private Shared Sub Compila(M As frmModello)
        ' Both dates fall in 2016 with the signature after the commitment, the recipient is a
        ' company with no sex, and one operation box is ticked.
        M.txtDATAIMPEGNO.Text = "10/03/2016"
        M.txtDATAFIRMA.Text = "15/03/2016"
        M.txtDESTCF.Text = "01234567897"
        M.txtDESTPIVA.Text = "01234567897"
        M.txtDESTDENOMINAZIONE.Text = "ACME SPA"
        ' At least one operation box on Quadro A must be ticked; clearing this one makes Salva
        ' stop on that tab.
        M.chkESPORTAZIONI.Checked = True
    End Sub

    ''' <summary>
    ''' Counts company 7's rows: UnaAzienda leaves 2, so 3 means a save inserted exactly one row.
    ''' </summary>
    Private Shared Function Righe() As Long
        Return CLng(Valore("SELECT COUNT(*) AS N FROM AB_MODELLO WHERE CodiceAz='7'", "N"))
    End Function

    <Fact>
    Public Sub Nuova_NumeroSuccessivoDataAnnoEIntestazioneDellAzienda()
        NuovoArchivio()
        UnaAzienda()
        Dim M As frmModello = Apri(0)
        ' The number is 4 (highest numeric number 3 plus one), the ID is 0 until the first save,
        ' and the creation date and year are today's.
        Assert.Equal({"4", "0", Today.ToString("dd/MM/yyyy"), CStr(Today.Year)}, {M.txtNUMERO.Text, M.lblID.Text, M.lblDATACREAZIONEMOD.Text, M.lblANNODICHIARAZIONE.Text})
        Assert.EndsWith(CStr(Today.Year), M.grpTipoModello.Text)
        Assert.Equal({"RSSMRA80A01H501U", "01234567897", "ROSSI MARIO", "01/01/1980", "ROMA", "RM", "M"},
                     {M.lblCF.Text, M.lblPIVA.Text, M.lblDenominazione.Text, M.lblDATANASCITA.Text, M.lblCOMUNENASCITA.Text, M.lblPRNASCITA.Text, M.lblSESSO.Text})
        ' The last value is the status bar panel, which shows the company's name as surname and
        ' first name.
        Assert.Equal({"BNCMRA80A01H501A", "07", "01234567897", "BIANCHI MARIA", "F", "02/02/1960", "MILANO", "MI", "061234", "a@b.it", "01234567897", "ROSSI MARIO"},
                     {M.lblRCF.Text, M.lblRCODICECARICA.Text, M.lblRCFSOC.Text, M.lblRDenominazione.Text, M.lblRSESSO.Text, M.lblRDATANASCITA.Text, M.lblRCOMUNENASCITA.Text, M.lblRPRNASCITA.Text, M.lblTEL.Text, M.lblEMAIL.Text, M.lblINTCF.Text, M.stbPanelLeftAna.Text})
        ' A new declaration starts on purchases, option 3 with a period, plafond type 1 and the
        ' signature box ticked.
        Assert.True(M.optACQUISTI.Checked AndAlso M.optDicRif3.Checked AndAlso M.optTIPOPLAFON_1.Checked AndAlso M.chkFIRMA.Checked)
        ' The default period is the 2016 calendar year whatever today's date is.
        Assert.Equal({"01/01/2016", "31/12/2016"}, {M.txtPERIODODA.Text, M.txtPERIODOA.Text})
        Assert.False(M.lblAnomalia.Visible)
        M.Dispose()
    End Sub

    <Fact>
    Public Sub Apri_RiportaOgniCampoSalvato()
        NuovoArchivio()
        UnaAzienda()
        ' Every column is filled so each control's load is checked; only IMPFINOACONCORRENZA
        ' (5000) is set, with IMPOPERAZIONE 0 and empty period dates.
        Base.Execute("INSERT INTO AB_MODELLO (CodiceAz, NUMERO, ANNO, DATACREAZIONEMOD, IMPEGNO, TIPO_IMPEGNO, DATAIMPEGNO, INTEGRATIVA, PROTOCOLLO1, PROTOCOLLO2, FIRMA, DATAFIRMA, FIRMAST, FIRMASTINT, ACQUISTI, IMPORTAZIONI, DESCRIZIONEMERCE, IMPOPERAZIONE, IMPFINOACONCORRENZA, PERIODODA, PERIODOA, DOGANA, DESTCF, DESTPIVA, DESTCOGNOME, DESTNOME, DESTDENOMINAZIONE, DESTSESSO, TIPOPLAFON, DICIVAPRESENTATA, ESPORTAZIONI, CESSIONIINTRA, CESSIONISANMARINO, OPASSIMILATE, OPSTRAORDINARIE, Anomalia) " &
                     "VALUES ('7', '12', 2016, '2016-03-01 00:00:00', 1, '2', '10/03/2016', 1, '00000000000000123', '000042', 0, '', 'ROSSI', 'STUDIO', 1, 0, 'carburante', 0, 5000, '', '', 0, 'VRDGPP80A01H501X', '01234567897', 'VERDI', 'GIUSEPPE', '', 'F', '2', 0, 1, 0, 1, 0, 0, 1)")
        Dim ID As Long = CLng(Valore("SELECT ID FROM AB_MODELLO WHERE NUMERO='12'", "ID"))
        Dim M As frmModello = Apri(ID)
        Assert.Equal({CStr(ID), "12", "01/03/2016", "10/03/2016", "", "ROSSI", "STUDIO", "00000000000000123", "000042", "carburante"},
                     {M.lblID.Text, M.txtNUMERO.Text, M.lblDATACREAZIONEMOD.Text, M.txtDATAIMPEGNO.Text, M.txtDATAFIRMA.Text, M.txtFIRMAST.Text, M.txtFIRMASTINT.Text, M.txtPROTOCOLLO1.Text, M.txtPROTOCOLLO2.Text, M.txtDESCRIZIONEMERCE.Text})
        ' TIPO_IMPEGNO '2' selects the second commitment option, and with those amounts the form
        ' opens on option 2.
        Assert.True(M.optTIPO_IMPEGNO_2.Checked AndAlso M.chkINTEGRATIVA.Checked AndAlso M.optACQUISTI.Checked AndAlso M.optDicRif2.Checked AndAlso M.optTIPOPLAFON_2.Checked)
        Assert.False(M.chkFIRMA.Checked OrElse M.chkDOGANA.Checked OrElse M.optDicRif3.Checked)
        Assert.Equal(5000D, CDec(M.txtIMPFINOACONCORRENZA.Value))
        ' The stored 5000 is shown as "5.000,00", with a dot for thousands and a comma for
        ' decimals.
        Assert.Equal({"5.000,00", "0,00", "", ""}, {M.txtIMPFINOACONCORRENZA.Text, M.txtIMPOPERAZIONE.Text, M.txtPERIODODA.Text, M.txtPERIODOA.Text})
        ' On option 2 only the "up to" amount can be edited; the single amount and the period are
        ' locked.
        Assert.True(M.txtIMPFINOACONCORRENZA.Enabled AndAlso Not M.txtIMPOPERAZIONE.Enabled AndAlso Not M.txtPERIODODA.Enabled)
        Assert.Equal({"VRDGPP80A01H501X", "01234567897", "VERDI", "GIUSEPPE", "", "F"},
                     {M.txtDESTCF.Text, M.txtDESTPIVA.Text, M.txtDESTCOGNOME.Text, M.txtDESTNOME.Text, M.txtDESTDENOMINAZIONE.Text, CStr(M.cmbDESTSESSO.SelectedValue)})
        Assert.Equal({False, True, False, True, False, False},
                     {M.chkDICIVAPRESENTATA.Checked, M.chkESPORTAZIONI.Checked, M.chkCESSIONIINTRA.Checked, M.chkCESSIONISANMARINO.Checked, M.chkOPASSIMILATE.Checked, M.chkOPSTRAORDINARIE.Checked})
        ' A stored Anomalia of 1 makes the warning label visible.
        Assert.True(M.lblAnomalia.Visible)
        M.Dispose()
    End Sub

    <Fact>
    Public Sub Salva_CodiceErratoForzatoSegnaLAnomaliaERegistraIlDestinatario()
        NuovoArchivio()
        UnaAzienda()
        Dim M As frmModello = Apri(0)
        Compila(M)
        ' This tax code fails the form's check; the Yes answered below saves it anyway and marks
        ' the declaration with Anomalia.
        M.txtDESTCF.Text = "VRDGPP80A01H501X"
        M.txtDESTDENOMINAZIONE.Text = ""
        M.txtDESTCOGNOME.Text = "VERDI"
        M.txtDESTNOME.Text = "GIUSEPPE"
        M.cmbDESTSESSO.SelectedValue = "M"
        Rispondi(MsgBoxResult.Yes)
        Comando(M, "Salva")
        ' The new row gets number 4, and the form shows the ID it was given.
        Dim ID As Object = Valore("SELECT ID FROM AB_MODELLO WHERE NUMERO='4'", "ID")
        Assert.Equal(CStr(ID), M.lblID.Text)
        Assert.True(M.lblAnomalia.Visible)
        For Each Campo In {"Anomalia", "ACQUISTI", "IMPEGNO", "FIRMA", "ESPORTAZIONI"}
            Assert.True(CBool(Valore("SELECT * FROM AB_MODELLO WHERE ID=?", Campo, ID)), Campo)
        Next
        ' Text columns keep the typed text, ANNO comes back as a Long, an unused protocol is
        ' stored as an empty string rather than Null, and the creation date equals today.
        Dim Attesi As New Dictionary(Of String, Object) From {{"CodiceAz", "7"}, {"ANNO", 2016L}, {"DATAIMPEGNO", "10/03/2016"}, {"DATAFIRMA", "15/03/2016"}, {"TIPO_IMPEGNO", "1"}, {"PERIODODA", "01/01/2016"}, {"PERIODOA", "31/12/2016"},
            {"DESTCF", "VRDGPP80A01H501X"}, {"DESTCOGNOME", "VERDI"}, {"DESTSESSO", "M"}, {"TIPOPLAFON", "1"}, {"PROTOCOLLO1", ""}, {"DATACREAZIONEMOD", Today}}
        For Each Coppia In Attesi
            Assert.Equal(Coppia.Value, Valore("SELECT * FROM AB_MODELLO WHERE ID=?", Coppia.Key, ID))
        Next
        ' The save also writes the recipient to ANA_DESTINATARI under its tax code.
        Assert.Equal({"01234567897", "VERDI", "GIUSEPPE", "M"}, {"DESTPIVA", "DESTCOGNOME", "DESTNOME", "DESTSESSO"}.Select(Function(C) Valore("SELECT * FROM ANA_DESTINATARI WHERE DESTCF='VRDGPP80A01H501X'", C)))

        ' A second save (here through Stampa, which then stops at the licence) rewrites the same row.
        M.txtFIRMAST.Text = "MARIO ROSSI"
        ' Printing saves first and asks the same question again; the two "Controllo" titles are
        ' the two forced-save prompts, and the count staying at 3 proves the second save updated
        ' the row instead of inserting one.
        Rispondi(MsgBoxResult.Yes)
        Comando(M, "Stampa Dichiarazione d'Intento")
        Assert.Equal({"Controllo", "Controllo"}, Titoli)
        Assert.Equal(3L, Righe())
        Assert.Equal("MARIO ROSSI", Valore("SELECT FIRMAST FROM AB_MODELLO WHERE ID=?", "FIRMAST", ID))
        ' After stopping at the licence the form must be usable again.
        Assert.True(M.Enabled)
        Assert.Empty(Imprevisti)
        M.Dispose()
    End Sub

    ' Presses Salva from another tab and checks that it stopped on Scheda with Campo focused.
    Private Shared Sub Ferma(M As frmModello, Scheda As TabPage, Campo As Control, Optional Risposta As MsgBoxResult = MsgBoxResult.Ok)
        ' Starts from a tab other than the expected one (Dati when Quadro A is expected), so the
        ' assertion proves that Salva switched tabs itself.
        M.tabModello.SelectedTab = If(Scheda Is M.UiTabPageQuadroA, M.UiTabPageDati, M.UiTabPageQuadroA)
        Rispondi(Risposta)
        Comando(M, "Salva")
        Assert.Same(Scheda, M.tabModello.SelectedTab)
        If Campo IsNot Nothing Then Assert.True(Campo.Focused, Campo.Name)
        ' A stopped save writes nothing, so company 7 still has its 2 rows.
        Assert.Equal(2L, Righe())
    End Sub

    <Fact>
    Public Sub Salva_UnaSocietaSenzaSessoPassaDallAnagraficaAllaGenerazioneAutomatica()
        NuovoArchivio()
        UnaAzienda()
        Dim M As frmModello = Apri(0)
        Compila(M)
        Comando(M, "Salva")
        M.Dispose()
        ' A company recipient is stored with an empty sex, not Null.
        Assert.Equal("", Valore("SELECT * FROM ANA_DESTINATARI WHERE DESTCF='01234567897'", "DESTSESSO"))
        Dim Genera As New frmGeneraModelliDaAnag
        Genera.Show()
        Application.DoEvents()
        ' Ticks the first recipient, the one just saved; the generated declaration gets number 5
        ' because 4 was taken by the save above.
        Spunta(Genera.rptcListaAna, 0)
        Genera.cmdModello.PerformClick()
        Genera.txtDATAIMPEGNO.Text = "10/03/2016"
        Genera.txtDATAFIRMA.Text = "15/03/2016"
        Genera.chkESPORTAZIONI.Checked = True
        Rispondi(MsgBoxResult.Ok)
        Genera.cmdGenera.PerformClick()
        ' The generated row copies the recipient with its empty sex, and the only title recorded
        ' is the generator's own message, answered Ok.
        Assert.Equal({"ACME SPA", ""}, {"DESTDENOMINAZIONE", "DESTSESSO"}.Select(Function(C) Valore("SELECT * FROM AB_MODELLO WHERE NUMERO='5'", C)))
        Assert.Equal({Genera.Text}, Titoli)
        Assert.Empty(Imprevisti)
    End Sub

    <Fact>
    Public Sub Salva_OgniControlloFermaSulSuoCampoESullaSuaScheda()
        NuovoArchivio()
        UnaAzienda()
        Dim M As frmModello = Apri(0)
        Compila(M)
        ' Each block breaks one field, expects Salva to stop there, then restores a valid value so
        ' the next check is reached.
        M.txtDATAIMPEGNO.Text = ""
        Ferma(M, M.UiTabPageDati, M.txtDATAIMPEGNO)
        M.txtDATAIMPEGNO.Text = "10/03/2016"
        M.txtDATAFIRMA.Text = ""
        Ferma(M, M.UiTabPageDati, M.txtDATAFIRMA)
        M.txtDATAFIRMA.Text = "15/03/2016"
        M.txtDESTCF.Text = ""
        Ferma(M, M.UiTabPageDichiarazione, M.txtDESTCF)
        M.txtDESTCF.Text = "01234567897"
        ' A start date in 2015 lies outside the declaration year.
        M.txtPERIODODA.Text = "01/06/2015"
        Ferma(M, M.UiTabPageDichiarazione, M.txtPERIODODA)
        M.txtPERIODODA.Text = "01/06/2016"
        ' An end date before the start date must be rejected.
        M.txtPERIODOA.Text = "01/02/2016"
        Ferma(M, M.UiTabPageDichiarazione, M.txtPERIODOA)
        M.txtPERIODOA.Text = "31/12/2016"
        M.chkINTEGRATIVA.Checked = True
        ' Protocols are checked only for a supplementary declaration, and the short values fail;
        ' the 17-digit value fixes the first one.
        M.txtPROTOCOLLO1.Text = "123"
        Ferma(M, M.UiTabPageDichiarazione, M.txtPROTOCOLLO1)
        M.txtPROTOCOLLO1.Text = "00000000000000123"
        M.txtPROTOCOLLO2.Text = "42"
        Ferma(M, M.UiTabPageDichiarazione, M.txtPROTOCOLLO2)
        M.chkINTEGRATIVA.Checked = False
        ' Option 1 with an amount of zero stops on the amount field.
        M.optDicRif1.Checked = True
        Ferma(M, M.UiTabPageDichiarazione, M.txtIMPOPERAZIONE)
        M.txtIMPOPERAZIONE.Value = 100
        M.chkESPORTAZIONI.Checked = False
        ' With no operation box ticked the stop is on Quadro A, answered No, and no single field
        ' is checked for focus.
        Ferma(M, M.UiTabPageQuadroA, Nothing, MsgBoxResult.No)
        ' Nine stops were made, each recording one message title.
        Assert.Equal(9, Titoli.Count)
        Assert.Empty(Imprevisti)
        M.Dispose()
    End Sub

    <Fact>
    Public Sub Regole_DoganaImportazioniOpzioniProtocolliEDestinatario()
        NuovoArchivio()
        UnaAzienda()
        Base.Execute("INSERT INTO ANA_DESTINATARI (DESTCF, DESTPIVA, DESTCOGNOME, DESTNOME, DESTDENOMINAZIONE, DESTSESSO) VALUES ('VRDGPP80A01H501X', '01234567897', 'VERDI', 'GIUSEPPE', '', 'M')")
        Dim M As frmModello = Apri(0)
        M.tabModello.TabPages("UiTabPageDichiarazione").Selected = True
        M.txtDESTCF.Text = "X"
        M.txtDESTDENOMINAZIONE.Text = "Y"
        M.cmbDESTSESSO.SelectedValue = "M"
        ' Ticking customs clears the typed recipient and locks the recipient fields and the search
        ' button; unticking unlocks them.
        M.chkDOGANA.Checked = True
        Assert.Equal("", M.txtDESTCF.Text & M.txtDESTDENOMINAZIONE.Text & CStr(M.cmbDESTSESSO.SelectedValue))
        Assert.False(M.txtDESTCF.Enabled OrElse M.txtDESTNOME.Enabled OrElse M.cmbDESTSESSO.Enabled OrElse M.cmdHelp.Enabled)
        M.chkDOGANA.Checked = False
        Assert.True(M.txtDESTCF.Enabled AndAlso M.cmdHelp.Enabled)

        ' Imports force customs and option 1, disable option 3 and empty the period; going back to
        ' purchases re-enables option 3 and unticks customs.
        M.optIMPORTAZIONI.Checked = True
        Assert.True(M.chkDOGANA.Checked AndAlso M.optDicRif1.Checked AndAlso M.txtIMPOPERAZIONE.Enabled)
        Assert.False(M.optDicRif3.Enabled OrElse M.txtPERIODODA.Enabled)
        Assert.Equal("", M.txtPERIODODA.Text & M.txtPERIODOA.Text)
        M.optACQUISTI.Checked = True
        Assert.True(M.optDicRif3.Enabled AndAlso Not M.chkDOGANA.Checked)

        M.txtIMPOPERAZIONE.Value = 100
        ' Moving from option 1 to 2 zeroes the single amount (100 becomes 0), and moving to 3
        ' zeroes the "up to" amount (200 becomes 0) and refills the 2016 period.
        M.optDicRif2.Checked = True
        Assert.True(M.txtIMPFINOACONCORRENZA.Enabled AndAlso Not M.txtIMPOPERAZIONE.Enabled)
        Assert.Equal(0D, CDec(M.txtIMPOPERAZIONE.Value))
        M.txtIMPFINOACONCORRENZA.Value = 200
        M.optDicRif3.Checked = True
        Assert.True(M.txtPERIODODA.Enabled AndAlso M.txtPERIODOA.Enabled AndAlso Not M.txtIMPFINOACONCORRENZA.Enabled)
        Assert.Equal(0D, CDec(M.txtIMPFINOACONCORRENZA.Value))
        Assert.Equal({"01/01/2016", "31/12/2016"}, {M.txtPERIODODA.Text, M.txtPERIODOA.Text})

        ' Padding happens when focus leaves each box: "123" becomes 17 digits and "42" becomes 6,
        ' both with leading zeros.
        M.txtPROTOCOLLO1.Focus()
        M.txtPROTOCOLLO1.Text = "123"
        M.txtPROTOCOLLO2.Focus()
        M.txtPROTOCOLLO2.Text = "42"
        M.txtDESCRIZIONEMERCE.Focus()
        Assert.Equal({"00000000000000123", "000042"}, {M.txtPROTOCOLLO1.Text, M.txtPROTOCOLLO2.Text})

        ' Leaving the tax code box with a code known in ANA_DESTINATARI fills the recipient from
        ' it and overwrites the typed company name "Y" with the stored empty one.
        M.txtDESTCF.Focus()
        M.txtDESTCF.Text = "VRDGPP80A01H501X"
        M.txtDESTDENOMINAZIONE.Text = "Y"
        M.txtDESTPIVA.Focus()
        Assert.Equal({"01234567897", "VERDI", "GIUSEPPE", "", "M"}, {M.txtDESTPIVA.Text, M.txtDESTCOGNOME.Text, M.txtDESTNOME.Text, M.txtDESTDENOMINAZIONE.Text, CStr(M.cmbDESTSESSO.SelectedValue)})

        ' Ticking and unticking customs empties the recipient, so the search below fills it from
        ' nothing.
        M.chkDOGANA.Checked = True
        M.chkDOGANA.Checked = False
        ' The search dialog is answered by pressing its Ok, which returns the only recipient in
        ' the register.
        Rispondi(New Action(Of Form)(Sub(F) CType(F, frmRicerca).cmdOk.PerformClick()))
        M.cmdHelp.PerformClick()
        Assert.Equal({"VRDGPP80A01H501X", "VERDI", "M"}, {M.txtDESTCF.Text, M.txtDESTCOGNOME.Text, CStr(M.cmbDESTSESSO.SelectedValue)})
        Assert.True(TutteDate)
        Assert.Empty(Imprevisti)
        M.Dispose()
    End Sub

    <Fact>
    Public Sub Elimina_DopoLaConfermaTogliLaDichiarazioneETornaAllAzienda()
        NuovoArchivio()
        UnaAzienda()
        ' Opens company 7's declaration number 3; answering No to the first delete must leave both
        ' rows.
        Dim ID As Long = CLng(Valore("SELECT ID FROM AB_MODELLO WHERE NUMERO='3'", "ID"))
        Dim M As frmModello = Apri(ID)
        Rispondi(MsgBoxResult.No)
        Comando(M, "Elimina dichiarazione")
        Assert.Equal(2L, Righe())
        Rispondi(MsgBoxResult.Yes)
        Comando(M, "Elimina dichiarazione")
        Assert.Null(Valore("SELECT ID FROM AB_MODELLO WHERE ID=?", "ID", ID))
        Assert.Equal(1L, Righe())
        ' After the delete the editor is disposed and the company card reopens, showing the
        ' company's tax code.
        Assert.True(M.IsDisposed)
        Assert.True(Forme.frmGestioneModello.Visible)
        Assert.Equal("RSSMRA80A01H501U", Forme.frmGestioneModello.txtCF.Text)
        Assert.Empty(Imprevisti)
        Forme.frmGestioneModello.Dispose()
    End Sub

    <Fact>
    Public Sub CambiaDichiarazione_ChiedeSeSalvare_InviaFileApreIlTelematico()
        NuovoArchivio()
        UnaAzienda()
        Dim M As frmModello = Apri(0)
        ' Cancel keeps the editor; Yes tries to save the still-empty declaration, the check stops
        ' it with a "Controllo" message answered Ok, and the editor stays open.
        Rispondi(MsgBoxResult.Cancel)
        Comando(M, "Torna alla scelta modelli.")
        Rispondi(MsgBoxResult.Yes, MsgBoxResult.Ok)
        Comando(M, "Torna alla scelta modelli.")
        Assert.True(M.Visible AndAlso Not M.IsDisposed)
        Assert.False(Forme.frmGestioneModello.Visible)
        Compila(M)
        ' No discards the filled-in data: the editor closes, nothing is inserted and the company
        ' card returns.
        Rispondi(MsgBoxResult.No)
        Comando(M, "Torna alla scelta modelli.")
        Assert.True(M.IsDisposed)
        Assert.Equal(2L, Righe())
        Assert.True(Forme.frmGestioneModello.Visible)
        Forme.frmGestioneModello.Dispose()

        M = Apri(0)
        Compila(M)
        ' Sending the file saves first when answered Yes (count 3), then opens the transmission
        ' form instead of the company card.
        Rispondi(MsgBoxResult.Yes)
        Comando(M, "Invia file")
        Assert.True(M.IsDisposed)
        Assert.Equal(3L, Righe())
        Assert.True(Forme.frmInvioTelematico.Visible)
        Assert.False(Forme.frmGestioneModello.Visible)
        Assert.Equal({"Dichiarazione d'Intento 2016", "Dichiarazione d'Intento 2016", "Controllo", "Dichiarazione d'Intento 2016", "Dichiarazione d'Intento 2016"}, Titoli)
        Assert.Empty(Imprevisti)
        Forme.frmInvioTelematico.Dispose()
    End Sub

    <Fact>
    Public Sub Informazioni_MostraTitoloVersioneECopyright()
        NuovoArchivio()
        UnaAzienda()
        Dim M As frmModello = Apri(0)
        Dim Testi As String() = Nothing
        ' The About box is modal and closed by its OK, so its texts are captured inside the
        ' callback before it goes away.
        Rispondi(New Action(Of Form)(Sub(F)
                                         Dim A = CType(F, frmAbout)
                                         Testi = {A.Text, A.lblTitolo.Text, A.lblVersione.Text, A.lblCopyright.Text}
                                         A.cmdOK.PerformClick()
                                     End Sub))
        Comando(M, "Informazioni su...")
        ' The window title and version line are built from the assembly's name and version.
        Assert.Equal({"Informazioni su " & GetType(frmAbout).Assembly.GetName().Name, "Dichiarazioni d'intento 2016", "Versione " & GetType(frmAbout).Assembly.GetName().Version.ToString(), "Copyright © 2016"}, Testi)
        Assert.True(M.Visible)
        Assert.Empty(Imprevisti)
        M.Dispose()
    End Sub

End Class
