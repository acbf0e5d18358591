' Validates the declaration form's fields and writes them as one row of AB_MODELLO through ADO.
' ControllaDati checks the fields in a fixed order and stops at the first blocking problem: it
' shows a message, selects the tab holding the field, focuses the field and returns False. When
' the user forces a problem instead, the shared Anomalia flag is set and the check goes on. Salva
' copies every field, plus that flag, into a new or existing row chosen by the ID in lblID, then
' calls Salva_Ana_Destinatari, so the saved flag is whatever the latest ControllaDati run left.
' Both routines pass runtime errors to GestioneERRORE, whose answer decides between resuming and
' ending the program.
Partial Public Class frmModello
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when every check passes or is forced. A failed check exits at once, so
    ''' each call reports only the first problem found.
    ''' </summary>
    Private Function ControllaDati() As Boolean

        ' Cleared at the start so that a forced anomaly from an earlier run does not carry over.
        ' The label's visibility follows the flag every time it changes.
        Anomalia = False
        lblAnomalia.Visible = Anomalia

        ' The handler resumes at the next statement, so a runtime error inside a check skips ahead
        ' instead of aborting validation. The function can then still reach the end and return
        ' True.
        On Error GoTo errori

        ' Default result. Every blocking branch sets False before Exit Function, so reaching the
        ' end means success.
        ControllaDati = True


        ' A non-blank intermediary code makes the commitment date both required and parseable as a
        ' date.
        If Trim(lblINTCF.Text) <> "" Then
            If txtDATAIMPEGNO.Text = "" Then
                MsgBox("Data dell'impegno a trasmettere obbligatoria in presenza di intermediario.", vbExclamation, "Controllo")
                tabModello.TabPages("UiTabPageDati").Selected = True
                txtDATAIMPEGNO.Focus()
                ControllaDati = False
                Exit Function
            ElseIf Not IsDate(txtDATAIMPEGNO.Text) Then
                MsgBox("Data dell'impegno a trasmettere non corretta.", vbExclamation, "Controllo")
                tabModello.TabPages("UiTabPageDati").Selected = True
                txtDATAIMPEGNO.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If

        ' The signature date is required only when the signature box is checked.
        If chkFIRMA.Checked = True Then
            If txtDATAFIRMA.Text = "" Then
                MsgBox("Data firma dichiarante obbligatoria in presenza della firma.", vbExclamation, "Controllo")
                tabModello.TabPages("UiTabPageDati").Selected = True
                txtDATAFIRMA.Focus()
                ControllaDati = False
                Exit Function
            ElseIf Not IsDate(txtDATAFIRMA.Text) Then
                MsgBox("Data firma dichiarante non valida.", vbExclamation, "Controllo")
                tabModello.TabPages("UiTabPageDati").Selected = True
                txtDATAFIRMA.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If

        ' Purchase case. A checked Dogana box blocks outright. Otherwise the recipient tax code is
        ' required and must pass a format check.
        If optACQUISTI.Checked Then
            If chkDOGANA.Checked Then
                MsgBox("Il campo 'Dogana' va selezionato solo in caso di importazioni", vbExclamation, "Controllo")
                tabModello.TabPages("UiTabPageDichiarazione").Selected = True
                chkDOGANA.Focus()
                ControllaDati = False
                Exit Function
            Else
                If Trim(txtDESTCF.Text) = "" Then
                    MsgBox("Codice fiscale destinatario obbligatorio.", vbExclamation, "Controllo")
                    tabModello.TabPages("UiTabPageDichiarazione").Selected = True
                    txtDESTCF.Focus()
                    ControllaDati = False
                    Exit Function
                End If
                If Not Trim(txtDESTCF.Text) = "" Then
                    ' An all-digit code is validated with the VAT-number rule for "IT", and any
                    ' other code with the personal tax-code rule. For example, "01234567890" goes
                    ' to CheckPartitaIVA.
                    If IsNumeric(txtDESTCF.Text) Then
                        If Not basCheckCFPIVA.CheckPartitaIVA(txtDESTCF.Text, "IT") Then
                            ' vbDefaultButton2 makes No the default button, so pressing Enter
                            ' refuses the forcing. Yes records an anomaly and lets validation
                            ' continue.
                            If MsgBox("Campo 'codice fiscale destinatario' formalmente errato. Forzatura?", vbQuestion + vbDefaultButton2 + vbYesNo, "Controllo") = vbNo Then
                                tabModello.TabPages("UiTabPageDichiarazione").Selected = True
                                txtDESTCF.Focus()
                                ControllaDati = False
                                Exit Function
                            Else
                                Anomalia = True
                                lblAnomalia.Visible = Anomalia
                            End If
                        End If
                    Else
                        If Not basCheckCFPIVA.CheckCodFiscale(txtDESTCF.Text) Then
                            If MsgBox("Campo 'codice fiscale destinatario' formalmente errato. Forzatura?", vbQuestion + vbDefaultButton2 + vbYesNo, "Controllo") = vbNo Then
                                tabModello.TabPages("UiTabPageDichiarazione").Selected = True
                                txtDESTCF.Focus()
                                ControllaDati = False
                                Exit Function
                            Else
                                Anomalia = True
                                lblAnomalia.Visible = Anomalia
                            End If
                        End If
                    End If
                End If
            End If
            ' This check sits outside the Dogana Else. Because a checked Dogana box has already
            ' exited, it runs only for purchases without Dogana.
            If Trim(txtDESTPIVA.Text) = "" Then
                MsgBox("Partita IVA destinatario obbligatorio.", vbExclamation, "Controllo")
                tabModello.TabPages("UiTabPageDichiarazione").Selected = True
                txtDESTPIVA.Focus()
                ControllaDati = False
                Exit Function
            End If
            If Not Trim(txtDESTPIVA.Text) = "" Then
                If Not basCheckCFPIVA.CheckPartitaIVA(txtDESTPIVA.Text, "IT") Then
                    If MsgBox("Partita IVA destinatario formalmente errato. Forzatura?", vbQuestion + vbDefaultButton2 + vbYesNo, "Controllo") = vbNo Then
                        tabModello.TabPages("UiTabPageDichiarazione").Selected = True
                        txtDESTPIVA.Focus()
                        ControllaDati = False
                        Exit Function
                    Else
                        Anomalia = True
                        lblAnomalia.Visible = Anomalia
                    End If
                End If
            End If
        End If


        ' Period dates are optional here, but when given they must parse and fall in 2016, the
        ' year Salva stores in ANNO.
        If Trim(txtPERIODODA.Text) <> "" Then
            If Not IsDate(txtPERIODODA.Text) Then
                MsgBox("Formato data errato.", vbExclamation, "Controllo")
                tabModello.TabPages("UiTabPageDichiarazione").Selected = True
                txtPERIODODA.Focus()
                ControllaDati = False
                Exit Function
            ElseIf DateAndTime.Year(CDate(txtPERIODODA.Text)) <> 2016 Then
                MsgBox("La data di inzio periodo non è compresa nell'anno della dichiarazione.", vbExclamation, "Controllo")
                tabModello.TabPages("UiTabPageDichiarazione").Selected = True
                txtPERIODODA.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If

        If Trim(txtPERIODOA.Text) <> "" Then
            If Not IsDate(txtPERIODOA.Text) Then
                MsgBox("Formato data errato.", vbExclamation, "Controllo")
                tabModello.TabPages("UiTabPageDichiarazione").Selected = True
                txtPERIODOA.Focus()
                ControllaDati = False
                Exit Function
            ElseIf DateAndTime.Year(CDate(txtPERIODOA.Text)) <> 2016 Then
                MsgBox("La data di fine periodo non è compresa nell'anno della dichiarazione.", vbExclamation, "Controllo")
                tabModello.TabPages("UiTabPageDichiarazione").Selected = True
                txtPERIODOA.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If
        ' Reached only after both dates have passed the checks above. They are compared as dates,
        ' so an end date earlier than the start date blocks the save.
        If Trim(txtPERIODOA.Text) <> "" Then
            If Trim(txtPERIODODA.Text) <> "" Then
                If CDate(txtPERIODOA.Text) < CDate(txtPERIODODA.Text) Then
                    MsgBox("La data di fine periodo non può essere minire della data di inizio periodo.", vbExclamation, "Controllo")
                    tabModello.TabPages("UiTabPageDichiarazione").Selected = True
                    txtPERIODOA.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If
        End If


        ' This applies whatever the purchase/import option is. A recipient code needs a VAT
        ' number, and then either a surname with a first name, or a company name.
        If Trim(txtDESTCF.Text) <> "" Then
            If Trim(txtDESTPIVA.Text) = "" Then
                MsgBox("Partita IVA destinatario obbligatorio.", vbExclamation, "Controllo")
                tabModello.TabPages("UiTabPageDichiarazione").Selected = True
                txtDESTPIVA.Focus()
                ControllaDati = False
                Exit Function
            End If
            If Trim(txtDESTCOGNOME.Text) <> "" Then
                If Trim(txtDESTNOME.Text) = "" Then
                    MsgBox("Nome destinatario obbligatorio.", vbExclamation, "Controllo")
                    tabModello.TabPages("UiTabPageDichiarazione").Selected = True
                    txtDESTNOME.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            Else
                If Trim(txtDESTDENOMINAZIONE.Text) = "" Then
                    MsgBox("Indicare il cognome o la denominazione del destinatario.", vbExclamation, "Controllo")
                    tabModello.TabPages("UiTabPageDichiarazione").Selected = True
                    txtDESTDENOMINAZIONE.Focus()
                    ControllaDati = False
                    Exit Function
                End If
            End If
        End If
        ' Any first name requires a sex choice in the combo. The combo is tested for both an empty
        ' and a missing selected value.
        If Not Trim(txtDESTNOME.Text) = "" Then
            If cmbDESTSESSO.SelectedValue = "" Or cmbDESTSESSO.SelectedValue = Nothing Then
                MsgBox("Sesso destinatario obbligatorio.", vbExclamation, "Controllo")
                tabModello.TabPages("UiTabPageDichiarazione").Selected = True
                cmbDESTSESSO.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If

        '
        ' Dichiarazioni integrative
        '

        If chkINTEGRATIVA.Checked Then
            ' For an integrative declaration, the two protocol parts must be exactly 17 and 6
            ' characters long. Only the length is checked.
            If Not Len(Me.txtPROTOCOLLO1.Text) = 17 Then
                MsgBox("Numero protocollo di invio non corretto.", vbExclamation, "Controllo prima parte n.protocollo (17 numeri)")
                tabModello.TabPages("UiTabPageDichiarazione").Selected = True
                txtPROTOCOLLO1.Focus()
                ControllaDati = False
                Exit Function
            End If
            If Not Len(Me.txtPROTOCOLLO2.Text) = 6 Then
                MsgBox("Numero protocollo di invio non corretto.", vbExclamation, "Controllo seconda parte n.protocollo (6 numeri)")
                tabModello.TabPages("UiTabPageDichiarazione").Selected = True
                txtPROTOCOLLO2.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If


        ' Each reference option requires its own data: a non-zero operation amount, a non-zero
        ' up-to amount, or both period dates.
        If optDicRif1.Checked Then
            If txtIMPOPERAZIONE.Value = 0 Then
                MsgBox("Indicare un valore.", vbExclamation, "Controllo")
                tabModello.TabPages("UiTabPageDichiarazione").Selected = True
                txtIMPOPERAZIONE.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If

        If optDicRif2.Checked Then
            If txtIMPFINOACONCORRENZA.Value = 0 Then
                MsgBox("Indicare un valore.", vbExclamation, "Controllo")
                tabModello.TabPages("UiTabPageDichiarazione").Selected = True
                txtIMPFINOACONCORRENZA.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If

        If optDicRif3.Checked Then
            ' Only emptiness is checked here. Format, year and order were checked earlier whenever
            ' the text was non-blank.
            If txtPERIODODA.Text = "" Then
                MsgBox("Indicare il periodo.", vbExclamation, "Controllo")
                tabModello.TabPages("UiTabPageDichiarazione").Selected = True
                txtPERIODODA.Focus()
                ControllaDati = False
                Exit Function
            End If
            If txtPERIODOA.Text = "" Then
                MsgBox("Indicare il periodo.", vbExclamation, "Controllo")
                tabModello.TabPages("UiTabPageDichiarazione").Selected = True
                txtPERIODOA.Focus()
                ControllaDati = False
                Exit Function
            End If
        End If

        '
        '  Controlli 2016
        '

        If chkDICIVAPRESENTATA.Checked = False Then
            ' When the VAT-return box is unchecked and none of the five operation boxes is
            ' checked, the user must force the save or go back. No switches to the quadro A tab
            ' without focusing a control.
            If Me.chkESPORTAZIONI.Checked = False Then
                If Me.chkCESSIONIINTRA.Checked = False Then
                    If Me.chkCESSIONISANMARINO.Checked = False Then
                        If Me.chkOPASSIMILATE.Checked = False Then
                            If Me.chkOPSTRAORDINARIE.Checked = False Then
                                If MsgBox("Non è stata selezionata nessuna opzione nelle operazioni che concorrono alla formazione del plafond (quadro A2). Forzatura?", vbYesNo + vbQuestion + vbDefaultButton2, "Controllo") = vbNo Then
                                    tabModello.TabPages("UiTabPageQuadroA").Selected = True
                                    ControllaDati = False
                                    Exit Function
                                Else
                                    Anomalia = True
                                    lblAnomalia.Visible = Anomalia
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' Leaves before the handler label so a successful run does not fall into it.
        Exit Function


