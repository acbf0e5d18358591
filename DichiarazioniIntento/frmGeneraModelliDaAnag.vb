''' <summary>
''' Lets the user pick recipients from the ANA_DESTINATARI register in a grid and saves one
''' AB_MODELLO declaration record for each ticked row, all sharing the form's declaration data. The
''' constructor fills the grid, and Load shows the company name, reads the intermediary code and
''' proposes the first free declaration number. cmdGenera_Click runs ControllaDati once on the form
''' fields. Then, for each ticked row, it calls ControllaDatiAnomalia and GeneraDichiarazione as a
''' pair, passing consecutive numbers. The pair works through the shared Anomalia field. The
''' declaration year is fixed at 2016 in the label, in the saved record, in the default period and
''' in the period checks.
''' </summary>
Public Class frmGeneraModelliDaAnag

    ''' <summary>
    ''' Holds the result for one recipient only: ControllaDatiAnomalia sets it, and the next
    ''' GeneraDichiarazione call writes it into the record's Anomalia field. Between rows it keeps
    ''' the last recipient's value until it is reset.
    ''' </summary>
    Private Anomalia As Boolean = False

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        RiempiListaAna()

    End Sub

    ''' <summary>
    ''' Copies the whole recipient register, sorted by DESTCF, into a DataTable and binds the grid
    ''' to it. Every column is typed Object, so any field value, DBNull included, is stored without
    ''' conversion.
    ''' </summary>
    Private Sub RiempiListaAna()
        Dim adoWAna As DataSet = New DataSet
        Dim rsAna As ADODB.Recordset
        Dim sSQL As String
        Cursor.Current = Cursors.WaitCursor
        sSQL = "SELECT * FROM ANA_DESTINATARI ORDER BY DESTCF"
        rsAna = New ADODB.Recordset
        rsAna.Open(sSQL, basModulo.Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)
        ' OleDbDataAdapter.Fill(DataSet, recordset, table) is missing under Mono: the table is filled field by field.
        Dim TabellaAna As DataTable = adoWAna.Tables.Add("ANA_DESTINATARI")
        ' Columns are created in recordset field order, so index i in the row loop below matches
        ' the same field.
        For i As Integer = 0 To rsAna.Fields.Count - 1 : TabellaAna.Columns.Add(rsAna.Fields(i).Name, GetType(Object)) : Next
        Do While Not rsAna.EOF
            ' An empty row is added first and then filled cell by cell by field index.
            Dim RigaAna As DataRow = TabellaAna.Rows.Add()
            For i As Integer = 0 To rsAna.Fields.Count - 1 : RigaAna(i) = rsAna.Fields(i).Value : Next
            rsAna.MoveNext()
        Loop
        rptcListaAna.SetDataBinding(adoWAna, "ANA_DESTINATARI")
        ' The current row is set only when the register returned at least one recipient.
        If rptcListaAna.RowCount > 0 Then rptcListaAna.Row = 0
        Cursor.Current = Cursors.Default
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' The form is disposed on every close, so this instance cannot be shown again afterwards.
    ''' </summary>
    Private Sub frmGeneraModelliDaAnag_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Builds the status bar company name. For a person (Persona true) it is COGNOME and NOME
    ''' joined by a space and trimmed, and otherwise it is DENOMINAZIONE. For example, COGNOME X
    ''' with a null NOME gives "X", and a null COGNOME with NOME Y gives Trim(" Y") = "Y". When no
    ''' company row matches, the name stays "" and lblINTCF keeps its current text.
    ''' </summary>
    Private Sub frmGeneraModelliDaAnag_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rsAzienda As New ADODB.Recordset, strRAG_SOC As String

        ' Single quotes in the company code are doubled so the code stays inside the SQL string
        ' literal.
        rsAzienda.Open("SELECT * FROM AB_AZIENDE WHERE CodiceAz='" & Replace(basModulo.CodAnaAzienda, "'", "''") & "'", basModulo.Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)
        strRAG_SOC = ""
        If Not rsAzienda.EOF Then
            If rsAzienda.Fields("Persona").Value Then
                If Not IsDBNull(rsAzienda.Fields("COGNOME").Value) Then
                    strRAG_SOC = rsAzienda.Fields("COGNOME").Value
                Else
                    strRAG_SOC = ""
                End If
                If Not IsDBNull(rsAzienda.Fields("NOME").Value) Then strRAG_SOC = Trim(strRAG_SOC & " " & rsAzienda.Fields("NOME").Value)
            Else
                If Not IsDBNull(rsAzienda.Fields("DENOMINAZIONE").Value) Then
                    strRAG_SOC = rsAzienda.Fields("DENOMINAZIONE").Value
                Else
                    strRAG_SOC = ""
                End If
            End If
            If Not IsDBNull(rsAzienda.Fields("INTCF").Value) Then
                ' A non-blank INTCF later makes ControllaDati require the commitment date.
                lblINTCF.Text = rsAzienda.Fields("INTCF").Value
            Else
                lblINTCF.Text = ""
            End If
        End If
        rsAzienda.Close()

        UiStatusBar.Panels("lblAzienda").Text = strRAG_SOC
        ' The progress panel is hidden with a 0 to 10000 range here. cmdGenera_Click addresses a
        ' panel by index 1 and sets its own range before using it.
        UiStatusBar.Panels("pgbTempo").Visible = False
        UiStatusBar.Panels("pgbTempo").ProgressBarMaxValue = 10000
        UiStatusBar.Panels("pgbTempo").ProgressBarMinValue = 0
        UiStatusBar.Panels("pgbTempo").ProgressBarValue = 0

        ' GeneraDichiarazione copies this label text into ANNODICHIARAZIONE.
        lblANNODICHIARAZIONE.Text = "2016"

        ImpostaPrimoNumeroLibero()
    End Sub

    ''' <summary>
    ''' Shared handler for the three reference options. Each option enables only its own input: 1
    ''' the single-operation amount, 2 the amount up to a limit, 3 the period. It also zeroes or
    ''' blanks the other inputs, which matters because GeneraDichiarazione saves all of them
    ''' whatever option is chosen. Option 3 keeps any period text already typed and fills only empty
    ''' boxes with the whole of 2016.
    ''' </summary>
    Private Sub optDicRif_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optDicRif1.CheckedChanged, optDicRif2.CheckedChanged, optDicRif3.CheckedChanged

        If optDicRif1.Checked Then
            txtIMPOPERAZIONE.Enabled = True
            txtIMPFINOACONCORRENZA.Value = 0
            txtIMPFINOACONCORRENZA.Enabled = False
            txtPERIODODA.Text = ""
            txtPERIODODA.Enabled = False
            txtPERIODOA.Text = ""
            txtPERIODOA.Enabled = False
        End If
        If optDicRif2.Checked Then
            txtIMPOPERAZIONE.Value = 0
            txtIMPOPERAZIONE.Enabled = False
            txtIMPFINOACONCORRENZA.Enabled = True
            txtPERIODODA.Text = ""
            txtPERIODODA.Enabled = False
            txtPERIODOA.Text = ""
            txtPERIODOA.Enabled = False
        End If
        If optDicRif3.Checked Then
            txtIMPOPERAZIONE.Value = 0
            txtIMPOPERAZIONE.Enabled = False
            txtIMPFINOACONCORRENZA.Value = 0
            txtIMPFINOACONCORRENZA.Enabled = False
            If txtPERIODODA.Text = "" Then txtPERIODODA.Text = "01/01/2016"
            txtPERIODODA.Enabled = True
            If txtPERIODOA.Text = "" Then txtPERIODOA.Text = "31/12/2016"
            txtPERIODOA.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Validates once and then walks every grid row. The progress value goes up for every row,
    ''' ticked or not, because its maximum is the row count. The number goes up only for ticked
    ''' rows. For example, with txtNUMERO 5 and rows 0 and 2 of 3 ticked, the declarations get
    ''' numbers 5 and 6. When all rows are done, the form closes with DialogResult OK.
    ''' </summary>
    Private Sub cmdGenera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGenera.Click
        If ControllaDati() = True Then
            Me.Enabled = False
            Me.UseWaitCursor = True
            Dim NRdic As Long = txtNUMERO.Value

            UiStatusBar.Panels(1).Visible = True
            UiStatusBar.Panels(1).ProgressBarMaxValue = rptcListaAna.RowCount
            UiStatusBar.Panels(1).ProgressBarMinValue = 0
            UiStatusBar.Panels(1).ProgressBarValue = 0

            For i As Integer = 0 To rptcListaAna.RowCount - 1
                Dim myRow As Janus.Windows.GridEX.GridEXRow = rptcListaAna.GetRow(i)
                ' A row the grid cannot return is skipped but still advances the progress bar.
                If Not myRow Is Nothing Then
                    If myRow.CheckState = Janus.Windows.GridEX.RowCheckState.Checked Then
                        ' ControllaDatiAnomalia must run before GeneraDichiarazione, because
                        ' GeneraDichiarazione saves the shared Anomalia field as its flag. A null
                        ' registry field is passed as "".
                        ControllaDatiAnomalia(myRow.Cells("DESTCF").Value & "", myRow.Cells("DESTPIVA").Value & "", myRow.Cells("DESTCOGNOME").Value & "", myRow.Cells("DESTNOME").Value & "", myRow.Cells("DESTDENOMINAZIONE").Value & "", myRow.Cells("DESTSESSO").Value & "")

                        ' Receives NRdic by value, so the counter moves only through the increment
                        ' that follows.
                        GeneraDichiarazione(myRow.Cells("DESTCF").Value & "", myRow.Cells("DESTPIVA").Value & "", myRow.Cells("DESTCOGNOME").Value & "", myRow.Cells("DESTNOME").Value & "", myRow.Cells("DESTDENOMINAZIONE").Value & "", myRow.Cells("DESTSESSO").Value & "", NRdic)
                        NRdic = NRdic + 1

                    End If
                End If
                UiStatusBar.Panels(1).ProgressBarValue = UiStatusBar.Panels(1).ProgressBarValue + 1
            Next

            UiStatusBar.Panels(1).ProgressBarValue = 0
            UiStatusBar.Panels(1).Visible = False
            Me.Enabled = True
            Me.UseWaitCursor = False
            MsgBox("Generazione dichiarazioni terminata.", vbInformation, Text)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
            Me.Dispose()
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Appends one declaration row. All fields come from the form controls and are the same for
    ''' every recipient, except the recipient fields, NRdic and Anomalia. The form is disabled here,
    ''' and on success it stays disabled until cmdGenera_Click re-enables it after the loop.
    ''' </summary>
    Private Sub GeneraDichiarazione(ByVal DESTCF As String, ByVal DESTPIVA As String, ByVal DESTCOGNOME As String, ByVal DESTNOME As String, ByVal DESTDENOMINAZIONE As String, ByVal DESTSESSO As String, ByVal NRdic As Long)
        On Error GoTo ERR_GeneraDichiarazione
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Me.Enabled = False

        'SALVO LA DICHIARAZIONE SUL DB
        Dim rsModello As New ADODB.Recordset, strTIPO_IMPEGNO As String
        strTIPO_IMPEGNO = "1"
        If optTIPO_IMPEGNO_2.Checked Then strTIPO_IMPEGNO = "2"
        ' The whole table is opened with an optimistic lock only to append one row through AddNew
        ' and Update.
        rsModello.Open("SELECT * FROM AB_MODELLO", basModulo.Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)

        rsModello.AddNew()
        rsModello.Fields("CodiceAZ").Value = basModulo.CodAnaAzienda
        rsModello.Fields("DATAIMPEGNO").Value = txtDATAIMPEGNO.Text
        ' IMPEGNO is True exactly when a non-blank commitment date was entered, and DATAIMPEGNO
        ' receives the raw text either way.
        If Trim(txtDATAIMPEGNO.Text) = "" Then
            rsModello.Fields("IMPEGNO").Value = False
        Else
            rsModello.Fields("IMPEGNO").Value = True
        End If
        rsModello.Fields("INVIATO").Value = False
        rsModello.Fields("NUMERO").Value = NRdic
        rsModello.Fields("ANNO").Value = 2016
        rsModello.Fields("INTEGRATIVA").Value = False
        rsModello.Fields("PROTOCOLLO1").Value = ""
        rsModello.Fields("PROTOCOLLO2").Value = ""
        rsModello.Fields("FIRMA").Value = True
        rsModello.Fields("DATAFIRMA").Value = txtDATAFIRMA.Text
        rsModello.Fields("FIRMAST").Value = txtFIRMAST.Text()
        rsModello.Fields("FIRMASTINT").Value = txtFIRMASTINT.Text()
        ' Formatting as a short date and converting back drops the time part, so only today's date
        ' is stored.
        rsModello.Fields("DATACREAZIONEMOD").Value = CDate(FormatDateTime(Now, DateFormat.ShortDate))
        rsModello.Fields("TIPO_IMPEGNO").Value = strTIPO_IMPEGNO
        rsModello.Fields("ACQUISTI").Value = optACQUISTI.Checked
        rsModello.Fields("IMPORTAZIONI").Value = optIMPORTAZIONI.Checked
        rsModello.Fields("IMPOPERAZIONE").Value = txtIMPOPERAZIONE.Value
        rsModello.Fields("IMPFINOACONCORRENZA").Value = txtIMPFINOACONCORRENZA.Value
        rsModello.Fields("PERIODODA").Value = txtPERIODODA.Text()
        rsModello.Fields("PERIODOA").Value = txtPERIODOA.Text()
        rsModello.Fields("DESCRIZIONEMERCE").Value = txtDESCRIZIONEMERCE.Text()
        rsModello.Fields("ANNODICHIARAZIONE").Value = lblANNODICHIARAZIONE.Text
        rsModello.Fields("DOGANA").Value = False
        'ANAGRAFICA
        rsModello.Fields("DESTCF").Value = DESTCF
        rsModello.Fields("DESTPIVA").Value = DESTPIVA
        rsModello.Fields("DESTCOGNOME").Value = DESTCOGNOME
        rsModello.Fields("DESTNOME").Value = DESTNOME
        rsModello.Fields("DESTDENOMINAZIONE").Value = DESTDENOMINAZIONE
        rsModello.Fields("DESTSESSO").Value = DESTSESSO
        'QUADRO A
        rsModello.Fields("TIPOPLAFON").Value = "0"
        If optTIPOPLAFON_1.Checked Then rsModello.Fields("TIPOPLAFON").Value = "1"
        If optTIPOPLAFON_2.Checked Then rsModello.Fields("TIPOPLAFON").Value = "2"
        rsModello.Fields("DICIVAPRESENTATA").Value = chkDICIVAPRESENTATA.Checked
        rsModello.Fields("ESPORTAZIONI").Value = chkESPORTAZIONI.Checked
        rsModello.Fields("CESSIONIINTRA").Value = chkCESSIONIINTRA.Checked
        rsModello.Fields("CESSIONISANMARINO").Value = chkCESSIONISANMARINO.Checked
        rsModello.Fields("OPASSIMILATE").Value = chkOPASSIMILATE.Checked
        rsModello.Fields("OPSTRAORDINARIE").Value = chkOPSTRAORDINARIE.Checked
        rsModello.Fields("Anomalia").Value = Anomalia

        rsModello.Update()
        rsModello.Close()

        ' The shared connection is closed and reopened after each saved record. DoEvents then lets
        ' the form repaint the progress bar between rows.
        basModulo.Base.Close()
        basModulo.Base.Open()
        System.Windows.Forms.Application.DoEvents()
        Exit Sub

ERR_GeneraDichiarazione:
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Me.Enabled = True
        ' When the error handler returns anything other than "N", execution resumes at the
        ' statement after the one that failed, so the record may be saved with fields left unset.
        ' "N" ends the whole application.
        If basGestioneErrore.GestioneERRORE(Err.Number, Err.Description, Me.Text & " Salva", False) <> "N" Then
            Resume Next
        Else
            End
        End If

    End Sub

    ''' <summary>
    ''' Returns True unless a check fails. Checks run in a fixed order, and the first failure shows
    ''' a message, focuses the offending control and returns False without running the later checks.
    ''' On an unexpected error that resumes, the result stays True unless a check had already set it
    ''' False.
    ''' </summary>
    Private Function ControllaDati() As Boolean
        On Error GoTo ERR_ControllaDati
        ControllaDati = True

        ' The commitment date is required and must parse as a date only when the company has an
        ' intermediary code.
        If Trim(lblINTCF.Text) <> "" Then
            ' controllo se la data del mod è ok
            If txtDATAIMPEGNO.Text = "" Then
                MsgBox("Data dell'impegno a trasmettere obbligatoria in presenza di intermediario.", vbOKOnly + vbExclamation, "Controllo")
                txtDATAIMPEGNO.Focus()
                ControllaDati = False
                Exit Function
            ElseIf Not IsDate(txtDATAIMPEGNO.Text) Then
                MsgBox("Data dell'impegno a trasmettere non corretta.", vbOKOnly + vbExclamation, "Controllo")
                txtDATAIMPEGNO.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If

        If txtDATAFIRMA.Text = "" Then
            MsgBox("Data firma dichiarante obbligatoria in presenza della firma.", vbOKOnly + vbExclamation, "Controllo")
            txtDATAFIRMA.Focus()
            ControllaDati = False
            Exit Function
        ElseIf Not IsDate(txtDATAFIRMA.Text) Then
            MsgBox("Data firma dichiarante non valida.", vbOKOnly + vbExclamation, "Controllo")
            txtDATAFIRMA.Focus()
            ControllaDati = False
            Exit Function
        End If


        If Trim(txtPERIODODA.Text) <> "" Then
            If Not IsDate(txtPERIODODA.Text) Then
                MsgBox("Formato data errato.", vbOKOnly + vbExclamation, "Controllo")
                txtPERIODODA.Focus()
                ControllaDati = False
                Exit Function
            Else
                ' Each non-blank period date must parse and fall in 2016: "15/03/2016" passes,
                ' while "01/01/2017" is rejected. IsDate and CDate parse with the current culture
                ' settings.
                If Year(CDate(txtPERIODODA.Text)) <> 2016 Then
                    MsgBox("La data di inzio periodo non è compresa nell'anno della dichiarazione.", vbOKOnly + vbExclamation, "Controllo")
                    txtPERIODODA.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If
        End If

        If Trim(txtPERIODOA.Text) <> "" Then
            If Not IsDate(txtPERIODOA.Text) Then
                MsgBox("Formato data errato.", vbOKOnly + vbExclamation, "Controllo")
                txtPERIODOA.Focus()
                ControllaDati = False
                Exit Function
            Else
                If Year(CDate(txtPERIODOA.Text)) <> 2016 Then
                    MsgBox("La data di fine periodo non è compresa nell'anno della dichiarazione.", vbOKOnly + vbExclamation, "Controllo")
                    txtPERIODOA.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If
        End If

        ' Start and end are compared only when both are filled. An end before the start is
        ' rejected, and equal dates pass.
        If Trim(txtPERIODOA.Text) <> "" Then
            If Trim(txtPERIODODA.Text) <> "" Then
                If CDate(txtPERIODOA.Text) < CDate(txtPERIODODA.Text) Then
                    MsgBox("La data di fine periodo non può essere minire della data di inizio periodo.", vbOKOnly + vbExclamation, "Controllo")
                    txtPERIODOA.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If
        End If

        ' A zero amount is rejected only for the option that uses it. The other options zero these
        ' inputs through optDicRif_CheckedChanged.
        If optDicRif1.Checked Then
            If txtIMPOPERAZIONE.Value = 0 Then
                MsgBox("Indicare un valore.", vbOKOnly + vbExclamation, "Controllo")
                txtIMPOPERAZIONE.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If

        If optDicRif2.Checked Then
            If txtIMPFINOACONCORRENZA.Value = 0 Then
                MsgBox("Indicare un valore.", vbOKOnly + vbExclamation, "Controllo")
                txtIMPFINOACONCORRENZA.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If

        If optDicRif3.Checked Then
            If txtPERIODODA.Text = "" Then
                MsgBox("Indicare il periodo.", vbOKOnly + vbExclamation, "Controllo")
                txtPERIODODA.Focus()
                ControllaDati = False
                Exit Function
            End If
            If txtPERIODOA.Text = "" Then
                MsgBox("Indicare il periodo.", vbOKOnly + vbExclamation, "Controllo")
                txtPERIODOA.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If

        ' The question is asked only when all six plafond boxes are unticked. No is the default
        ' button, and answering No cancels the generation.
        If chkDICIVAPRESENTATA.Checked = False Then
            If chkESPORTAZIONI.Checked = False Then
                If chkCESSIONIINTRA.Checked = False Then
                    If chkCESSIONISANMARINO.Checked = False Then
                        If chkOPASSIMILATE.Checked = False Then
                            If chkOPSTRAORDINARIE.Checked = False Then
                                If MsgBox("Non è stata selezionata nessuna opzione nelle operazioni che concorrono alla formazione del plafond (quadro A2). Forzatura?", vbYesNo + vbQuestion + vbDefaultButton2, "Controllo") = vbNo Then
                                    ControllaDati = False
                                    Exit Function
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        Exit Function

ERR_ControllaDati:
        If basGestioneErrore.GestioneERRORE(Err.Number, Err.Description, Me.Text & " ControllaDati", False) <> "N" Then
            Resume Next
        Else
            End
        End If
        Exit Function

    End Function

    ''' <summary>
    ''' Sets Anomalia for one recipient and never blocks saving. A blank DESTCF marks an anomaly but
    ''' still lets DESTPIVA be checked. An all-numeric DESTCF is checked as a partita IVA, and any
    ''' other as a codice fiscale. If that check fails, the method exits at once and skips the
    ''' DESTPIVA check. A blank or failing DESTPIVA also marks an anomaly. For example, a blank
    ''' DESTCF with a valid DESTPIVA still ends with Anomalia True.
    ''' </summary>
    Private Sub ControllaDatiAnomalia(ByVal DESTCF As String, ByVal DESTPIVA As String, ByVal DESTCOGNOME As String, ByVal DESTNOME As String, ByVal DESTDENOMINAZIONE As String, ByVal DESTSESSO As String)
        Anomalia = False
        If Trim(DESTCF) = "" Then
            Anomalia = True
        ElseIf Trim(DESTCF) <> "" Then
            If IsNumeric(DESTCF) Then
                If basCheckCFPIVA.CheckPartitaIVA(DESTCF, "IT") = False Then Anomalia = True : Exit Sub
            Else
                If basCheckCFPIVA.CheckCodFiscale(DESTCF) = False Then Anomalia = True : Exit Sub
            End If
        End If

        If Trim(DESTPIVA) = "" Then
            Anomalia = True
        ElseIf Trim(DESTPIVA) <> "" Then
            If basCheckCFPIVA.CheckPartitaIVA(DESTPIVA, "IT") = False Then Anomalia = True
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the grid's filter row, with a condition-operator drop-down for each column
    ''' while it is shown.
    ''' </summary>
    Private Sub chkAttivaFiltro_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAttivaFiltro.CheckedChanged
        If chkAttivaFiltro.Checked = True Then
            Me.rptcListaAna.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
            Me.rptcListaAna.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.ConditionOperatorDropDown
        Else
            Me.rptcListaAna.FilterMode = Janus.Windows.GridEX.FilterMode.None
            Me.rptcListaAna.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.None
        End If
    End Sub

    ''' <summary>
    ''' Builds one condition that keeps a row when any root-table column contains the typed text.
    ''' The first column's condition is added without an operator, and each later one is joined with
    ''' Or. With three columns and "ab", the result is c0 contains ab Or c1 contains ab Or c2
    ''' contains ab.
    ''' </summary>
    Private Sub txtFiltro_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFiltro.TextChanged
        Dim FilterCondition1 As Janus.Windows.GridEX.GridEXFilterCondition = New Janus.Windows.GridEX.GridEXFilterCondition()
        Dim FilterCombinedCondition As Janus.Windows.GridEX.GridEXFilterCondition = New Janus.Windows.GridEX.GridEXFilterCondition()
        Dim J As Short
        Dim Primo As Boolean = True
        For J = 0 To rptcListaAna.RootTable.Columns.Count - 1
            FilterCondition1 = New Janus.Windows.GridEX.GridEXFilterCondition(rptcListaAna.RootTable.Columns(J), Janus.Windows.GridEX.ConditionOperator.Contains, txtFiltro.Text)
            If Primo = True Then
                FilterCombinedCondition.AddCondition(FilterCondition1)
                Primo = False
            Else
                FilterCombinedCondition.AddCondition(Janus.Windows.GridEX.LogicalOperator.Or, FilterCondition1)
            End If
        Next J
        ' Applica la condizione composta alla tabella.
        rptcListaAna.RootTable.FilterCondition = FilterCombinedCondition

    End Sub

    ''' <summary>
    ''' Switches to the tab that holds the declaration fields.
    ''' </summary>
    Private Sub cmdModello_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModello.Click
        tabGenModDaAnag.TabPages("tabDichiarazione").Selected = True
    End Sub

    ''' <summary>
    ''' Proposes the next declaration number for the current company: the largest numeric NUMERO
    ''' found plus one. For example, NUMERO values 3, 7 and null give 8, and a company with no
    ''' records gets 1. A value that is not numeric is ignored.
    ''' </summary>
    Private Sub ImpostaPrimoNumeroLibero()
        Dim rsDic As New ADODB.Recordset
        rsDic.Open("SELECT NUMERO FROM AB_MODELLO WHERE CodiceAz='" & Replace(basModulo.CodAnaAzienda, "'", "''") & "'", basModulo.Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)
        Dim NumeroLetto As String = 0
        Dim NumeroMassimo As Integer = 0
        While Not rsDic.EOF
            ' A null NUMERO keeps the previous value in NumeroLetto, which cannot raise the maximum.
            If Not IsDBNull(rsDic.Fields("NUMERO").Value) Then
                NumeroLetto = rsDic.Fields("NUMERO").Value
            End If
            If IsNumeric(NumeroLetto) = True Then
                If CInt(NumeroLetto) > NumeroMassimo Then NumeroMassimo = CInt(NumeroLetto)
            End If
            rsDic.MoveNext()
        End While
        rsDic.Close()

        ' The sum is converted to text. cmdGenera_Click later reads it back through
        ' txtNUMERO.Value, and the user can change it before then.
        txtNUMERO.Text = NumeroMassimo + 1
    End Sub

End Class
