' Lists the companies stored in AB_AZIENDE in a grid and acts as the entry point for working on
' one of them. Handlers that open another form copy the chosen row's CodiceAz and ABACO flag into
' the shared variables CodAnaAzienda and AziendaAbaco before showing that form, then close and
' dispose this one. Buttons that need a selected company are enabled only while the table has
' rows. Error paths go through GestioneERRORE, and an answer of "N" ends the whole program.
Imports System.IO

Public Class frmInputAzienda

    Private Sub frmInputAzienda_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any answer from GestioneERRORE other than "N" resumes at the statement after the failing
        ' one, so the rest of the load still runs.
        On Error GoTo errore

        ControlloAggiornamentoSito(True)

        CaricaListaAziende()

        ' AziendaAbaco is shared with other forms, so it is reset to False until a company is
        ' actually chosen.
        AziendaAbaco = False

        Exit Sub
errore:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " - frmInputAzienda_Load") <> "N" Then
            Resume Next
        End If
        End

    End Sub

    Private Sub CaricaListaAziende()
        On Error GoTo errore
        Dim rsPassaggio As New ADODB.Recordset
        Dim rl As Janus.Windows.GridEX.GridEXRow


        Cursor.Current = Cursors.WaitCursor
        ' The form stays disabled while loading, and the grid is cleared so a reload after a
        ' delete or import does not duplicate rows.
        Me.Enabled = False
        rptcLista.ClearItems()


        rsPassaggio.Open("SELECT * FROM AB_AZIENDE ORDER BY CF", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)
        ' The selection-based buttons are enabled only when at least one company exists, because
        ' their handlers read SelectedItems(0).
        If Not rsPassaggio.EOF Then
            cmdGestioneModello.Enabled = True
            cmdEliminaAzienda.Enabled = True
            cmdTelematico.Enabled = True
            cmdImport.Enabled = True
            cmdModAutom.Enabled = True
        Else
            cmdGestioneModello.Enabled = False
            cmdEliminaAzienda.Enabled = False
            cmdTelematico.Enabled = False
            cmdImport.Enabled = False
            cmdModAutom.Enabled = False
        End If
        Do While Not rsPassaggio.EOF
            rl = rptcLista.AddItem()
            rl.BeginEdit()

            If Not IsDBNull(rsPassaggio.Fields("CF").Value) Then
                rl.Cells(0).Value = rsPassaggio.Fields("CF").Value
            Else
                rl.Cells(0).Value = ""
            End If

            ' Cell 1 becomes the display name: DENOMINAZIONE, then COGNOME, then NOME, each
            ' appended with a space and trimmed. With DENOMINAZIONE null, COGNOME "A" and NOME
            ' "B", it goes "" to "A" to "A B".
            If Not IsDBNull(rsPassaggio.Fields("DENOMINAZIONE").Value) Then
                rl.Cells(1).Value = rsPassaggio.Fields("DENOMINAZIONE").Value
            Else
                rl.Cells(1).Value = ""
            End If

            If Not IsDBNull(rsPassaggio.Fields("COGNOME").Value) Then
                rl.Cells(1).Value = Trim(rl.Cells(1).Value & " " & rsPassaggio.Fields("COGNOME").Value)
            End If

            If Not IsDBNull(rsPassaggio.Fields("NOME").Value) Then
                rl.Cells(1).Value = Trim(rl.Cells(1).Value & " " & rsPassaggio.Fields("NOME").Value)
            End If

            ' Cell 2 holds CodiceAz, the key that the handlers below copy into CodAnaAzienda.
            If Not IsDBNull(rsPassaggio.Fields("CodiceAz").Value) Then
                rl.Cells(2).Value = rsPassaggio.Fields("CodiceAz").Value
            Else
                rl.Cells(2).Value = ""
            End If

            If Not IsDBNull(rsPassaggio.Fields("ABACO").Value) Then
                ' The ABACO value is stored as text via DaBooleanAX. The handlers turn it back
                ' into a Boolean with DaXABoolean.
                rl.Cells(3).Value = DaBooleanAX(rsPassaggio.Fields("ABACO").Value)
            Else
                rl.Cells(3).Value = ""
            End If

            rl.EndEdit()
            rsPassaggio.MoveNext()
        Loop
        rsPassaggio.Close()
        ' Selecting the first row means SelectedItems(0) has a row when a button is pressed right
        ' after loading.
        If rptcLista.RowCount > 0 Then rptcLista.Row = 0
        Cursor.Current = Cursors.Default
        Me.Enabled = True
        Exit Sub

errore:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " - CaricaListaAziende") <> "N" Then
            Resume Next
        End If
        End

    End Sub

    Private Sub rptcLista_RowDoubleClick(sender As Object, e As Janus.Windows.GridEX.RowActionEventArgs) Handles rptcLista.RowDoubleClick
        ' A double-click does the same as cmdGestioneModello, using the clicked row instead of the
        ' selection.
        CodAnaAzienda = e.Row.Cells(2).Value
        AziendaAbaco = DaXABoolean(e.Row.Cells(3).Value)
        frmGestioneModello.Show()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdCreaNuova_Click(sender As Object, e As EventArgs) Handles cmdCreaNuova.Click
        On Error GoTo errore

        Dim rsPassaggio As New ADODB.Recordset
        rsPassaggio.Open("SELECT CodiceAz FROM AB_AZIENDE", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)
        ' If the table is empty, the first company can always be created. Once any company exists,
        ' another is allowed only when VersioneMultiaziendale() returns True.
        If Not rsPassaggio.EOF Then
            If VersioneMultiaziendale() = False Then
                rsPassaggio.Close()
                Exit Sub
            End If
        End If
        rsPassaggio.Close()

        ' The code is cleared so the model form does not receive the previously selected company.
        CodAnaAzienda = ""
        AziendaAbaco = False
        frmGestioneModello.Show()
        Me.Close()
        Me.Dispose()

        Exit Sub