errori:
        ' Any answer other than "N" resumes at the statement after the one that failed. "N" runs
        ' End, which terminates the application.
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " ControllaDati", False) <> "N" Then Resume Next Else End


    End Function

    ''' <summary>
    ''' Does not validate anything itself. Every value is copied from the controls as it stands, and
    ''' text date fields are assigned as raw text.
    ''' </summary>
    Private Sub Salva()

        On Error GoTo errori

        ' Wait cursor and a disabled form during the save. Both are restored on the success path
        ' and in the error handler.
        Cursor.Current = Cursors.WaitCursor
        Me.Enabled = False

        ' Impegno al trasmissione
        Dim varTipoImpegno As String = "1"
        ' TIPO_IMPEGNO is "1" unless the second commitment option is selected.
        If Me.optTIPO_IMPEGNO_2.Checked Then
            varTipoImpegno = "2"
        End If


        Dim rs As New ADODB.Recordset
        ' ID "0" marks a new declaration. The keyset cursor with optimistic locking lets rows be
        ' added and updated.
        If lblID.Text = "0" Then
            rs.Open("SELECT * FROM AB_MODELLO", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
            rs.AddNew()
        Else
            ' CLng turns the label text into a number before it is put into the query. Non-numeric
            ' text raises an error that the handler below deals with.
            rs.Open("SELECT * FROM AB_MODELLO WHERE ID=" & CLng(lblID.Text) & "", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
            ' If the stored ID no longer exists, a new row is added instead of failing, and its
            ' ID is taken below as for a new declaration.
            If rs.EOF Then rs.AddNew() : lblID.Text = "0"
        End If

        ' CodiceAZ is filled from CodAnaAzienda on every save, for new and existing rows alike.
        rs("CodiceAZ").Value = CodAnaAzienda
        rs("DATAIMPEGNO").Value = txtDATAIMPEGNO.Text
        ' IMPEGNO is derived from the date text. Blank (after trimming) gives False; any other
        ' text gives True.
        If Trim(txtDATAIMPEGNO.Text) = "" Then
            rs("IMPEGNO").Value = False
        Else
            rs("IMPEGNO").Value = True
        End If

        ' Every save marks the row as not sent, including a row that was sent before.
        rs("INVIATO").Value = False

        rs("NUMERO").Value = txtNUMERO.Text
        ' The year is fixed at 2016, matching the year checks in ControllaDati.
        rs("ANNO").Value = 2016
        rs("INTEGRATIVA").Value = Me.chkINTEGRATIVA.Checked
        ' The protocol columns are emptied when the declaration is not integrative, so earlier
        ' values are not left in the row.
        If chkINTEGRATIVA.Checked Then
            rs("PROTOCOLLO1").Value = txtPROTOCOLLO1.Text
            rs("PROTOCOLLO2").Value = txtPROTOCOLLO2.Text
        Else
            rs("PROTOCOLLO1").Value = ""
            rs("PROTOCOLLO2").Value = ""
        End If
        rs("FIRMA").Value = chkFIRMA.Checked
        rs("DATAFIRMA").Value = txtDATAFIRMA.Text
        rs("FIRMAST").Value = txtFIRMAST.Text
        rs("FIRMASTINT").Value = txtFIRMASTINT.Text

        ' Keeps the creation date shown in the label when it parses. Otherwise it uses today's
        ' date, with the time dropped by formatting it as a short date and converting it back.
        If IsDate(lblDATACREAZIONEMOD.Text) Then
            rs("DATACREAZIONEMOD").Value = CDate(lblDATACREAZIONEMOD.Text)
        Else
            rs("DATACREAZIONEMOD").Value = CDate(FormatDateTime(Now, DateFormat.ShortDate))
        End If
        ' Impegno al trasmissione
        rs("TIPO_IMPEGNO").Value = varTipoImpegno

        rs("ACQUISTI").Value = optACQUISTI.Checked
        rs("IMPORTAZIONI").Value = optIMPORTAZIONI.Checked
        rs("IMPOPERAZIONE").Value = txtIMPOPERAZIONE.Value
        rs("IMPFINOACONCORRENZA").Value = txtIMPFINOACONCORRENZA.Value
        rs("PERIODODA").Value = txtPERIODODA.Text
        rs("PERIODOA").Value = txtPERIODOA.Text
        rs("DESCRIZIONEMERCE").Value = txtDESCRIZIONEMERCE.Text
        rs("ANNODICHIARAZIONE").Value = lblANNODICHIARAZIONE.Text
        rs("DOGANA").Value = chkDOGANA.Checked
        rs("DESTCF").Value = txtDESTCF.Text
        rs("DESTPIVA").Value = txtDESTPIVA.Text
        rs("DESTCOGNOME").Value = txtDESTCOGNOME.Text
        rs("DESTNOME").Value = txtDESTNOME.Text
        rs("DESTDENOMINAZIONE").Value = txtDESTDENOMINAZIONE.Text
        rs("DESTSESSO").Value = cmbDESTSESSO.Text
        ' Starts at "0". Options 1 and 2 overwrite it in turn, so if both were checked, "2" would
        ' win because it is assigned last.
        rs("TIPOPLAFON").Value = "0"
        If optTIPOPLAFON_1.Checked = True Then rs("TIPOPLAFON").Value = "1"
        If optTIPOPLAFON_2.Checked = True Then rs("TIPOPLAFON").Value = "2"


        ' Controlli 2016
        rs("DICIVAPRESENTATA").Value = chkDICIVAPRESENTATA.Checked
        rs("ESPORTAZIONI").Value = chkESPORTAZIONI.Checked
        rs("CESSIONIINTRA").Value = chkCESSIONIINTRA.Checked
        rs("CESSIONISANMARINO").Value = chkCESSIONISANMARINO.Checked
        rs("OPASSIMILATE").Value = chkOPASSIMILATE.Checked
        rs("OPSTRAORDINARIE").Value = chkOPSTRAORDINARIE.Checked

        ' Stores the flag left by the latest ControllaDati run, and refreshes the label to match.
        rs("Anomalia").Value = Anomalia
        lblAnomalia.Visible = Anomalia

        ' For a new row, including the fallback when the stored ID was missing, the record's ID is
        ' copied into lblID. The next save then opens this row by ID instead of adding another.
        If lblID.Text = "0" Then
            lblID.Text = rs("ID").Value
        End If

        ' Update writes the field values to AB_MODELLO. The recordset is closed before the
        ' recipient save.
        rs.Update()
        rs.Close()

        ' Runs only after the declaration row has been written and the recordset closed.
        Salva_Ana_Destinatari()

        ' Hides the status-bar time panel and the progress bar.
        stbPanelLeftTempo.Visible = False
        pgbTempo.Visible = False

        Cursor.Current = Cursors.Default
        Me.Enabled = True
        ' Lets pending window messages run so the restored cursor and re-enabled form show at
        ' once.
        Application.DoEvents()

        Exit Sub


errori:
        ' Restores the cursor and the form before GestioneERRORE runs. On Resume Next, Salva
        ' continues after the failing statement, so a failed Update still reaches Close and the
        ' later steps.
        Cursor.Current = Cursors.Default
        Me.Enabled = True
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " Salva", False) <> "N" Then Resume Next Else End
    End Sub


End Class
