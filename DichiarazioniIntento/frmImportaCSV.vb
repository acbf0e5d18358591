' Imports rows from a user-chosen CSV into the ANA_DESTINATARI registry through ADODB and, in the
' second import mode, also writes one AB_MODELLO declaration per row. Load reads the company name
' and intermediary code and proposes the next free declaration number. cmdImporta runs
' ControllaDati first and only then Importa. For each row, Importa cleans and truncates the six
' columns, upserts the recipient by DESTCF and, in mode two, calls ControllaDatiAnomalia before
' GeneraDichiarazione. Those two calls must stay in that order, because they share the Anomalia
' field. The row's values pass between these steps through the shared Dato array.
Imports ZallaFen.GestioneErrore.basGestioneErrore
Imports ADODB
Imports System.IO

Public Class frmImportaCSV

    ''' <summary>
    ''' Set by ControllaDatiAnomalia and written into the next AB_MODELLO row by
    ''' GeneraDichiarazione, so it only reflects the row most recently checked.
    ''' </summary>
    Private Anomalia As Boolean = False

    ''' <summary>
    ''' For a natural person (Persona true) the shown name is COGNOME followed by NOME, trimmed.
    ''' COGNOME "X" with NOME null gives "X", and both null give "". Otherwise DENOMINAZIONE is
    ''' used. If no company row is found, the name stays empty and lblINTCF keeps its designer text.
    ''' </summary>
    Private Sub frmImportaCSV_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim rs As New ADODB.Recordset
        Dim RagioneSociale As String

        rs.Open("SELECT * FROM AB_AZIENDE WHERE CodiceAz='" & Replace(CodAnaAzienda, "'", "''") & "'", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)

        RagioneSociale = ""
        If rs.EOF = False Then
            If CBool(rs.Fields("Persona").Value) = True Then
                If IsDBNull(rs.Fields("COGNOME").Value) = False Then
                    RagioneSociale = rs.Fields("COGNOME").Value
                Else
                    RagioneSociale = ""
                End If
                If IsDBNull(rs.Fields("NOME").Value) = False Then
                    RagioneSociale = Trim(RagioneSociale & " " & rs.Fields("NOME").Value)
                End If
            Else
                If IsDBNull(rs.Fields("DENOMINAZIONE").Value) = False Then
                    RagioneSociale = rs.Fields("DENOMINAZIONE").Value
                Else
                    RagioneSociale = ""
                End If
            End If
            If IsDBNull(rs.Fields("INTCF").Value) = False Then
                lblINTCF.Text = rs.Fields("INTCF").Value
            Else
                lblINTCF.Text = ""
            End If
        End If
        rs.Close()

        Me.UiStatusBar.Panels("lblAzienda").Text = RagioneSociale
        ' The progress panel starts hidden. Importa shows it on Panels(1) and sets its range to
        ' the CSV row count.
        Me.UiStatusBar.Panels("pgbTempo").Visible = False
        Me.UiStatusBar.Panels("pgbTempo").ProgressBarMaxValue = 10000
        Me.UiStatusBar.Panels("pgbTempo").ProgressBarMinValue = 0
        Me.UiStatusBar.Panels("pgbTempo").ProgressBarValue = 0

        ' The declaration year is fixed here and matches the year written by GeneraDichiarazione
        ' and the year checks in ControllaDati.
        lblANNODICHIARAZIONE.Text = "2016"

        ImpostaPrimoNumeroLibero() ' 20160513
    End Sub

    ''' <summary>
    ''' Writes a header-only sample file whose six semicolon-separated columns match the six columns
    ''' Importa requires. Any existing file at the chosen path is deleted first, so the StreamWriter
    ''' always starts from an empty file.
    ''' </summary>
    Private Sub cmdGeneraFileEsempio_Click(sender As Object, e As EventArgs) Handles cmdGeneraFileEsempio.Click
        On Error GoTo Errore
        Dim PathDest As String = ""

        SaveFileDialogCSV.FileName = "AnaDest.csv"

        SaveFileDialogCSV.Title = "Crea file CSV"
        SaveFileDialogCSV.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        If SaveFileDialogCSV.ShowDialog = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            PathDest = SaveFileDialogCSV.FileName
            ' With an empty path nothing is written, but the completion message below is still
            ' shown and the form is re-enabled.
            If PathDest <> "" Then
                Me.Enabled = False
                Me.UseWaitCursor = True

                'GENERIAMO IL FILE CON LE ANAGRAFICHE PER L'ESPORTAZIONE
                If File.Exists(PathDest) = True Then
                    Kill(PathDest)
                End If

                Using swObj As StreamWriter = New StreamWriter(PathDest, False, System.Text.Encoding.UTF8)
                    swObj.Write("1CodiceFiscale;")
                    swObj.Write("2PartitaIVA;")
                    swObj.Write("3Denominazione;")
                    swObj.Write("4Cognome;")
                    swObj.Write("5SNome;")
                    swObj.Write("6Sesso(M/F)")

                    swObj.Close()
                End Using
            End If
        End If

        MsgBox("Creazione file ultimata.", MsgBoxStyle.Information, "Crea file")
        Me.Enabled = True
        Me.UseWaitCursor = False

        Exit Sub
