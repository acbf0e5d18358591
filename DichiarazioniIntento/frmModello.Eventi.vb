' Event handlers for the declaration form: toolbar commands, the closing prompt, the recipient
' registry, the reference-type options and the padding of protocol numbers. Toolbar commands set
' the ControllaUscita and InviaFile flags and then close the form. FormClosing reads those flags
' to decide whether to ask about saving and whether to open frmInvioTelematico or
' frmGestioneModello next. When lblID holds "0", the declaration has no stored row, which changes
' deletion and recipient lookup. Recipients are read from and written to ANA_DESTINATARI, keyed by
' the tax code typed in txtDESTCF.
Imports System.IO
Imports ADODB

Partial Public Class frmModello
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmdAbout As Janus.Windows.UI.CommandBars.UICommand
    ''' <summary>
    ''' Enabled and disabled together with the recipient fields. A click opens the recipient search.
    ''' </summary>
    Friend WithEvents cmdHelp As Janus.Windows.EditControls.UIButton

    ''' <summary>
    ''' Dispatches on the command key. Any error not suppressed locally jumps to errGestione.
    ''' </summary>
    Private Sub uiCommandManagerStandard_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles uiCommandManagerStandard.CommandClick
        On Error GoTo errGestione


        Select Case e.Command.Key
            Case "cmdCambiaModello"
                ' With ControllaUscita set, FormClosing asks whether to save. InviaFile then
                ' chooses which form opens after closing.
                ControllaUscita = True
                ' Close runs FormClosing, which may call Salva, so errors raised while closing are
                ' suppressed here instead of reaching errGestione.
                On Error Resume Next
                Me.Close()
                On Error GoTo 0
            Case "cmdInviaFile"
                InviaFile = True
                On Error Resume Next
                Me.Close()
                On Error GoTo 0
            Case "cmdSalva"
                ' Salva runs only when ControllaDati accepts the data.
                If ControllaDati() Then Salva()

            Case "cmdElimina"
                ' The id "0" means nothing is stored yet. The else branch therefore only closes
                ' the form without touching the database.
                If lblID.Text <> "0" Then
                    If MsgBox("Confermi eliminazione dichiarazione corrente?", vbQuestion + vbYesNo + vbDefaultButton2, Me.Text) = vbYes Then
                        ' CLng makes the id numeric before it goes into the SQL. Non-numeric text
                        ' raises an error, which goes to errGestione.
                        Base.Execute("DELETE * FROM AB_MODELLO WHERE ID=" & CLng(lblID.Text) & "")
                        ' Cleared before closing so FormClosing does not offer to save a
                        ' declaration that was just deleted.
                        ControllaUscita = False
                        frmGestioneModello.Show()
                        Me.Close()
                        Me.Dispose()
                    End If
                Else
                    If MsgBox("Confermi eliminazione dichiarazione corrente?", vbQuestion + vbYesNo + vbDefaultButton2, Me.Text) = vbYes Then
                        frmGestioneModello.Show()
                        ControllaUscita = False
                        On Error Resume Next
                        Me.Close()
                        Me.Dispose()
                        ' Clears any error left by Close or Dispose under Resume Next.
                        Err.Number = 0
                        On Error GoTo 0
                    End If
                End If
            Case "cmdAbout"
                Dim frmA As New frmAbout
                frmA.ShowDialog()

            Case "cmdStampaModello"
                ' Printing validates and saves first. The id is checked only after Salva has run.
                If ControllaDati() Then
                    Salva()

                    '*********************STAMPA PDF*********
                    If lblID.Text <> "0" Then
                        ' In the demo version the jump lands on FineStampa. That label re-enables
                        ' the form, and the form has not been disabled yet at this point.
                        If VersioneDemo() Then GoTo FineStampa

                        Me.Enabled = False
                        Cursor.Current = Cursors.WaitCursor

                        Dim oModPDF As DllStampaModello.clsStampaModello

                        Cursor.Current = Cursors.WaitCursor

                        Dim PercorsoFileModelloPDF As String
                        ' The page templates sit next to the database. For example, if CartellaDtb
                        ' is C:\Dati\db.mdb, the folder is C:\Dati\Modelli\Pagine.
                        PercorsoFileModelloPDF = Path.GetDirectoryName(CartellaDtb) & "\Modelli\Pagine"

                        oModPDF = New DllStampaModello.clsStampaModello
                        ' The wait form opens before IniziaStampa and is closed at the end on both
                        ' the success and failure paths.
                        oModPDF.ApriFormAttesa()
                        Cursor.Current = Cursors.WaitCursor
                        If oModPDF.IniziaStampa(PercorsoFileModelloPDF, lblID.Text, ConnessioneVista, CodAnaAzienda) = True Then
                            oModPDF.StampaDefinitivamente(Trim(txtDESTCF.Text), "", True)

                        Else
                            MsgBox("Modelli non trovati", MsgBoxStyle.Critical, "Controllo:")
                        End If
                        oModPDF.ChiudiFormAttesa()
                        oModPDF = Nothing

                        Cursor.Current = Cursors.Default
                        Me.Enabled = True
                    End If
                End If
        End Select
        Exit Sub
