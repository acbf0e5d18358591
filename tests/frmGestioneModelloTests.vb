Imports System.Reflection

''' <summary>The company details (frmGestioneModello) and the checks of fiscal codes and VAT numbers.</summary>
Public Class frmGestioneModelloTests

    Private Shared Function Forme() As DichiarazioniIntento.My.MyProject.MyForms
        Return DichiarazioniIntento.My.MyProject.Forms
    End Function

    Private Shared Sub UnaAzienda()
        ' Company 7 is a person (Persona 1) with a legal representative, whose role code is '07'.
        Base.Execute("INSERT INTO AB_AZIENDE (CodiceAz, CF, PIVA, Persona, COGNOME, NOME, COMUNENASCITA, PRNASCITA, DATANASCITA, SESSO, TEL, EMAIL, RCF, RCODICECARICA, RCOGNOME, RNOME, RSESSO, RDATANASCITA, RCOMUNENASCITA, RPRNASCITA, RCFSOC, INTCF, ABACO) " &
                     "VALUES ('7', 'RSSMRA80A01H501U', '01234567897', 1, 'ROSSI', 'MARIO', 'ROMA', 'RM', '01/01/1980', 'M', '061234', 'a@b.it', 'BNCMRA80A01H501A', '07', 'BIANCHI', 'MARIA', 'F', '02/02/1960', 'MILANO', 'MI', '01234567897', '01234567897', 0)")
    End Sub

    Private Shared Function ControllaDati(Scheda As frmGestioneModello) As Boolean
        ' ControllaDati is non-public, so reflection calls it. Its Boolean result says whether
        ' saving may go on.
        Return CBool(GetType(frmGestioneModello).GetMethod("ControllaDati", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Scheda, Nothing))
    End Function

    <Fact>
    Public Sub NuovaAzienda_SchedaVuotaESecondaAziendaRifiutataDallaLicenza()
        NuovoArchivio()
        Dim Elenco As New frmInputAzienda
        Elenco.Show()
        ' With no companies yet, creating one opens a blank sheet and leaves CodAnaAzienda empty.
        Elenco.cmdCreaNuova.PerformClick()
        Dim Scheda As frmGestioneModello = Forme.frmGestioneModello
        Assert.True(Scheda.Visible)
        Assert.Equal("", CodAnaAzienda)
        Assert.Equal("", Scheda.txtCF.Text & Scheda.txtDENOMINAZIONE.Text & Scheda.txtDATANASCITA.Text)
        Scheda.Dispose()
        UnaAzienda()
        Elenco = New frmInputAzienda
        Elenco.Show()
        Rispondi(MsgBoxResult.Ok)
        ' Once one company exists, a second is refused with the "Versione dimostrativa" message,
        ' and the list stays open.
        Elenco.cmdCreaNuova.PerformClick()
        Assert.Equal({"Versione dimostrativa"}, Titoli)
        Assert.False(Elenco.IsDisposed)
        Elenco.Close()
    End Sub

    <Fact>
    Public Sub Apri_RiportaTuttiICampiELaCarica()
        NuovoArchivio()
        UnaAzienda()
        CodAnaAzienda = "7"
        Dim Scheda As New frmGestioneModello
        Scheda.Show()
        ' Persona 1 enables the surname fields and disables the company name.
        Assert.True(Scheda.optPersona1.Checked AndAlso Scheda.txtCOGNOME.Enabled AndAlso Not Scheda.txtDENOMINAZIONE.Enabled)
        Assert.Equal({"RSSMRA80A01H501U", "01234567897", "ROSSI", "MARIO", "ROMA", "RM", "01/01/1980", "M", "061234", "a@b.it"},
                     {Scheda.txtCF.Text, Scheda.txtPIVA.Text, Scheda.txtCOGNOME.Text, Scheda.txtNOME.Text, Scheda.txtCOMUNENASCITA.Text, Scheda.txtPRNASCITA.Text, Scheda.txtDATANASCITA.Text, Scheda.cmbSESSO.Text, Scheda.txtTEL.Text, Scheda.txtEMAIL.Text})
        Assert.Equal({"BNCMRA80A01H501A", "BIANCHI", "MARIA", "F", "02/02/1960", "MILANO", "MI", "01234567897", "01234567897"},
                     {Scheda.txtRCF.Text, Scheda.txtRCOGNOME.Text, Scheda.txtRNOME.Text, Scheda.cmbRSESSO.Text, Scheda.txtRDATANASCITA.Text, Scheda.txtRCOMUNENASCITA.Text, Scheda.txtRPRNASCITA.Text, Scheda.txtRCFSOC.Text, Scheda.txtINTCF.Text})
        ' The role combo holds 15 entries. The selected value keeps its leading zero ('07'), while
        ' the shown text starts with "7".
        Assert.Equal(15, CType(Scheda.cmbRCODICECARICA, ComboBox).Items.Count)
        Assert.Equal("07", Scheda.cmbRCODICECARICA.SelectedValue)
        Assert.StartsWith("7 Erede", Scheda.cmbRCODICECARICA.Text)
        ' Switching to a company swaps which fields are enabled and clears the surname.
        Scheda.optPersona2.Checked = True
        Assert.True(Scheda.txtDENOMINAZIONE.Enabled AndAlso Not Scheda.txtCOGNOME.Enabled)
        Assert.Equal("", Scheda.txtCOGNOME.Text)
        Scheda.Dispose()
    End Sub

    <Fact>
    Public Sub Salva_CambioAziendaSalvaETornaAllElenco_NuovaAziendaChiedePrima()
        NuovoArchivio()
        UnaAzienda()
        CodAnaAzienda = "7"
        Dim Scheda As New frmGestioneModello
        Scheda.Show()
        Scheda.txtTEL.Text = "069999"
        ' Blanking the representative's tax code makes the save store an empty role code too, even
        ' though the combo was never touched.
        Scheda.txtRCF.Text = ""
        ' Changing company saves first, then goes back to the company list.
        Scheda.cmdCambioAzienda.PerformClick()
        Assert.Equal("069999", Valore("SELECT TEL FROM AB_AZIENDE WHERE CodiceAz='7'", "TEL"))
        Assert.Equal("", Valore("SELECT RCODICECARICA FROM AB_AZIENDE WHERE CodiceAz='7'", "RCODICECARICA"))
        Assert.True(Forme.frmInputAzienda.Visible)
        Forme.frmInputAzienda.Dispose()

        ' An empty CodAnaAzienda makes the sheet a new company. Closing it asks to save, and Yes
        ' stores it under the next code: 7 exists, so 8.
        CodAnaAzienda = ""
        Scheda = New frmGestioneModello
        Scheda.Show()
        Scheda.optPersona2.Checked = True
        Scheda.txtCF.Text = "01234567897"
        Scheda.txtDENOMINAZIONE.Text = "ALFA SRL"
        Rispondi(MsgBoxResult.Yes)
        Scheda.Close()
        Assert.Equal("8", CodAnaAzienda)
        Assert.Equal("ALFA SRL", Valore("SELECT DENOMINAZIONE FROM AB_AZIENDE WHERE CodiceAz='8'", "DENOMINAZIONE"))
        Dim Elenco As frmInputAzienda = Forme.frmInputAzienda
        Assert.True(Elenco.Visible)
        ' Column 1 of the list shows the company name.
        Assert.Equal("ALFA SRL", Elenco.rptcLista.GetRow(0).Cells(1).Value)
        Assert.Empty(Imprevisti)
        Elenco.Dispose()
    End Sub

    <Fact>
    Public Sub Controlli_FermanoSulCampoOForzano()
        NuovoArchivio()
        UnaAzienda()
        CodAnaAzienda = "7"
        Dim Scheda As New frmGestioneModello
        Scheda.Show()
        Scheda.txtCF.Text = ""
        Rispondi(MsgBoxResult.Ok)
        ' An empty tax code is a plain stop: a single Ok, and focus moves to txtCF.
        Assert.False(ControllaDati(Scheda))
        Assert.Same(Scheda.txtCF, Scheda.ActiveControl)

        Scheda.txtCF.Text = "RSSMRA80A01H501X"
        ' A malformed tax code is a question rather than a stop; No keeps the user on the field.
        Rispondi(MsgBoxResult.No)
        Assert.False(ControllaDati(Scheda))
        Assert.Same(Scheda.txtCF, Scheda.ActiveControl)
        Scheda.txtCF.Text = "01234567890"
        ' Yes forces the code through, so the check returns True even though 01234567890 fails the
        ' VAT check digit.
        Rispondi(MsgBoxResult.Yes)
        Assert.True(ControllaDati(Scheda))

        Scheda.txtCF.Text = "RSSMRA80A01H501U"
        Scheda.txtNOME.Text = ""
        Rispondi(MsgBoxResult.Ok)
        ' For a person an empty name stops on txtNOME. After switching to a company, the empty
        ' company name stops instead.
        Assert.False(ControllaDati(Scheda))
        Assert.Same(Scheda.txtNOME, Scheda.ActiveControl)
        Scheda.optPersona2.Checked = True
        Rispondi(MsgBoxResult.Ok)
        Assert.False(ControllaDati(Scheda))
        Assert.Same(Scheda.txtDENOMINAZIONE, Scheda.ActiveControl)

        Scheda.txtDENOMINAZIONE.Text = "ALFA SRL"
        ' Each code field is made wrong in turn, refused with No, then set back to a valid value
        ' so the next field is reached.
        For Each Campo As TextBox In {Scheda.txtRCF, Scheda.txtRCFSOC, Scheda.txtINTCF}
            Campo.Text = "01234567890"
            Rispondi(MsgBoxResult.No)
            Assert.False(ControllaDati(Scheda))
            Assert.Same(Campo, Scheda.ActiveControl)
            Campo.Text = "01234567897"
        Next
        Assert.True(ControllaDati(Scheda))
        ' 8 messages: the empty code, the malformed code, the forced code, the name, the company
        ' name and the three code fields.
        Assert.Equal(8, Titoli.Count)
        Assert.Empty(Imprevisti)
        Scheda.Dispose()
    End Sub

    <Fact>
    Public Sub CheckPartitaIVAECodFiscale_CifraDiControllo()
        ' The last digit is the standard Italian VAT check digit. For 0123456789, odd-position
        ' digits sum to 20 and doubled even-position digits (reduced by 9 above 9) sum to 23; 43
        ' gives check (10 − 3) mod 10 = 7.
        Assert.True(CheckPartitaIVA("01234567897", "IT"))
        Assert.False(CheckPartitaIVA("01234567890", "IT"))
        ' Ten digits are refused outright.
        Assert.False(CheckPartitaIVA("0123456789", "IT"))
        Assert.True(CheckCodFiscale("RSSMRA80A01H501U"))
        ' Lowercase letters are accepted.
        Assert.True(CheckCodFiscale("rssmra80a01h501u"))
        Assert.False(CheckCodFiscale("RSSMRA80A01H501X"))
        ' A code shorter than 16 characters is refused.
        Assert.False(CheckCodFiscale("RSSMRA80A01H50"))
        ' Omocode: digits replaced by letters (1 -> M, 0 -> L), with the check letter of the new code.
        Assert.True(CheckCodFiscale("RSSMRA80A01H50MM"))
        ' Keeping the old check letter after the substitution makes the code invalid.
        Assert.False(CheckCodFiscale("RSSMRA80A01H50MU"))
    End Sub

End Class