Errore:
        ' A result other than "N" resumes at the statement after the failing one. Otherwise End
        ' terminates the whole application.
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " - cmdGeneraFileEsempio_Click", False) <> "N" Then Resume Next
        End
    End Sub

    ''' <summary>
    ''' Nothing is written unless the file loads and has exactly six columns. Each row then updates
    ''' or inserts the recipient keyed on the cleaned fiscal code. In the second import mode it also
    ''' creates a declaration numbered from txtNUMERO upward, adding one per row.
    ''' </summary>
    Private Sub Importa()
        On Error GoTo Errore
        Dim PathCSV As String = ""
        Dim rs As ADODB.Recordset

        Dim cells As Chilkat.Csv
        Dim RigaAttuale As Long
        Dim PrevisteCelle As Integer
        Dim NrModello As Long = Me.txtNUMERO.Value

        Dim NrRighe As Long
        Dim NrColonne As Long

        cells = New Chilkat.Csv()
        ' When the checkbox is ticked, Chilkat treats the first line as column names, so it is not
        ' imported as data. Leave it unticked for a file without a header line.
        cells.HasColumnNames = chkIntestazioneSuPrimaRigaCSV.Checked

        OpenFileDialogCSV.Title = "Seleziona file CSV"
        OpenFileDialogCSV.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        If OpenFileDialogCSV.ShowDialog = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            PathCSV = OpenFileDialogCSV.FileName

            Dim success As Boolean = cells.LoadFile(PathCSV)
            ' A load failure exits before the form is disabled, so no UI state needs restoring
            ' here.
            If success = False Then
                MsgBox(cells.LastErrorText, MsgBoxStyle.Critical, Me.Text)
                Exit Sub
            End If

            Me.Enabled = False
            Me.UseWaitCursor = True

            UiStatusBar.Panels(0).Text = "Importazioni dati ... Attendere."

            NrRighe = cells.NumRows
            NrColonne = cells.NumColumns
            PrevisteCelle = 6

            ' The column check runs after the form was disabled, so this branch re-enables it
            ' before leaving.
            If NrColonne <> PrevisteCelle Then
                MsgBox("Nel file sono presenti " & NrColonne & " colonne invece che le " & PrevisteCelle & " richieste. File non conforme.", MsgBoxStyle.Information, "Controllo")
                Me.UseWaitCursor = False
                Me.Enabled = True
                Exit Sub
            End If

            UiStatusBar.Panels(1).Visible = True

            UiStatusBar.Panels(1).ProgressBarMaxValue = NrRighe
            UiStatusBar.Panels(1).ProgressBarMinValue = 0
            UiStatusBar.Panels(1).ProgressBarValue = 0

            ' Rows are zero-based, so the progress bar advances by one per row from 0 up to
            ' NrRighe.
            For RigaAttuale = 0 To NrRighe - 1
                Dato(0) = "1"
                ' The codes are stripped of separators and then cut to their fixed widths. "
                ' 12.345-678 " becomes "12345678", and a 20-character code keeps its first 16
                ' characters. Names and sex are upper-cased and cut to the widths their columns
                ' allow.
                Dato(1) = Tronca(TogliSpazi(cells.GetCell(RigaAttuale, 0)), 16) '"1CodiceFiscale;"
                Dato(2) = Tronca(TogliSpazi(cells.GetCell(RigaAttuale, 1)), 11) '"2PartitaIVA;"
                Dato(3) = UCase(Tronca(cells.GetCell(RigaAttuale, 2), 60))  '"3Denominazione;"
                Dato(4) = UCase(Tronca(cells.GetCell(RigaAttuale, 3), 24)) '"4Cognome;"
                Dato(5) = UCase(Tronca(cells.GetCell(RigaAttuale, 4), 20)) '"5SNome;"
                Dato(6) = UCase(Tronca(TogliSpazi(cells.GetCell(RigaAttuale, 5)), 1)) '"6Sesso(M/F)"

                ' A blank fiscal code skips the registry upsert. In mode two a declaration is
                ' still generated for that row, and ControllaDatiAnomalia flags it as an anomaly.
                If Trim(Dato(1)) <> "" Then
                    rs = New ADODB.Recordset
                    rs.Open("SELECT * FROM ANA_DESTINATARI WHERE DESTCF='" & Replace(Dato(1), "'", "''") & "'", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
                    ' An existing recipient with the same DESTCF is overwritten with the CSV
                    ' values, otherwise a new row is added. A duplicate code within the file
                    ' therefore leaves the values of its last occurrence.
                    If rs.EOF = True Then rs.AddNew()
                    rs.Fields("DESTCF").Value = Dato(1)
                    rs.Fields("DESTPIVA").Value = Dato(2)
                    rs.Fields("DESTCOGNOME").Value = Dato(4)
                    rs.Fields("DESTNOME").Value = Dato(5)
                    rs.Fields("DESTDENOMINAZIONE").Value = Dato(3)
                    rs.Fields("DESTSESSO").Value = Dato(6)
                    rs.Update()
                    rs.Close()
                End If

                ' Each declaration gets the next number, so three rows starting from 5 produce
                ' declarations 5, 6 and 7.
                If optTipoImport2.Checked Then
                    ControllaDatiAnomalia(Dato(1), Dato(2), Dato(4), Dato(5), Dato(3), Dato(6))
                    GeneraDichiarazione(Dato(1), Dato(2), Dato(4), Dato(5), Dato(3), Dato(6), NrModello)
                    NrModello = NrModello + 1
                End If

                UiStatusBar.Panels(1).ProgressBarValue = UiStatusBar.Panels(1).ProgressBarValue + 1
                ' Lets the status bar repaint while the loop runs on the UI thread.
                Application.DoEvents()
            Next

            UiStatusBar.Panels(1).ProgressBarValue = 0
            UiStatusBar.Panels(1).Visible = False

        End If

        Me.Enabled = True
        Me.UseWaitCursor = False
        MsgBox("Import terminato.", MsgBoxStyle.Information, Me.Text)
        ' A successful run closes and disposes the form with DialogResult OK, so the caller can
        ' tell a completed import from a cancelled one.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
        Me.Dispose()

        Exit Sub
Errore:
        ' Same handling as in the sample-file handler. Resuming continues with the next row
        ' operation, otherwise the application ends.
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " ImportaG", False) <> "N" Then Resume Next
        End
    End Sub

    ''' <summary>
    ''' Trims the value, removes dots, dashes, colons, semicolons and commas, and trims again after
    ''' each removal. "IT 01.234;" becomes "IT 01234". Inner spaces are kept.
    ''' </summary>
    Private Function TogliSpazi(tsCampo As Object) As String
        TogliSpazi = Trim(tsCampo)
        TogliSpazi = Trim(Replace(TogliSpazi, ".", ""))
        TogliSpazi = Trim(Replace(TogliSpazi, "-", ""))
        TogliSpazi = Trim(Replace(TogliSpazi, ":", ""))
        TogliSpazi = Trim(Replace(TogliSpazi, ";", ""))
        TogliSpazi = Trim(Replace(TogliSpazi, ",", ""))
    End Function

    ''' <summary>
    ''' Left never pads, so a value shorter than Lunghezza comes back unchanged and an empty value
    ''' stays empty.
    ''' </summary>
    Private Function Tronca(Campo As String, Lunghezza As Integer) As String
        Tronca = Microsoft.VisualBasic.Left(Campo, Lunghezza)
    End Function

    ''' <summary>
    ''' The three options are mutually exclusive ways of expressing the declaration: a single
    ''' operation amount, an amount up to a ceiling, or a date period. Each branch zeroes and
    ''' disables the inputs of the other two modes, so the record written by GeneraDichiarazione
    ''' carries values only for the chosen mode.
    ''' </summary>
    Private Sub optDicRif_CheckedChanged(sender As Object, e As EventArgs) Handles optDicRif1.CheckedChanged, optDicRif2.CheckedChanged, optDicRif3.CheckedChanged
        If optDicRif1.Checked = True Then
            txtIMPOPERAZIONE.Enabled = True
            txtIMPFINOACONCORRENZA.Value = 0
            txtIMPFINOACONCORRENZA.Enabled = False
            txtPERIODODA.Text = ""
            txtPERIODODA.Enabled = False
            txtPERIODOA.Text = ""
            txtPERIODOA.Enabled = False
        End If
        If optDicRif2.Checked = True Then
            txtIMPOPERAZIONE.Value = 0
            txtIMPOPERAZIONE.Enabled = False
            txtIMPFINOACONCORRENZA.Enabled = True
            txtPERIODODA.Text = ""
            txtPERIODODA.Enabled = False
            txtPERIODOA.Text = ""
            txtPERIODOA.Enabled = False
        End If
        If optDicRif3.Checked = True Then
            txtIMPOPERAZIONE.Value = 0
            txtIMPOPERAZIONE.Enabled = False
            txtIMPFINOACONCORRENZA.Value = 0
            txtIMPFINOACONCORRENZA.Enabled = False
            ' Empty period fields are prefilled with the first and last day of the declaration
            ' year. Existing values are kept.
            If txtPERIODODA.Text = "" Then txtPERIODODA.Text = "01/01/2016"
            txtPERIODODA.Enabled = True
            If txtPERIODOA.Text = "" Then txtPERIODOA.Text = "31/12/2016"
            txtPERIODOA.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' In the first import mode only the recipient registry is loaded. All declaration-related
    ''' groups are disabled, and ControllaDati skips its checks.
    ''' </summary>
    Private Sub optTipoImport1_CheckedChanged(sender As Object, e As EventArgs) Handles optTipoImport1.CheckedChanged
        grpNumero.Enabled = Not optTipoImport1.Checked
        grpDichiarazione.Enabled = Not optTipoImport1.Checked
        grpQA1.Enabled = Not optTipoImport1.Checked
        grpQA2.Enabled = Not optTipoImport1.Checked
        grpFirma.Enabled = Not optTipoImport1.Checked
        grpImpegno.Enabled = Not optTipoImport1.Checked
    End Sub

    Private Sub cmdImporta_Click(sender As Object, e As EventArgs) Handles cmdImporta.Click
        If ControllaDati() = True Then Importa()
    End Sub

    ''' <summary>
    ''' Appends one AB_MODELLO row for the current company. The header, commitment, signature and
    ''' quadro A1/A2 values come from the form's controls and the recipient values from the
    ''' arguments. The Anomalia flag must already have been set by ControllaDatiAnomalia for this
    ''' row. The form stays disabled on success, and Importa re-enables it when the loop ends.
    ''' </summary>
    Private Sub GeneraDichiarazione(DESTCF As String, DESTPIVA As String, DESTCOGNOME As String, DESTNOME As String, DESTDENOMINAZIONE As String, DESTSESSO As String, NRdic As Long)
        On Error GoTo Errore

        Dim TIPO_IMPEGNO As String

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Me.Enabled = False

        TIPO_IMPEGNO = "1"
        If optTIPO_IMPEGNO_2.Checked Then
            TIPO_IMPEGNO = "2"
        End If

        Dim rs As New ADODB.Recordset
        rs.Open("SELECT * FROM AB_MODELLO", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
        rs.AddNew()
        rs.Fields("CodiceAZ").Value = basModulo.CodAnaAzienda
        rs.Fields("DATAIMPEGNO").Value = txtDATAIMPEGNO.Text
        ' The commitment flag is true exactly when a commitment date was entered. ControllaDati
        ' makes that date mandatory only when the company has an intermediary.
        If Trim(txtDATAIMPEGNO.Text) = "" Then
            rs.Fields("IMPEGNO").Value = False
        Else
            rs.Fields("IMPEGNO").Value = True
        End If
        rs.Fields("INVIATO").Value = False
        rs.Fields("NUMERO").Value = NRdic
        rs.Fields("ANNO").Value = 2016
        rs.Fields("INTEGRATIVA").Value = False
        rs.Fields("PROTOCOLLO1").Value = ""
        rs.Fields("PROTOCOLLO2").Value = ""
        rs.Fields("FIRMA").Value = True
        rs.Fields("DATAFIRMA").Value = txtDATAFIRMA.Text
        rs.Fields("FIRMAST").Value = txtFIRMAST.Text
        rs.Fields("FIRMASTINT").Value = txtFIRMASTINT.Text
        ' Formatting Now as a short date and converting it back drops the time part, so the
        ' creation date is stored at midnight.
        rs.Fields("DATACREAZIONEMOD").Value = CDate(FormatDateTime(Now, vbShortDate))
        rs.Fields("TIPO_IMPEGNO").Value = TIPO_IMPEGNO
        rs.Fields("ACQUISTI").Value = optACQUISTI.Checked
        rs.Fields("IMPORTAZIONI").Value = optIMPORTAZIONI.Checked
        rs.Fields("IMPOPERAZIONE").Value = txtIMPOPERAZIONE.Value
        rs.Fields("IMPFINOACONCORRENZA").Value = txtIMPFINOACONCORRENZA.Value
        rs.Fields("PERIODODA").Value = txtPERIODODA.Text
        rs.Fields("PERIODOA").Value = txtPERIODOA.Text
        rs.Fields("DESCRIZIONEMERCE").Value = txtDESCRIZIONEMERCE.Text
        rs.Fields("ANNODICHIARAZIONE").Value = lblANNODICHIARAZIONE.Text
        rs.Fields("DOGANA").Value = False
        rs.Fields("DESTCF").Value = DESTCF
        rs.Fields("DESTPIVA").Value = DESTPIVA
        rs.Fields("DESTCOGNOME").Value = DESTCOGNOME
        rs.Fields("DESTNOME").Value = DESTNOME
        rs.Fields("DESTDENOMINAZIONE").Value = DESTDENOMINAZIONE
        rs.Fields("DESTSESSO").Value = DESTSESSO
        'AB_MODELLO per quadro A1 e A2
        rs.Fields("TIPOPLAFON").Value = "0"
        If optTIPOPLAFON_1.Checked Then rs.Fields("TIPOPLAFON").Value = "1"
        If optTIPOPLAFON_2.Checked Then rs.Fields("TIPOPLAFON").Value = "2"
        rs.Fields("DICIVAPRESENTATA").Value = chkDICIVAPRESENTATA.Checked
        rs.Fields("ESPORTAZIONI").Value = chkESPORTAZIONI.Checked
        rs.Fields("CESSIONIINTRA").Value = chkCESSIONIINTRA.Checked
        rs.Fields("CESSIONISANMARINO").Value = chkCESSIONISANMARINO.Checked
        rs.Fields("OPASSIMILATE").Value = chkOPASSIMILATE.Checked
        rs.Fields("OPSTRAORDINARIE").Value = chkOPSTRAORDINARIE.Checked
        rs.Fields("Anomalia").Value = Anomalia
        rs.Update()
        rs.Close()
        ' The shared connection is closed and reopened after every declaration. Importa has
        ' already closed its own recordset before this call, so nothing open on Base is lost.
        Base.Close()
        Base.Open()
        Application.DoEvents()
        Exit Sub
Errore:
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Me.Enabled = True
        ' On error the cursor and form are restored before the error is reported, because the
        ' success path leaves the form disabled.
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " Salva", False) <> "N" Then Resume Next
        End
    End Sub

    ''' <summary>
    ''' Returns True without any check in the first import mode. In the second mode it stops at the
    ''' first failing rule, moves focus to the offending control and returns False. The rules are:
    ''' commitment date required and valid when lblINTCF is not blank; signature date required and
    ''' valid; period dates valid, in the declaration year and in order; the field matching the
    ''' chosen reference mode filled in; and confirmation when no quadro A2 option is ticked.
    ''' </summary>
    Private Function ControllaDati() As Boolean
        On Error GoTo Errore
        ControllaDati = True

        If optTipoImport2.Checked Then
            If Trim(lblINTCF.Text) <> "" Then
                If txtDATAIMPEGNO.Text = "" Then
                    MsgBox("Data dell'impegno a trasmettere obbligatoria in presenza di intermediario.", MsgBoxStyle.Exclamation, "Controllo")
                    txtDATAIMPEGNO.Focus()
                    ControllaDati = False
                    Exit Function
                End If
                If IsDate(txtDATAIMPEGNO.Text) = False Then
                    MsgBox("Data dell'impegno a trasmettere non corretta.", MsgBoxStyle.Exclamation, "Controllo")
                    txtDATAIMPEGNO.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If
            If txtDATAFIRMA.Text = "" Then
                MsgBox("Data firma dichiarante obbligatoria in presenza della firma.", MsgBoxStyle.Exclamation, "Controllo")
                txtDATAFIRMA.Focus()
                ControllaDati = False
                Exit Function
            End If
            If IsDate(txtDATAFIRMA.Text) = False Then
                MsgBox("Data firma dichiarante non valida.", MsgBoxStyle.Exclamation, "Controllo")
                txtDATAFIRMA.Focus()
                ControllaDati = False
                Exit Function
            End If
            'END CONTROLLI QUADRO INTERMEDIARIO
            '
            'CONTROLLI QUADRO A
            If Trim(txtPERIODODA.Text) <> "" Then
                ' Check to see if character string can be converted to calendar 
                If IsDate(txtPERIODODA.Text) = False Then
                    MsgBox("Formato data errato.", MsgBoxStyle.Exclamation, "Controllo")
                    txtPERIODODA.Focus()
                    ControllaDati = False
                    Exit Function
                End If
                ' Year converts the text implicitly. This is safe only because IsDate has just
                ' accepted it.
                If Year(txtPERIODODA.Text) <> 2016 Then
                    MsgBox("La data di inzio periodo non è compresa nell'anno della dichiarazione.", MsgBoxStyle.Exclamation, "Controllo")
                    txtPERIODODA.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If

            If Trim(txtPERIODOA.Text) <> "" Then
                ' Check to see if character string can be converted to calendar  
                If IsDate(txtPERIODOA.Text) = False Then
                    MsgBox("Formato data errato.", MsgBoxStyle.Exclamation, "Controllo")
                    txtPERIODOA.Focus()
                    ControllaDati = False
                    Exit Function
                End If
                If Year(txtPERIODOA.Text) <> 2016 Then
                    MsgBox("La data di fine periodo non è compresa nell'anno della dichiarazione.", MsgBoxStyle.Exclamation, "Controllo")
                    txtPERIODOA.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If

            If Trim(txtPERIODOA.Text) <> "" Then
                If Trim(txtPERIODODA.Text) <> "" Then
                    ' Both bounds are known to be valid dates here, so CDate cannot fail. An end
                    ' equal to the start is allowed.
                    If CDate(txtPERIODOA.Text) < CDate(txtPERIODODA.Text) Then
                        MsgBox("La data di fine periodo non può essere minire della data di inizio periodo.", MsgBoxStyle.Exclamation, "Controllo")
                        txtPERIODOA.Focus()
                        ControllaDati = False
                        Exit Function
                    End If
                End If
            End If

            If optDicRif1.Checked Then
                ' A zero amount counts as missing, because optDicRif_CheckedChanged resets
                ' inactive amounts to 0.
                If Me.txtIMPOPERAZIONE.Value = 0 Then
                    MsgBox("Indicare un valore.", MsgBoxStyle.Exclamation, "Controllo")
                    txtIMPOPERAZIONE.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If

            If optDicRif2.Checked Then
                If Me.txtIMPFINOACONCORRENZA.Value = 0 Then
                    MsgBox("Indicare un valore.", MsgBoxStyle.Exclamation, "Controllo")
                    txtIMPFINOACONCORRENZA.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If

            If optDicRif3.Checked Then
                If txtPERIODODA.Text = "" Then
                    MsgBox("Indicare il periodo.", MsgBoxStyle.Exclamation, "Controllo")
                    txtPERIODODA.Focus()
                    ControllaDati = False
                    Exit Function
                End If
                If txtPERIODOA.Text = "" Then
                    MsgBox("Indicare il periodo.", MsgBoxStyle.Exclamation, "Controllo")
                    txtPERIODOA.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If

            'CONTROLLI QUADRO A2
            If chkDICIVAPRESENTATA.Checked = False Then
                If chkESPORTAZIONI.Checked = False Then
                    If chkCESSIONIINTRA.Checked = False Then
                        If chkCESSIONISANMARINO.Checked = False Then
                            If chkOPASSIMILATE.Checked = False Then
                                If chkOPSTRAORDINARIE.Checked = False Then
                                    ' The default button is No, so pressing Enter blocks the
                                    ' import. Only an explicit Yes accepts a declaration with no
                                    ' plafond operations ticked.
                                    If MsgBox("Non è stata selezionata nessuna opzione nelle operazioni che concorrono alla formazione del plafond (quadro A2). Forzatura?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Controllo") = MsgBoxResult.No Then
                                        ControllaDati = False
                                        Exit Function
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        Exit Function
Errore:
        ' When the error handler resumes, the function keeps whatever result was last assigned,
        ' which is True unless a rule had already failed.
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " ControllaDati", False) <> "N" Then Resume Next
        End
    End Function

    ''' <summary>
    ''' Resets Anomalia and then sets it on the first problem found. A blank fiscal code or an
    ''' invalid fiscal code ends the check early, so the VAT number is then not examined. An
    ''' all-digit fiscal code is validated as an Italian VAT number, any other code with
    ''' CheckCodFiscale. A blank or invalid VAT number also flags the row, even when the fiscal code
    ''' is valid.
    ''' </summary>
    Private Sub ControllaDatiAnomalia(DESTCF As String, DESTPIVA As String, DESTCOGNOME As String, DESTNOME As String, DESTDENOMINAZIONE As String, DESTSESSO As String)
        Anomalia = False

        '-1-
        If Trim(DESTCF) = "" Then
            Anomalia = True
            Exit Sub
        End If

        '-2-
        If Trim(DESTCF) <> "" Then
            If IsNumeric(DESTCF) = True Then
                If CheckPartitaIVA(DESTCF, "IT") = False Then
                    Anomalia = True
                    Exit Sub
                End If
            Else
                If CheckCodFiscale(DESTCF) = False Then
                    Anomalia = True
                    Exit Sub
                End If
            End If
        End If

        '-3-
        If Trim(DESTPIVA) = "" Then
            Anomalia = True
        Else
            If Trim(DESTPIVA) <> "" Then
                If CheckPartitaIVA(DESTPIVA, "IT") = False Then
                    Anomalia = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Scans every NUMERO of the current company, across all years, and proposes the highest
    ''' numeric value plus one. Values 3, 7 and a null give 8, and a company with no declarations
    ''' gets 1. Null and non-numeric values never raise the maximum.
    ''' </summary>
    Private Sub ImpostaPrimoNumeroLibero()
        'RECUPERIAMO IL PRIMO NUMERO DISPONIBILE
        Dim TrovatoNumero As Integer

        Dim rs As New ADODB.Recordset
        rs.Open("SELECT NUMERO FROM AB_MODELLO WHERE CodiceAz='" & Replace(CodAnaAzienda, "'", "''") & "'", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)

        Dim SNumeroLetto As String = 0
        TrovatoNumero = 0
        While rs.EOF = False
            ' On a null value SNumeroLetto keeps the previous row's number, which cannot change
            ' the maximum already taken from that row.
            If IsDBNull(rs.Fields("NUMERO").Value) = False Then
                SNumeroLetto = rs.Fields("NUMERO").Value
            End If
            If IsNumeric(SNumeroLetto) = True Then
                If CInt(SNumeroLetto) > TrovatoNumero Then TrovatoNumero = CInt(SNumeroLetto)
            End If
            rs.MoveNext()
        End While

        rs.Close()

        txtNUMERO.Text = TrovatoNumero + 1
    End Sub

End Class