errore:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " - cmdCreaNuova_Click") <> "N" Then
            Resume Next
        End If
        End
    End Sub

    Private Sub cmdAnnulla_Click(sender As Object, e As EventArgs) Handles cmdAnnulla.Click
        ' Cancel closes the Base connection and ends the application instead of just closing the
        ' form.
        Base.Close()
        End

    End Sub

    Private Sub cmdGestioneModello_Click(sender As Object, e As EventArgs) Handles cmdGestioneModello.Click
        Dim rl As Janus.Windows.GridEX.GridEXRow
        rl = Me.rptcLista.SelectedItems(0).GetRow()

        CodAnaAzienda = rl.Cells(2).Value
        AziendaAbaco = DaXABoolean(rl.Cells(3).Value)
        frmGestioneModello.Show()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdEliminaAzienda_Click(sender As Object, e As EventArgs) Handles cmdEliminaAzienda.Click
        On Error GoTo Errore
        Dim rl As Janus.Windows.GridEX.GridEXRow
        Dim CodiceAzienda As String = ""
        Dim DenominazioneAzienda As String = ""

        If rptcLista.RecordCount > 0 Then

            CodiceAzienda = ""
            DenominazioneAzienda = ""

            rl = rptcLista.SelectedItems(0).GetRow()
            ' Both deletes below are keyed on CodiceAz (cell 2), not on the CF column.
            CodiceAzienda = rl.Cells(2).Value
            DenominazioneAzienda = rl.Cells(1).Value

            If MsgBox("Attenzione! Eliminando l'azienda " & DenominazioneAzienda & " verranno eliminati anche tutti i suoi modelli. Confermi?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Eliminazione archivio azienda") = MsgBoxResult.Yes Then
                Me.Cursor = Cursors.WaitCursor
                ' The company's models are deleted before the company row. Single quotes in the
                ' code are doubled so the SQL literal stays intact.
                Base.Execute("DELETE * FROM AB_MODELLO WHERE CodiceAz='" & Replace(CodiceAzienda, "'", "''") & "'")
                Base.Execute("DELETE * FROM AB_AZIENDE WHERE CodiceAz='" & Replace(CodiceAzienda, "'", "''") & "'")
                ' Reloading the list also refreshes the button states, so they are disabled once
                ' the last company is gone.
                CaricaListaAziende()
                Me.Cursor = Cursors.Default
            End If
        End If

        Exit Sub
Errore:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " - cmdEliminaAzienda_Click") <> "N" Then
            Resume Next
        End If
        End

    End Sub

    Private Sub cmdIstruzioni_Ministeriali_Click(sender As Object, e As EventArgs) Handles cmdIstruzioni_Ministeriali.Click
        ' The PDF is looked up in Modelli\Pagine beneath the folder that contains CartellaDtb.
        Dim CartellaPagine As String = Path.GetDirectoryName(CartellaDtb) + "\Modelli\Pagine\"
        ApriLink(CartellaPagine & "Istruzioni_DI_2016.pdf")
    End Sub

    Private Sub cmdHelp_Click(sender As Object, e As EventArgs) Handles cmdHelp.Click
        ApriLink("http://www.zallafen.it/prodotti/di/manuale.aspx")
    End Sub

    Private Sub cmdTelematico_Click(sender As Object, e As EventArgs) Handles cmdTelematico.Click
        frmInvioTelematico.Show()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdImportaTelematico_Click(sender As Object, e As EventArgs) Handles cmdImportaTelematico.Click
        ' The import dialog is modal, and the list is reloaded afterwards because the import may
        ' have added companies.
        frmImportaFile.ShowDialog()
        CaricaListaAziende()
    End Sub

    Private Sub cmdImport_Click(sender As Object, e As EventArgs) Handles cmdImport.Click
        Dim rl As Janus.Windows.GridEX.GridEXRow

        rl = Me.rptcLista.SelectedItems(0).GetRow()

        CodAnaAzienda = rl.Cells(2).Value
        AziendaAbaco = DaXABoolean(rl.Cells(3).Value)
        Dim r As DialogResult = frmImportaCSV.ShowDialog
        ' If the CSV dialog is cancelled, this form stays open. Otherwise the flow continues as
        ' for Gestione modello, which reads the selected row again.
        If r = DialogResult.Cancel Then Exit Sub
        cmdGestioneModello_Click(Nothing, Nothing) ' <-Richiamiamo l'evento del cmdGestioneModello perchè sia coerente l'azione

    End Sub

    Private Sub cmdModAutom_Click(sender As Object, e As EventArgs) Handles cmdModAutom.Click
        Dim rl As Janus.Windows.GridEX.GridEXRow

        rl = Me.rptcLista.SelectedItems(0).GetRow()

        CodAnaAzienda = rl.Cells(2).Value
        AziendaAbaco = DaXABoolean(rl.Cells(3).Value)
        Dim r As DialogResult = frmGeneraModelliDaAnag.ShowDialog
        ' A cancelled generation keeps this form open. Any other result opens the model form for
        ' the same company.
        If r = DialogResult.Cancel Then Exit Sub
        cmdGestioneModello_Click(Nothing, Nothing) ' <-Richiamiamo l'evento del cmdGestioneModello perchè sia coerente l'azione
    End Sub
End Class
