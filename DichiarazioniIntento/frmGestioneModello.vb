''' <summary>
''' Edits a company's master data and sends the user either back to company selection or on to the
''' model form. On load it fills the fields from the AB_AZIENDE row whose CodiceAz equals
''' CodAnaAzienda, and the radio pair switches between the person fields and the name field. Each
''' action button validates with ControllaDati and saves through SalvaDatiAnagrafici. The model path
''' then picks an existing record and closes the form. frmDaAprire is set before Me.Close, and the
''' FormClosing handler reads it to decide whether to save and which form to show next. Errors in
''' the handlers go to GestioneERRORE, which either resumes at the next statement or ends the
''' program.
''' </summary>
Public Class frmGestioneModello

    ''' <summary>
    ''' Names the form that FormClosing shows next; only "frmInputAzienda" and "frmModello" are
    ''' tested there. Because this is the default, closing with the window button behaves like the
    ''' change-company button.
    ''' </summary>
    Dim frmDaAprire As String = "frmInputAzienda"

    Public Sub New()
        InitializeComponent()
        ' Filled after InitializeComponent has created the combo and before Load runs, so Load can
        ' select a stored RCODICECARICA value through SelectedValue.
        RiempiCombo()
    End Sub

    Private Sub frmGestioneModello_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo errori
        ' Only the return to company selection saves here; the frmModello route has already
        ' validated and saved in cmdModello_Click.
        If frmDaAprire = "frmInputAzienda" Then
            ' With no CodAnaAzienda the user is asked first, and the default button is No.
            ' Answering Yes with data that fails ControllaDati cancels the close and keeps the
            ' form open. With a code set, the data is saved without validation.
            If CodAnaAzienda = "" Then
                If MsgBox("Salvare i dati anagrafici inseriti?", MsgBoxStyle.Question Or vbYesNo Or vbDefaultButton2) = vbYes Then
                    If ControllaDati() = True Then SalvaDatiAnagrafici() Else e.Cancel = True : Exit Sub
                End If
            Else
                SalvaDatiAnagrafici()
            End If
            frmInputAzienda.Show()
        ElseIf frmDaAprire = "frmModello" Then
            frmModello.Show()
        End If
        Me.Dispose()
        Exit Sub
errori:
        ' A result of "N" resumes at the statement after the failing one; any other result ends
        ' the whole program with End.
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " - frmGestioneModello_FormClosing", False) = "N" Then Resume Next
        End
    End Sub

    Private Sub SalvaDatiAnagrafici()
        On Error GoTo errori
        Dim CODICECARICA1 As String = ""
        ' With no representative tax code, the representative's role, surname, name and company
        ' code are blanked so they are not saved on their own. The other representative fields are
        ' kept as entered.
        If Trim(txtRCF.Text) = "" Then
            cmbRCODICECARICA.SelectedValue = ""
            txtRCOGNOME.Text = ""
            txtRNOME.Text = ""
            txtRCFSOC.Text = ""
        End If
        ' SelectedValue is Nothing when no entry is selected; it is turned into an empty string
        ' before the save call.
        If cmbRCODICECARICA.SelectedValue = Nothing Then
            CODICECARICA1 = ""
        Else
            CODICECARICA1 = cmbRCODICECARICA.SelectedValue
        End If
        ' AziendaAbaco and an empty string fill the last two arguments. Every other value is the
        ' text shown in the controls, with optPersona1.Checked telling a person from a company.
        SalvaAB_AZIENDE(txtCF.Text, txtPIVA.Text, optPersona1.Checked, txtCOGNOME.Text, txtNOME.Text, txtDENOMINAZIONE.Text, txtCOMUNENASCITA.Text, txtPRNASCITA.Text, txtDATANASCITA.Text, cmbSESSO.Text, txtTEL.Text, txtEMAIL.Text, txtRCF.Text, CODICECARICA1, txtRCOGNOME.Text, txtRNOME.Text, cmbRSESSO.Text, txtRDATANASCITA.Text, txtRCOMUNENASCITA.Text, txtRPRNASCITA.Text, txtRCFSOC.Text, txtINTCF.Text, AziendaAbaco, "")
        Exit Sub
errori:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " - SalvaDatiAnagrafici", False) = "N" Then Resume Next
        End
    End Sub

    Private Sub frmGestioneModello_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo errori
        Dim rs As New ADODB.Recordset
        ' An empty CodAnaAzienda leaves all fields with their designer values.
        If CodAnaAzienda <> "" Then
            ' Single quotes in the code are doubled so the value stays inside the SQL string
            ' literal; for example, AB'C becomes AB''C.
            rs.Open("SELECT * FROM AB_AZIENDE WHERE CodiceAz='" & Replace(CodAnaAzienda, "'", "''") & "'", Base)
            ' When no row matches, the form stays empty, as for an empty code. Null columns are
            ' skipped, so their controls keep their current values.
            If rs.EOF = False Then
                If IsDBNull(rs.Fields("CF").Value) = False Then txtCF.Text = rs.Fields("CF").Value
                If IsDBNull(rs.Fields("PIVA").Value) = False Then txtPIVA.Text = rs.Fields("PIVA").Value
                ' The Persona column picks the branch: True fills surname, name and birth data,
                ' otherwise only DENOMINAZIONE is filled. Checking a radio button runs
                ' optPersona_CheckedChanged, which enables the matching group and clears the
                ' other.
                If rs.Fields("Persona").Value Then
                    optPersona1.Checked = True
                    If IsDBNull(rs.Fields("COGNOME").Value) = False Then txtCOGNOME.Text = rs.Fields("COGNOME").Value
                    If IsDBNull(rs.Fields("NOME").Value) = False Then txtNOME.Text = rs.Fields("NOME").Value
                    If IsDBNull(rs.Fields("COMUNENASCITA").Value) = False Then txtCOMUNENASCITA.Text = rs.Fields("COMUNENASCITA").Value
                    If IsDBNull(rs.Fields("PRNASCITA").Value) = False Then txtPRNASCITA.Text = rs.Fields("PRNASCITA").Value
                    If IsDBNull(rs.Fields("DATANASCITA").Value) = False Then txtDATANASCITA.Text = rs.Fields("DATANASCITA").Value
                    If IsDBNull(rs.Fields("SESSO").Value) = False Then cmbSESSO.SelectedValue = rs.Fields("SESSO").Value
                Else
                    optPersona2.Checked = True
                    If IsDBNull(rs.Fields("DENOMINAZIONE").Value) = False Then txtDENOMINAZIONE.Text = rs.Fields("DENOMINAZIONE").Value
                End If
                If IsDBNull(rs.Fields("TEL").Value) = False Then txtTEL.Text = rs.Fields("TEL").Value
                If IsDBNull(rs.Fields("EMAIL").Value) = False Then txtEMAIL.Text = rs.Fields("EMAIL").Value
                If IsDBNull(rs.Fields("RCF").Value) = False Then txtRCF.Text = rs.Fields("RCF").Value
                ' Selects the combo entry whose value equals the stored code, from the list
                ' RiempiCombo built in the constructor.
                If IsDBNull(rs.Fields("RCODICECARICA").Value) = False Then cmbRCODICECARICA.SelectedValue = rs.Fields("RCODICECARICA").Value
                If IsDBNull(rs.Fields("RCOGNOME").Value) = False Then txtRCOGNOME.Text = rs.Fields("RCOGNOME").Value
                If IsDBNull(rs.Fields("RNOME").Value) = False Then txtRNOME.Text = rs.Fields("RNOME").Value
                If IsDBNull(rs.Fields("RSESSO").Value) = False Then cmbRSESSO.SelectedValue = rs.Fields("RSESSO").Value
                If IsDBNull(rs.Fields("RDATANASCITA").Value) = False Then txtRDATANASCITA.Text = rs.Fields("RDATANASCITA").Value
                If IsDBNull(rs.Fields("RCOMUNENASCITA").Value) = False Then txtRCOMUNENASCITA.Text = rs.Fields("RCOMUNENASCITA").Value
                If IsDBNull(rs.Fields("RPRNASCITA").Value) = False Then txtRPRNASCITA.Text = rs.Fields("RPRNASCITA").Value
                If IsDBNull(rs.Fields("RCFSOC").Value) = False Then txtRCFSOC.Text = rs.Fields("RCFSOC").Value
                If IsDBNull(rs.Fields("INTCF").Value) = False Then txtINTCF.Text = rs.Fields("INTCF").Value


            End If
            rs.Close()
        End If
        Exit Sub
errori:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " - frmGestioneModello_Load", False) = "N" Then Resume Next
        End

    End Sub

    ''' <summary>
    ''' Handles both radio buttons, so a switch raises it for the button losing the check and for
    ''' the one gaining it; the outcome depends only on the final state.
    ''' </summary>
    Private Sub optPersona_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPersona1.CheckedChanged, optPersona2.CheckedChanged
        txtCOGNOME.Enabled = optPersona1.Checked
        txtNOME.Enabled = optPersona1.Checked
        txtDATANASCITA.Enabled = optPersona1.Checked
        cmbSESSO.Enabled = optPersona1.Checked
        txtCOMUNENASCITA.Enabled = optPersona1.Checked
        txtPRNASCITA.Enabled = optPersona1.Checked

        txtDENOMINAZIONE.Enabled = optPersona2.Checked
        ' Switching clears the disabled group's values, so data typed for one kind of subject is
        ' not saved with the other. cmbSESSO is reset through an empty SelectedValue.
        If optPersona2.Checked = True Then
            txtCOGNOME.Text = ""
            txtNOME.Text = ""
            txtDATANASCITA.Text = ""
            cmbSESSO.SelectedValue = ""
            txtCOMUNENASCITA.Text = ""
            txtPRNASCITA.Text = ""
        ElseIf optPersona1.Checked = True Then
            txtDENOMINAZIONE.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Returns True unless a check fails. On failure it shows a message, focuses the field and
    ''' stops at that check. A failed tax code check stops only if the user answers No to the
    ''' override question, whose default button is No; Yes keeps the value and continues.
    ''' </summary>
    Private Function ControllaDati() As Boolean
        Dim Risposta As Integer
        ControllaDati = True
        ' An empty main tax code sets False and skips the Else block, so no other field is
        ' checked.
        If Trim(txtCF.Text) = "" Then
            MsgBox("Campo codice fiscale obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            txtCF.Focus()
            ControllaDati = False
        Else
            ' A value IsNumeric accepts is checked as an "IT" VAT number through CheckPartitaIVA,
            ' and any other value through CheckCodFiscale. For example, a code of only digits
            ' takes the first branch and one containing letters the second.
            If IsNumeric(txtCF.Text) = True Then
                If CheckPartitaIVA(txtCF.Text, "IT") = False Then
                    Risposta = MsgBox("Campo 'codice fiscale' formalmente errato. Forzatura?", MsgBoxStyle.Question Or vbYesNo Or vbDefaultButton2, "Controllo")
                    If Risposta = vbNo Then txtCF.Focus() : ControllaDati = False : Exit Function
                End If
            Else
                If CheckCodFiscale(txtCF.Text) = False Then
                    Risposta = MsgBox("Campo 'codice fiscale' formalmente errato. Forzatura?", MsgBoxStyle.Question Or vbYesNo Or vbDefaultButton2, "Controllo")
                    If Risposta = vbNo Then txtCF.Focus() : ControllaDati = False : Exit Function
                End If
            End If
            If optPersona1.Checked = True Then
                If Trim(txtCOGNOME.Text) = "" Then
                    MsgBox("Campo cognome obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                    txtCOGNOME.Focus()
                    ControllaDati = False
                    Exit Function
                End If
                If Trim(txtNOME.Text) = "" Then
                    MsgBox("Campo nome obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                    txtNOME.Focus()
                    ControllaDati = False
                    Exit Function
                End If
                ' Validation also clears the fields of the other subject kind, so the saved data
                ' holds either surname and name or DENOMINAZIONE.
                txtDENOMINAZIONE.Text = ""
            Else
                If Trim(txtDENOMINAZIONE.Text) = "" Then
                    MsgBox("Campo Denominazione/Ragione Sociale obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
                    txtDENOMINAZIONE.Focus()
                    ControllaDati = False
                    Exit Function
                End If
                txtCOGNOME.Text = ""
                txtNOME.Text = ""
            End If

            ' The three optional codes (representative, representative company, intermediary) are
            ' checked only when non-blank, with the same split between numeric and other values.
            If Trim(txtRCF.Text) <> "" Then
                If IsNumeric(txtRCF.Text) = True Then
                    If CheckPartitaIVA(txtRCF.Text, "IT") = False Then
                        Risposta = MsgBox("Campo 'codice fiscale del rappresentante firmatario' formalmente errato. Forzatura?", MsgBoxStyle.Question Or vbYesNo Or vbDefaultButton2, "Controllo")
                        If Risposta = vbNo Then txtRCF.Focus() : ControllaDati = False : Exit Function
                    End If
                Else
                    If CheckCodFiscale(txtRCF.Text) = False Then
                        Risposta = MsgBox("Campo 'codice fiscale del rappresentante firmatario' formalmente errato. Forzatura?", MsgBoxStyle.Question Or vbYesNo Or vbDefaultButton2, "Controllo")
                        If Risposta = vbNo Then txtRCF.Focus() : ControllaDati = False : Exit Function
                    End If
                End If
            End If

            If Trim(txtRCFSOC.Text) <> "" Then
                If IsNumeric(txtRCFSOC.Text) = True Then
                    If CheckPartitaIVA(txtRCFSOC.Text, "IT") = False Then
                        Risposta = MsgBox("Campo 'codice fiscale della società rappresentante firmataria' formalmente errato. Forzatura?", MsgBoxStyle.Question Or vbYesNo Or vbDefaultButton2, "Controllo")
                        If Risposta = vbNo Then txtRCFSOC.Focus() : ControllaDati = False : Exit Function
                    End If
                Else
                    If CheckCodFiscale(txtRCFSOC.Text) = False Then
                        Risposta = MsgBox("Campo 'codice fiscale della società rappresentante firmataria' formalmente errato. Forzatura?", MsgBoxStyle.Question Or vbYesNo Or vbDefaultButton2, "Controllo")
                        If Risposta = vbNo Then txtRCFSOC.Focus() : ControllaDati = False : Exit Function
                    End If
                End If
            End If

            If Trim(txtINTCF.Text) <> "" Then
                If IsNumeric(txtINTCF.Text) = True Then
                    If CheckPartitaIVA(txtINTCF.Text, "IT") = False Then
                        Risposta = MsgBox("Campo 'codice fiscale dell'intermediario' formalmente errato. Forzatura?", MsgBoxStyle.Question Or vbYesNo Or vbDefaultButton2, "Controllo")
                        ' This is the last check, so setting False without Exit Function gives the
                        ' same result as the earlier checks.
                        If Risposta = vbNo Then txtINTCF.Focus() : ControllaDati = False
                    End If
                Else
                    If CheckCodFiscale(txtINTCF.Text) = False Then
                        Risposta = MsgBox("Campo 'codice fiscale dell'intermediario' formalmente errato. Forzatura?", MsgBoxStyle.Question Or vbYesNo Or vbDefaultButton2, "Controllo")
                        If Risposta = vbNo Then txtINTCF.Focus() : ControllaDati = False
                    End If
                End If
            End If
        End If
    End Function

    Private Sub cmdCambioAzienda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCambioAzienda.Click
        ' Closing with this value makes FormClosing save the data and reopen frmInputAzienda.
        frmDaAprire = "frmInputAzienda"
        Me.Close()
    End Sub


    Private Sub cmdModello_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModello.Click
        On Error GoTo errori
        ' Nothing is saved or opened unless validation passes.
        If ControllaDati() = True Then
            SalvaDatiAnagrafici()
            Dim rs As New ADODB.Recordset
            ' Looks for existing AB_MODELLO rows of the company; the recordset is only used to
            ' test EOF.
            rs.Open("SELECT * FROM [AB_MODELLO] WHERE CodiceAz='" & Replace(CodAnaAzienda, "'", "''") & "'", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)
            If rs.EOF = False Then
                ' The chooser appears only when the company already has models; Cancel leaves this
                ' form open.
                If frmSceltaModello.ShowDialog() = Windows.Forms.DialogResult.Cancel Then rs.Close() : Exit Sub
                ' An empty RisultatoRicerca after the chooser is treated like having no existing
                ' model, so 0 is passed to RichiamaModelloEsistente.
                If RisultatoRicerca = "" Then
                    frmModello.RichiamaModelloEsistente(0)

                    ' Must be set before Me.Close, because FormClosing reads it to show frmModello
                    ' instead of frmInputAzienda and to skip saving again.
                    frmDaAprire = "frmModello"
                    rs.Close()
                    Me.Close()
                    Me.Dispose()
                Else
                    frmModello.RichiamaModelloEsistente(RisultatoRicerca)
                    frmDaAprire = "frmModello"
                    rs.Close()
                    Me.Close()
                    Me.Dispose()
                End If
            Else
                frmModello.RichiamaModelloEsistente(0)
                frmDaAprire = "frmModello"
                rs.Close()
                Me.Close()
                Me.Dispose()
            End If
        End If
        Exit Sub
errori:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " - cmdModello_Click", False) = "N" Then Resume Next
        End
    End Sub

    Private Sub RiempiCombo()
        cmbRCODICECARICA.Items.Clear()
        ' The first entry has empty text and an empty value, so assigning SelectedValue "" when
        ' clearing selects this blank entry.
        cmbRCODICECARICA.Items.Add("", "")
        ' The two-digit values, not the descriptions, are what SalvaDatiAnagrafici stores and what
        ' Load selects by.
        cmbRCODICECARICA.Items.Add("1 Rappresentante legale, negoziale o di fatto, socio amministratore", "01")
        cmbRCODICECARICA.Items.Add("2 Rappresentante di minore, inabilitato o interdetto, ovvero curatore eredità gicente, amministratore dell'eredità", "02")
        cmbRCODICECARICA.Items.Add("3 Curatore fallimentare", "03")
        cmbRCODICECARICA.Items.Add("4 Commissario liquidatore", "04")
        cmbRCODICECARICA.Items.Add("5 Commissario giudizial", "05")
        cmbRCODICECARICA.Items.Add("6 Rappresentante fiscale di soggetto non residente", "06")
        cmbRCODICECARICA.Items.Add("7 Erede", "07")
        cmbRCODICECARICA.Items.Add("8 Liquidatore (liquidazione volontaria)", "08")
        cmbRCODICECARICA.Items.Add("9 Soggetto tenuto a presentare dichiarazione in caso di operazioni straordinarie", "09")
        cmbRCODICECARICA.Items.Add("11 Soggetto esercente l'attività tutoria del minore o interdetto in relazione alla funzione istituzionale rivestita", "11")
        cmbRCODICECARICA.Items.Add("12 Liquidatore (liquidazione volontaria di ditta individuale - periodo ante messa in liquidazione)", "12")
        cmbRCODICECARICA.Items.Add("13 Amministratore di condominio", "13")
        cmbRCODICECARICA.Items.Add("14 Soggetto che sottoscrive la dichiarazione per conto di una pubblica amministrazione", "14")
        cmbRCODICECARICA.Items.Add("15 Commissario liquidatore di una pubblica amministrazione", "15")

    End Sub

    Private Sub cmdImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImport.Click
        Dim risultato As Boolean
        risultato = ControllaDati()
        If risultato = True Then
            SalvaDatiAnagrafici()
            ' risultato is reused here: True now means the import dialog was cancelled, which
            ' stops without opening a model.
            risultato = frmImportaCSV.ShowDialog() = Windows.Forms.DialogResult.Cancel
            If risultato = True Then
                Exit Sub
            End If
            ' Continues through cmdModello_Click, which validates and saves again, so the override
            ' questions may be asked a second time before a model is chosen or opened.
            cmdModello_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub cmdModAutom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModAutom.Click
        Dim risultato As Boolean
        risultato = ControllaDati()
        If risultato = True Then
            SalvaDatiAnagrafici()
            ' Same flow as cmdImport_Click, with frmGeneraModelliDaAnag in place of the import
            ' dialog.
            risultato = frmGeneraModelliDaAnag.ShowDialog() = Windows.Forms.DialogResult.Cancel
            If risultato = True Then
                Exit Sub
            End If
            cmdModello_Click(Nothing, Nothing)
        End If
    End Sub
End Class