FineStampa:
        Me.Enabled = True
        Exit Sub
errGestione:
        ' If GestioneERRORE returns anything but "N", execution resumes at the statement after the
        ' failing one. Otherwise End terminates the whole application.
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " - uiCommandManagerStandard_CommandClick " & e.Command.Key, True) <> "N" Then Resume Next
        End
    End Sub

    ''' <summary>
    ''' Runs only when ControllaUscita is set. Yes saves, but only if the data is valid; invalid
    ''' data cancels the close so the user can correct it. No closes without saving. Cancel keeps
    ''' the form open.
    ''' </summary>
    Private Sub frmModello_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If ControllaUscita Then
            Select Case MsgBox("Salvo le modifiche?", vbQuestion + vbYesNoCancel, Me.Text)
                Case vbYes
                    If ControllaDati() Then
                        Salva()
                        If InviaFile Then
                            ' InviaFile, set by cmdInviaFile, sends the user to frmInvioTelematico
                            ' instead of the management list.
                            frmInvioTelematico.Show()
                        Else
                            frmGestioneModello.Show()
                        End If
                        On Error Resume Next
                        Me.Dispose()
                        On Error GoTo 0
                    Else
                        ' The form stays open because ControllaDati rejected the data.
                        e.Cancel = True
                    End If
                Case vbNo
                    If InviaFile Then
                        frmInvioTelematico.Show()
                    Else
                        frmGestioneModello.Show()
                    End If
                    On Error Resume Next
                    Me.Dispose()
                    On Error GoTo 0
                Case vbCancel
                    e.Cancel = True

            End Select
        End If
    End Sub

    ''' <summary>
    ''' A customs declaration has no individual recipient. Checking the box disables the recipient
    ''' fields and clears them. Unchecking it re-enables the fields but does not restore their
    ''' earlier values.
    ''' </summary>
    Private Sub chkDOGANA_CheckedChanged(sender As Object, e As EventArgs) Handles chkDOGANA.CheckedChanged
        txtDESTCF.Enabled = Not chkDOGANA.Checked
        txtDESTCOGNOME.Enabled = Not chkDOGANA.Checked
        txtDESTDENOMINAZIONE.Enabled = Not chkDOGANA.Checked
        txtDESTNOME.Enabled = Not chkDOGANA.Checked
        txtDESTPIVA.Enabled = Not chkDOGANA.Checked
        cmbDESTSESSO.Enabled = Not chkDOGANA.Checked
        cmdHelp.Enabled = Not chkDOGANA.Checked

        If chkDOGANA.Checked = True Then
            txtDESTCF.Text = ""
            txtDESTCOGNOME.Text = ""
            txtDESTDENOMINAZIONE.Text = ""
            txtDESTNOME.Text = ""
            txtDESTPIVA.Text = ""
            cmbDESTSESSO.SelectedValue = ""
        End If
    End Sub

    Private Sub optIMPORTAZIONI_CheckedChanged(sender As Object, e As EventArgs) Handles optIMPORTAZIONI.CheckedChanged
        ' Imports force the customs box. Reference option 3 cannot be combined with imports.
        chkDOGANA.Checked = optIMPORTAZIONI.Checked
        If optIMPORTAZIONI.Checked Then
            If optDicRif3.Checked Then
                optDicRif1.Checked = True
            End If
            optDicRif3.Checked = False
            optDicRif3.Enabled = False
            ' Called directly so the amount and period fields are refreshed even when optDicRif1
            ' was already checked, since in that case no CheckedChanged event fires.
            Call optDicRif_CheckedChanged(Nothing, Nothing)
        Else
            optDicRif3.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Inserts or updates the recipient row keyed by DESTCF. A blank tax code writes nothing.
    ''' </summary>
    Private Sub Salva_Ana_Destinatari()
        Dim Scrivi As Boolean


        Scrivi = Trim(txtDESTCF.Text) <> ""

        If Scrivi Then

            Dim RsDestinatari As Recordset = New Recordset
            ' Single quotes are doubled so the tax code stays a valid SQL string literal.
            RsDestinatari.Open("SELECT * FROM ANA_DESTINATARI WHERE DESTCF='" & Replace(txtDESTCF.Text, "'", "''") & "'", Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic)
            ' Scrivi is reused here. EOF means no row matches, so a new row is added. Otherwise
            ' the first matching row is overwritten with the current fields.
            Scrivi = RsDestinatari.EOF
            If Scrivi Then RsDestinatari.AddNew()
            RsDestinatari.Fields("DESTCF").Value = txtDESTCF.Text
            RsDestinatari.Fields("DESTPIVA").Value = txtDESTPIVA.Text
            RsDestinatari.Fields("DESTCOGNOME").Value = txtDESTCOGNOME.Text
            RsDestinatari.Fields("DESTNOME").Value = txtDESTNOME.Text
            RsDestinatari.Fields("DESTDENOMINAZIONE").Value = txtDESTDENOMINAZIONE.Text
            RsDestinatari.Fields("DESTSESSO").Value = cmbDESTSESSO.SelectedValue

            RsDestinatari.Update()
            RsDestinatari.Close()

        End If

    End Sub

    ''' <summary>
    ''' Auto-fill runs only for a new declaration, so the recipient data of a loaded declaration is
    ''' not overwritten.
    ''' </summary>
    Private Sub txtDESTCF_LostFocus(sender As Object, e As EventArgs) Handles txtDESTCF.LostFocus
        If Trim(txtDESTCF.Text) = "" Then Exit Sub
        If lblID.Text = "0" Then Call Richiama_Ana_Destinatari()
    End Sub

    ''' <summary>
    ''' When a row matches, the fields are cleared and then filled, with database nulls becoming "".
    ''' When no row matches, the fields are left as typed.
    ''' </summary>
    Private Sub Richiama_Ana_Destinatari()
        Dim RsAnaDestinatari As Recordset = New Recordset
        RsAnaDestinatari.Open("SELECT * FROM ANA_DESTINATARI WHERE DESTCF='" & Replace(txtDESTCF.Text, "'", "''") & "'", Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
        If RsAnaDestinatari.EOF = False Then

            txtDESTPIVA.Text = ""
            txtDESTCOGNOME.Text = ""
            txtDESTNOME.Text = ""
            txtDESTDENOMINAZIONE.Text = ""
            cmbDESTSESSO.SelectedValue = ""
            If IsDBNull(RsAnaDestinatari.Fields("DESTPIVA").Value) = False Then
                txtDESTPIVA.Text = RsAnaDestinatari.Fields("DESTPIVA").Value
            Else
                txtDESTPIVA.Text = ""
            End If
            If IsDBNull(RsAnaDestinatari.Fields("DESTCOGNOME").Value) = False Then
                txtDESTCOGNOME.Text = RsAnaDestinatari.Fields("DESTCOGNOME").Value
            Else
                txtDESTCOGNOME.Text = ""
            End If
            If IsDBNull(RsAnaDestinatari.Fields("DESTNOME").Value) = False Then
                txtDESTNOME.Text = RsAnaDestinatari.Fields("DESTNOME").Value
            Else
                txtDESTNOME.Text = ""
            End If
            If IsDBNull(RsAnaDestinatari.Fields("DESTDENOMINAZIONE").Value) = False Then
                txtDESTDENOMINAZIONE.Text = RsAnaDestinatari.Fields("DESTDENOMINAZIONE").Value
            Else
                txtDESTDENOMINAZIONE.Text = ""
            End If
            If IsDBNull(RsAnaDestinatari.Fields("DESTSESSO").Value) = False Then
                cmbDESTSESSO.SelectedValue = RsAnaDestinatari.Fields("DESTSESSO").Value
            Else
                cmbDESTSESSO.SelectedValue = ""
            End If


        End If
        RsAnaDestinatari.Close()

    End Sub

    Private Sub cmdHelp_Click(sender As Object, e As EventArgs) Handles cmdHelp.Click
        frmRicerca.CostruisciRicerca("Destinatari", "")
        frmRicerca.ShowDialog()
        ' An empty RisultatoRicerca after the dialog means no recipient was chosen.
        If RisultatoRicerca <> "" Then
            txtDESTCF.Text = RisultatoRicerca
            Call Richiama_Ana_Destinatari()
        End If
    End Sub

    ''' <summary>
    ''' Handles all three options. Option 1 enables the operation amount, option 2 the up-to-limit
    ''' amount, and option 3 the period dates. Each branch zeroes or clears the fields it disables.
    ''' </summary>
    Private Sub optDicRif_CheckedChanged(sender As Object, e As EventArgs) Handles optDicRif1.CheckedChanged, optDicRif2.CheckedChanged, optDicRif3.CheckedChanged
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
            ' A blank period defaults to a full calendar year. Dates already present are kept.
            If txtPERIODODA.Text = "" Then txtPERIODODA.Text = "01/01/2016"
            txtPERIODODA.Enabled = True
            If txtPERIODOA.Text = "" Then txtPERIODOA.Text = "31/12/2016"
            txtPERIODOA.Enabled = True
        End If
    End Sub

    Private Sub txtPROTOCOLLO1_LostFocus(sender As Object, e As EventArgs) Handles txtPROTOCOLLO1.LostFocus
        If Trim(txtPROTOCOLLO1.Text) = "" Then Exit Sub
        ' Numeric text is zero-padded to 17 digits, for example "123" becomes "00000000000000123".
        ' Text that CLng cannot convert to a Long raises an error, and this handler has none.
        If IsNumeric(txtPROTOCOLLO1.Text) Then txtPROTOCOLLO1.Text = Format(CLng(txtPROTOCOLLO1.Text), "00000000000000000")
    End Sub

    Private Sub txtPROTOCOLLO2_LostFocus(sender As Object, e As EventArgs) Handles txtPROTOCOLLO2.LostFocus
        If Trim(txtPROTOCOLLO2.Text) = "" Then Exit Sub
        ' Zero-pads to 6 digits, for example "42" becomes "000042".
        If IsNumeric(txtPROTOCOLLO2.Text) Then txtPROTOCOLLO2.Text = Format(CLng(txtPROTOCOLLO2.Text), "000000")
    End Sub

End Class
