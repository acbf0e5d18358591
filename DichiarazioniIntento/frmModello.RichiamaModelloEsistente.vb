' Fills the form's controls from one AB_MODELLO row picked by ID, or, when no row has that ID,
' sets up a new model by proposing the next NUMERO for the current company. Both queries read
' through basModulo.Base with read-only keyset recordsets. The reference options are derived from
' amount and period values after those fields are loaded. Any runtime error goes to
' GestioneERRORE, which decides whether to continue at the next statement or end the program.
Imports ADODB

Partial Public Class frmModello
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtNUMERO As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblANNODICHIARAZIONE As System.Windows.Forms.Label
    Friend WithEvents optIMPORTAZIONI As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optACQUISTI As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optDicRif3 As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optDicRif2 As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optDicRif1 As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents lblAnomalia As System.Windows.Forms.Label

    ''' <summary>
    ''' Any rmID that matches no row takes the new-model branch rather than raising an error.
    ''' </summary>
    Public Sub RichiamaModelloEsistente(ByVal rmID As Long)
        On Error GoTo errorHandler

        Dim strSQL As String

        Dim WHERE_NUMERO As String

        Dim RS As Recordset
  
        ' rmID is a Long, so the concatenated WHERE clause can only hold a number.
        WHERE_NUMERO = " WHERE ID=" & rmID & ""

        RS = New ADODB.Recordset

        Cursor.Current = Cursors.WaitCursor

        ' Sets today's date before the query because the new-model branch never sets this label
        ' itself.
        lblDATACREAZIONEMOD.Text = FormatDateTime(Now(), DateFormat.ShortDate)

        strSQL = "SELECT * FROM AB_MODELLO " & WHERE_NUMERO & ""
        RS.Open(strSQL, basModulo.Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
        If Not RS.EOF Then


            lblID.Text = RS.Fields("ID").Value

            If Not IsDBNull(RS.Fields("NUMERO").Value) Then txtNUMERO.Text = RS.Fields("NUMERO").Value
            If Not IsDBNull(RS.Fields("DATACREAZIONEMOD").Value) Then
                lblDATACREAZIONEMOD.Text = RS.Fields("DATACREAZIONEMOD").Value
            Else
                lblDATACREAZIONEMOD.Text = FormatDateTime(Now(), DateFormat.ShortDate)
            End If


            If Not IsDBNull(RS.Fields("DATAIMPEGNO").Value) Then txtDATAIMPEGNO.Text = RS.Fields("DATAIMPEGNO").Value
            If Not IsDBNull(RS.Fields("FIRMA").Value) Then chkFIRMA.Checked = RS.Fields("FIRMA").Value
            If Not IsDBNull(RS.Fields("DATAFIRMA").Value) Then txtDATAFIRMA.Text = RS.Fields("DATAFIRMA").Value
            If Not IsDBNull(RS.Fields("FIRMASTINT").Value) Then txtFIRMASTINT.Text = RS.Fields("FIRMASTINT").Value
            If Not IsDBNull(RS.Fields("FIRMAST").Value) Then txtFIRMAST.Text = RS.Fields("FIRMAST").Value


            ' Type 1 is the default; any non-null TIPO_IMPEGNO other than "1" selects type 2.
            optTIPO_IMPEGNO_1.Checked = True
            optTIPO_IMPEGNO_2.Checked = False
            If Not IsDBNull(RS.Fields("TIPO_IMPEGNO").Value) Then
                If RS.Fields("TIPO_IMPEGNO").Value = "1" Then
                    optTIPO_IMPEGNO_1.Checked = True
                    optTIPO_IMPEGNO_2.Checked = False
                Else
                    optTIPO_IMPEGNO_1.Checked = False
                    optTIPO_IMPEGNO_2.Checked = True
                End If
            End If

            If Not IsDBNull(RS.Fields("INTEGRATIVA").Value) Then chkINTEGRATIVA.Checked = RS.Fields("INTEGRATIVA").Value
            If Not IsDBNull(RS.Fields("PROTOCOLLO1").Value) Then txtPROTOCOLLO1.Text = RS.Fields("PROTOCOLLO1").Value
            If Not IsDBNull(RS.Fields("PROTOCOLLO2").Value) Then txtPROTOCOLLO2.Text = RS.Fields("PROTOCOLLO2").Value

            If Not IsDBNull(RS.Fields("ACQUISTI").Value) Then optACQUISTI.Checked = RS.Fields("ACQUISTI").Value
            If Not IsDBNull(RS.Fields("IMPORTAZIONI").Value) Then optIMPORTAZIONI.Checked = RS.Fields("IMPORTAZIONI").Value


            If Not IsDBNull(RS.Fields("ANNODICHIARAZIONE").Value) Then lblANNODICHIARAZIONE.Text = RS.Fields("ANNODICHIARAZIONE").Value
            If Not IsDBNull(RS.Fields("DESCRIZIONEMERCE").Value) Then txtDESCRIZIONEMERCE.Text = RS.Fields("DESCRIZIONEMERCE").Value
            If Not IsDBNull(RS.Fields("IMPOPERAZIONE").Value) Then txtIMPOPERAZIONE.Value = RS.Fields("IMPOPERAZIONE").Value
            If Not IsDBNull(RS.Fields("IMPFINOACONCORRENZA").Value) Then txtIMPFINOACONCORRENZA.Value = RS.Fields("IMPFINOACONCORRENZA").Value
            If Not IsDBNull(RS.Fields("PERIODODA").Value) Then txtPERIODODA.Text = RS.Fields("PERIODODA").Value
            If Not IsDBNull(RS.Fields("PERIODOA").Value) Then txtPERIODOA.Text = RS.Fields("PERIODOA").Value

            If txtIMPOPERAZIONE.Value <> 0 Then optDicRif1.Checked = True
            If txtIMPFINOACONCORRENZA.Value <> 0 Then optDicRif2.Checked = True
            If Trim(txtPERIODODA.Text) <> "" Then optDicRif3.Checked = True

            If Not IsDBNull(RS.Fields("DOGANA").Value) Then chkDOGANA.Checked = RS.Fields("DOGANA").Value
            If Not IsDBNull(RS.Fields("DESTCF").Value) Then txtDESTCF.Text = RS.Fields("DESTCF").Value
            If Not IsDBNull(RS.Fields("DESTPIVA").Value) Then txtDESTPIVA.Text = RS.Fields("DESTPIVA").Value
            If Not IsDBNull(RS.Fields("DESTCOGNOME").Value) Then txtDESTCOGNOME.Text = RS.Fields("DESTCOGNOME").Value
            If Not IsDBNull(RS.Fields("DESTNOME").Value) Then txtDESTNOME.Text = RS.Fields("DESTNOME").Value
            If Not IsDBNull(RS.Fields("DESTDENOMINAZIONE").Value) Then txtDESTDENOMINAZIONE.Text = RS.Fields("DESTDENOMINAZIONE").Value
            If Not IsDBNull(RS.Fields("DESTSESSO").Value) Then cmbDESTSESSO.Text = RS.Fields("DESTSESSO").Value


            ' A TIPOPLAFON value other than "1" or "2" leaves both options as they were.
            If Not IsDBNull(RS.Fields("TIPOPLAFON").Value) Then
                If RS.Fields("TIPOPLAFON").Value = "1" Then optTIPOPLAFON_1.Checked = True
                If RS.Fields("TIPOPLAFON").Value = "2" Then optTIPOPLAFON_2.Checked = True
            End If

            If Not IsDBNull(RS.Fields("DICIVAPRESENTATA").Value) Then chkDICIVAPRESENTATA.Checked = RS.Fields("DICIVAPRESENTATA").Value
            If Not IsDBNull(RS.Fields("ESPORTAZIONI").Value) Then chkESPORTAZIONI.Checked = RS.Fields("ESPORTAZIONI").Value
            If Not IsDBNull(RS.Fields("CESSIONIINTRA").Value) Then chkCESSIONIINTRA.Checked = RS.Fields("CESSIONIINTRA").Value
            If Not IsDBNull(RS.Fields("CESSIONISANMARINO").Value) Then chkCESSIONISANMARINO.Checked = RS.Fields("CESSIONISANMARINO").Value
            If Not IsDBNull(RS.Fields("OPASSIMILATE").Value) Then chkOPASSIMILATE.Checked = RS.Fields("OPASSIMILATE").Value
            If Not IsDBNull(RS.Fields("OPSTRAORDINARIE").Value) Then chkOPSTRAORDINARIE.Checked = RS.Fields("OPSTRAORDINARIE").Value
            ' When the column is null, Anomalia keeps the value it held before this call.
            If Not IsDBNull(RS.Fields("Anomalia").Value) Then Anomalia = RS.Fields("Anomalia").Value
            lblAnomalia.Visible = Anomalia

        Else

            Dim rsX As New ADODB.Recordset
            ' Reads every NUMERO stored for the company in CodAnaAzienda, with single quotes
            ' doubled so the code can sit inside the SQL literal.
            rsX.Open("SELECT NUMERO FROM AB_MODELLO WHERE CodiceAz='" & Replace(CodAnaAzienda, "'", "''") & "'", basModulo.Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)

            Dim NUMERO As String
            ' NUMERO is not reset per row, so a row with a null NUMERO tests the previous row's
            ' value again, which cannot raise the maximum.
            NUMERO = 0

            Dim MAXNumero As Integer
            MAXNumero = 0

            While Not rsX.EOF
                If Not IsDBNull(rsX.Fields("NUMERO").Value) Then
                    NUMERO = rsX.Fields("NUMERO").Value
                End If
                ' Values that are not numeric are skipped. For example, "3", "7" and "A12" give a
                ' maximum of 7. A numeric value outside the Integer range makes CInt raise an
                ' error, which goes to the handler.
                If IsNumeric(NUMERO) Then
                    If CInt(NUMERO) > MAXNumero Then
                        MAXNumero = NUMERO
                    End If
                End If
                rsX.MoveNext()
            End While

            rsX.Close()
            ' With the example above this proposes 8; with no rows for the company it proposes 1.
            txtNUMERO.Text = MAXNumero + 1
            Anomalia = False
            lblAnomalia.Visible = Anomalia
        End If

        ' Runs after both branches, so the main recordset is closed whether a row was found or
        ' not.
        RS.Close()

        Exit Sub
errorHandler:
        ' Any return value other than "N" resumes at the statement after the one that failed. "N"
        ' runs End, which stops the whole application.
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " RichiamaModelloEsistente", False) <> "N" Then
            Resume Next
        Else
            End
        End If
    End Sub
End Class
