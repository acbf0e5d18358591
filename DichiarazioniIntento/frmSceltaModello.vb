''' <summary>
''' Lists the AB_MODELLO records of the company in CodAnaAzienda in a Janus GridEX grid, and lets
''' the user open one, start a new one, delete the checked ones or write the checked ones to files.
''' The constructor builds the in-memory MODELLI table once. Load shows the company name and then
''' calls ElencaModelli, which refills that table from the database and binds the grid to it. The
''' choice goes back to the caller through the shared RisultatoRicerca: the ID of a double-clicked
''' row, or an empty string for a new one, always with DialogResult OK. Handlers with On Error pass
''' failures to GestioneERRORE. Unless it returns "N", execution resumes at the next statement;
''' otherwise End stops the whole application.
''' </summary>
Public Class frmSceltaModello

    ''' <summary>
    ''' Holds only the MODELLI table. It is replaced once in CreaDataSet, then only cleared and
    ''' refilled, so the grid stays bound to the same object.
    ''' </summary>
    Private dsT As New DataSet

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Must run before Load, because ElencaModelli clears dsT.Tables("MODELLI"), which exists
        ' only after this call.
        CreaDataSet()

    End Sub

    Private Sub CreaDataSet()

        On Error GoTo Errore

        ' Builds nine columns: ID as Int32; NUMERO, DESTCF, DESTPIVA and DESTDENOMINAZIONE as
        ' String; DATACREAZIONE as DateTime; DOGANA, INVIATO and Anomalia as Boolean. Caption,
        ' Namespace and ColumnName get the same text, and the grid and ElencaModelli look cells up
        ' by that name, for example "ID".
        Dim DsTemp As DataTable = New DataTable("MODELLI")
        Dim FieldDsTemp As DataColumn

        FieldDsTemp = New DataColumn
        FieldDsTemp.DataType = System.Type.GetType("System.Int32")
        FieldDsTemp.Caption = "ID"
        FieldDsTemp.Namespace = FieldDsTemp.Caption
        FieldDsTemp.ColumnName = FieldDsTemp.Caption
        DsTemp.Columns.Add(FieldDsTemp)

        FieldDsTemp = New DataColumn
        FieldDsTemp.DataType = System.Type.GetType("System.String")
        FieldDsTemp.Caption = "NUMERO"
        FieldDsTemp.Namespace = FieldDsTemp.Caption
        FieldDsTemp.ColumnName = FieldDsTemp.Caption
        DsTemp.Columns.Add(FieldDsTemp)

        FieldDsTemp = New DataColumn
        FieldDsTemp.DataType = System.Type.GetType("System.String")
        FieldDsTemp.Caption = "DESTCF"
        FieldDsTemp.Namespace = FieldDsTemp.Caption
        FieldDsTemp.ColumnName = FieldDsTemp.Caption
        DsTemp.Columns.Add(FieldDsTemp)

        FieldDsTemp = New DataColumn
        FieldDsTemp.DataType = System.Type.GetType("System.String")
        FieldDsTemp.Caption = "DESTPIVA"
        FieldDsTemp.Namespace = FieldDsTemp.Caption
        FieldDsTemp.ColumnName = FieldDsTemp.Caption
        DsTemp.Columns.Add(FieldDsTemp)

        FieldDsTemp = New DataColumn
        FieldDsTemp.DataType = System.Type.GetType("System.String")
        FieldDsTemp.Caption = "DESTDENOMINAZIONE"
        FieldDsTemp.Namespace = FieldDsTemp.Caption
        FieldDsTemp.ColumnName = FieldDsTemp.Caption
        DsTemp.Columns.Add(FieldDsTemp)

        FieldDsTemp = New DataColumn
        FieldDsTemp.DataType = System.Type.GetType("System.DateTime")
        FieldDsTemp.Caption = "DATACREAZIONE"
        FieldDsTemp.Namespace = FieldDsTemp.Caption
        FieldDsTemp.ColumnName = FieldDsTemp.Caption
        DsTemp.Columns.Add(FieldDsTemp)

        FieldDsTemp = New DataColumn
        FieldDsTemp.DataType = System.Type.GetType("System.Boolean")
        FieldDsTemp.Caption = "DOGANA"
        FieldDsTemp.Namespace = FieldDsTemp.Caption
        FieldDsTemp.ColumnName = FieldDsTemp.Caption
        DsTemp.Columns.Add(FieldDsTemp)

        FieldDsTemp = New DataColumn
        FieldDsTemp.DataType = System.Type.GetType("System.Boolean")
        FieldDsTemp.Caption = "INVIATO"
        FieldDsTemp.Namespace = FieldDsTemp.Caption
        FieldDsTemp.ColumnName = FieldDsTemp.Caption
        DsTemp.Columns.Add(FieldDsTemp)

        FieldDsTemp = New DataColumn
        FieldDsTemp.DataType = System.Type.GetType("System.Boolean")
        FieldDsTemp.Caption = "Anomalia"
        FieldDsTemp.Namespace = FieldDsTemp.Caption
        FieldDsTemp.ColumnName = FieldDsTemp.Caption
        DsTemp.Columns.Add(FieldDsTemp)

        ' Drops the empty DataSet from the field initialiser and keeps a fresh one that holds only
        ' MODELLI.
        dsT = Nothing
        dsT = New DataSet
        dsT.Tables.Add(DsTemp)


        Exit Sub

Errore:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " - CreaDataSet", False) <> "N" Then
            Resume Next
        Else
            End
        End If

    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The pair of assignments leaves ModelloNuovo False.
        ModelloNuovo = True
        ModelloNuovo = False
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frmSceltaModello_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error GoTo Errore

        Dim rsTemp As ADODB.Recordset = New ADODB.Recordset
        ' Single quotes in CodAnaAzienda are doubled so the code stays inside the SQL literal; for
        ' example A'B becomes A''B.
        rsTemp.Open("SELECT * FROM AB_AZIENDE WHERE CodiceAz='" & Replace(CodAnaAzienda, "'", "''") & "'", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)

        Dim SAzienda As String
        SAzienda = ""

        If rsTemp.EOF = False Then
            ' When Persona is true, the name is COGNOME, a space and NOME, then trimmed. "A" and
            ' "B" give "A B", and a null COGNOME leaves just "B". Otherwise DENOMINAZIONE is used.
            ' If there is no company row, the text stays empty.
            If rsTemp.Fields("Persona").Value Then
                If IsDBNull(rsTemp.Fields("COGNOME").Value) = False Then
                    SAzienda = rsTemp.Fields("COGNOME").Value
                Else
                    SAzienda = ""
                End If
                If IsDBNull(rsTemp.Fields("NOME").Value) = False Then
                    SAzienda = Trim(SAzienda & " " & rsTemp.Fields("NOME").Value)
                End If
            Else
                If IsDBNull(rsTemp.Fields("DENOMINAZIONE").Value) = False Then
                    SAzienda = rsTemp.Fields("DENOMINAZIONE").Value
                Else
                    SAzienda = ""
                End If
            End If
        End If

        rsTemp.Close()

        Me.UiStatusBar.Panels.Item("lblAzienda").Text = SAzienda

        Me.UiStatusBar.Panels.Item("lblAnomalia").Visible = False
        Me.UiStatusBar.Panels.Item("pgbTempo").Visible = False
        ' Provisional maximum. ElencaModelli replaces it with the record count when there are
        ' rows.
        Me.UiStatusBar.Panels.Item("pgbTempo").ProgressBarMaxValue = 10000
        Me.UiStatusBar.Panels.Item("pgbTempo").ProgressBarMinValue = 0
        Me.UiStatusBar.Panels.Item("pgbTempo").ProgressBarValue = 0

        ' Cleared so that closing the form without a choice leaves no ID from an earlier use.
        RisultatoRicerca = ""

        ElencaModelli()

        Exit Sub
Errore:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " - frmSceltaModello_Load", False) <> "N" Then
            Resume Next
        Else
            End
        End If
    End Sub

    Private Sub ElencaModelli()
        On Error GoTo Errore


        ' Clear keeps the columns and removes the rows, so a repeat call after a deletion does not
        ' duplicate entries.
        Me.dsT.Tables.Item("MODELLI").Clear()

        Me.rptcListaModelli.SetDataBinding(Me.dsT, "MODELLI")

        Dim rsTemp As ADODB.Recordset = New ADODB.Recordset
        ' The inner join keeps only AB_MODELLO rows whose CodiceAz matches the company, oldest
        ' DATACREAZIONEMOD first. Fields are read by name from the joined row.
        rsTemp.Open("SELECT AB_AZIENDE.*, AB_MODELLO.* FROM AB_AZIENDE INNER JOIN AB_MODELLO ON AB_AZIENDE.CodiceAz = AB_MODELLO.CodiceAz WHERE AB_AZIENDE.CodiceAz='" & Replace(CodAnaAzienda, "'", "''") & "' ORDER BY AB_MODELLO.DATACREAZIONEMOD", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)
        If rsTemp.EOF = False Then
            ' Moving to the end and back fills RecordCount for the keyset cursor, so the progress
            ' maximum equals the row count and each loop pass adds one. With no rows, the previous
            ' maximum stays.
            rsTemp.MoveLast()
            rsTemp.MoveFirst()
            Me.UiStatusBar.Panels.Item("pgbTempo").ProgressBarMaxValue = rsTemp.RecordCount
        End If

        Me.UiStatusBar.Panels.Item("pgbTempo").Visible = True
        Me.UiStatusBar.Panels.Item("pgbTempo").ProgressBarValue = 0

        Do While rsTemp.EOF = False

            Dim nuovaRiga As DataRow
            nuovaRiga = Me.dsT.Tables("MODELLI").NewRow()
            ' The row joins the table before its fields are set. BeginEdit and EndEdit commit the
            ' field values together.
            Me.dsT.Tables("MODELLI").Rows.Add(nuovaRiga)

            nuovaRiga.BeginEdit()

            nuovaRiga.Item("ID") = rsTemp.Fields("ID").Value
            nuovaRiga.Item("NUMERO") = rsTemp.Fields("NUMERO").Value
            nuovaRiga.Item("DESTCF") = rsTemp.Fields("DESTCF").Value
            nuovaRiga.Item("DESTPIVA") = rsTemp.Fields("DESTPIVA").Value
            Dim DenominazioneDestinatario As String
            DenominazioneDestinatario = ""
            ' Builds the recipient name as DESTCOGNOME, a space and DESTNOME, trimmed. Only when
            ' that is blank does it fall back to DESTDENOMINAZIONE. For example, both nulls give
            ' "" and then DESTDENOMINAZIONE, or "" if that is null too.
            If IsDBNull(rsTemp.Fields("DESTCOGNOME").Value) = False Then
                DenominazioneDestinatario = rsTemp.Fields("DESTCOGNOME").Value
            Else
                DenominazioneDestinatario = ""
            End If

            If IsDBNull(rsTemp.Fields("DESTNOME").Value) = False Then
                DenominazioneDestinatario = Trim(DenominazioneDestinatario & " " & rsTemp.Fields("DESTNOME").Value)
            End If

            If Trim(DenominazioneDestinatario) = "" Then
                If IsDBNull(rsTemp.Fields("DESTDENOMINAZIONE").Value) = False Then
                    DenominazioneDestinatario = rsTemp.Fields("DESTDENOMINAZIONE").Value
                Else
                    DenominazioneDestinatario = ""
                End If
            End If

            nuovaRiga.Item("DESTDENOMINAZIONE") = DenominazioneDestinatario
            ' The database column DATACREAZIONEMOD fills the grid column DATACREAZIONE.
            nuovaRiga.Item("DATACREAZIONE") = rsTemp.Fields("DATACREAZIONEMOD").Value
            nuovaRiga.Item("INVIATO") = rsTemp.Fields("INVIATO").Value
            nuovaRiga.Item("DOGANA") = rsTemp.Fields("DOGANA").Value
            nuovaRiga.Item("Anomalia") = rsTemp.Fields("Anomalia").Value

            ' Only Load hides this panel, so once any listed row has Anomalia true it stays
            ' visible while the form is open.
            If rsTemp.Fields("Anomalia").Value Then
                Me.UiStatusBar.Panels.Item("lblAnomalia").Visible = True
            End If

            nuovaRiga.EndEdit()

            rsTemp.MoveNext()

            Me.UiStatusBar.Panels.Item("pgbTempo").ProgressBarValue = Me.UiStatusBar.Panels.Item("pgbTempo").ProgressBarValue + 1
        Loop

        rsTemp.Close()

        ' Rebinding after the fill makes the grid show the rows just loaded.
        Me.rptcListaModelli.SetDataBinding(Me.dsT, "MODELLI")

        ' Restores the enabled form and normal cursor that cmdStampa_Click sets while it writes
        ' files.
        Me.Enabled = True
        Windows.Forms.Cursor.Current = Cursors.Default

        Me.UiStatusBar.Panels.Item("pgbTempo").Visible = False

        Exit Sub

Errore:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " - ElencaModelli", False) <> "N" Then
            Resume Next
        Else
            End
        End If
    End Sub

    ''' <summary>
    ''' Builds one BeginsWith condition per grid column, each holding the typed text, and joins them
    ''' with Or. A row stays visible when any column starts with the text; for example "12" keeps a
    ''' row whose NUMERO or DESTPIVA begins with 12.
    ''' </summary>
    Private Sub txtFiltro_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFiltro.TextChanged
        Dim CAdd As New Janus.Windows.GridEX.GridEXFilterCondition
        Dim CAnd As New Janus.Windows.GridEX.GridEXFilterCondition
        Dim PrimaVolta As Boolean
        Dim i As Short

        PrimaVolta = True

        For i = 0 To Me.rptcListaModelli.RootTable.Columns.Count - 1
            CAdd = New Janus.Windows.GridEX.GridEXFilterCondition(Me.rptcListaModelli.RootTable.Columns(i), Janus.Windows.GridEX.ConditionOperator.BeginsWith, Me.txtFiltro.Text)

            If PrimaVolta = True Then
                CAnd.AddCondition(CAdd)
                PrimaVolta = False
            Else
                CAnd.AddCondition(Janus.Windows.GridEX.LogicalOperator.Or, CAdd)
            End If
        Next i
        ' Replaces the whole condition on each change, so earlier text has no effect.
        Me.rptcListaModelli.RootTable.FilterCondition = CAnd
    End Sub

    Private Sub chkAttivaFiltro_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAttivaFiltro.CheckedChanged
        ' Turns the grid's own filter row, with its operator drop-down, on or off. This is
        ' separate from the txtFiltro condition.
        If chkAttivaFiltro.Checked = True Then
            Me.rptcListaModelli.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
            Me.rptcListaModelli.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.ConditionOperatorDropDown
        Else
            Me.rptcListaModelli.FilterMode = Janus.Windows.GridEX.FilterMode.None
            Me.rptcListaModelli.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.None
        End If
    End Sub

    Private Sub cmdNuovo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNuovo.Click

        ' OK with an empty RisultatoRicerca is how this form signals a new record, as opposed to
        ' the ID set on double-click.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

        RisultatoRicerca = ""
        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub rptcListaModelli_RowDoubleClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowActionEventArgs) Handles rptcListaModelli.RowDoubleClick
        ' Nothing to pick from an empty grid.
        If Me.rptcListaModelli.RowCount = 0 Then Exit Sub

        ' The ID cell of the double-clicked row goes to RisultatoRicerca as text.
        RisultatoRicerca = e.Row.Cells.Item("ID").Value

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdElimina_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdElimina.Click
        Dim i As Integer
        Dim rg As Janus.Windows.GridEX.GridEXRow

        ' "No" is the default button. Each checked row is then deleted by its ID with one
        ' statement per row.
        If MsgBox("Confermi eliminazione dichiarazioni selezionate?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Elimina dichiarazioni") = MsgBoxResult.Yes Then
            For i = 0 To Me.rptcListaModelli.RowCount - 1
                rg = Me.rptcListaModelli.GetRow(i)
                If rg Is Nothing = False Then
                    If rg.CheckState = Janus.Windows.GridEX.RowCheckState.Checked Then
                        'SE Selezionato
                        Base.Execute("DELETE * FROM AB_MODELLO WHERE ID=" & rg.Cells.Item("ID").Value & "")
                    End If
                End If
            Next

            'Aggiorna la griglia
            ElencaModelli()
            ' Reapplies the txtFiltro condition to the refreshed grid. The handler ignores its
            ' arguments, so Nothing is passed.
            txtFiltro_TextChanged(Nothing, Nothing)
        End If
    End Sub


    Private Sub cmdStampa_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdStampa.Click
        On Error GoTo Errore

        ' In the demo version, the button does nothing.
        If VersioneDemo() = True Then
            Exit Sub
        End If

        Dim oStampaModello As DllStampaModello.clsStampaModello

        Dim PercorsoModelliPagine As String
        ' Page templates sit in Modelli\Pagine next to the folder of CartellaDtb; for example
        ' X\db.mdb gives X\Modelli\Pagine.
        PercorsoModelliPagine = System.IO.Path.GetDirectoryName(CartellaDtb) & "\Modelli\Pagine"

        ' Cancel, a blank path or a missing folder all leave before the form is disabled, so
        ' nothing has to be restored.
        If FolderBrowserDialogCartellaSingoliFile.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        Dim Cartella As String

        Cartella = FolderBrowserDialogCartellaSingoliFile.SelectedPath
        If Trim(Cartella) = "" Then
            Exit Sub
        End If

        If System.IO.Directory.Exists(Cartella) = False Then
            Exit Sub
        End If

        ' The form stays disabled with a wait cursor until the end. A first pass counts the
        ' checked rows to size the progress bar; 3 checked out of 10 gives a maximum of 3.
        Me.Enabled = False
        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        oStampaModello = New DllStampaModello.clsStampaModello
        oStampaModello.ApriFormAttesa()

        Dim i As Integer

        Dim Conta As Integer
        Conta = 0
        For i = 0 To Me.rptcListaModelli.RowCount - 1
            Dim rgTemp As Janus.Windows.GridEX.GridEXRow
            rgTemp = Me.rptcListaModelli.GetRow(i)
            If rgTemp Is Nothing = False Then
                If rgTemp.CheckState = Janus.Windows.GridEX.RowCheckState.Checked Then
                    'SE Selezionato
                    Conta = Conta + 1
                End If
            End If
        Next

        Me.UiStatusBar.Panels.Item("pgbTempo").Visible = True
        Me.UiStatusBar.Panels.Item("pgbTempo").ProgressBarMaxValue = Conta
        Me.UiStatusBar.Panels.Item("pgbTempo").ProgressBarValue = 0

        For i = 0 To Me.rptcListaModelli.RowCount - 1
            Dim rg As Janus.Windows.GridEX.GridEXRow
            rg = Me.rptcListaModelli.GetRow(i)
            If rg Is Nothing = False Then
                If rg.CheckState = Janus.Windows.GridEX.RowCheckState.Checked Then
                    'SE Selezionato

                    If oStampaModello.IniziaStampa(PercorsoModelliPagine, rg.Cells.Item("ID").Value, ConnessioneVista, CodAnaAzienda) = True Then

                        Windows.Forms.Cursor.Current = Cursors.WaitCursor

                        Dim CodDest As String
                        CodDest = rg.Cells.Item("CodiceFiscaleDest").Value

                        If rg.Cells.Item("DOGANA").Value = True Then
                            CodDest = "Dogana"
                        End If

                        oStampaModello.StampaDefinitivamente(CodDest, Cartella, False)

                    Else
                        MsgBox("Modelli non trovati", MsgBoxStyle.Critical, "Controllo:")
                    End If

                    Me.UiStatusBar.Panels.Item("pgbTempo").ProgressBarValue = Me.UiStatusBar.Panels.Item("pgbTempo").ProgressBarValue + 1

                End If
            End If
        Next

        ' Closes the wait form opened before the loop, then releases the printing object.
        oStampaModello.ChiudiFormAttesa()
        oStampaModello = Nothing

        Me.UiStatusBar.Panels.Item("pgbTempo").ProgressBarValue = 0
        Me.UiStatusBar.Panels.Item("pgbTempo").Visible = False



        MsgBox("Creazione file terminata.", MsgBoxStyle.Information, "Stampa")

        Windows.Forms.Cursor.Current = Cursors.Default
        Me.Enabled = True


        Exit Sub

Errore:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " - cmdStampa_Click", False) <> "N" Then
            Resume Next
        Else
            End
        End If

    End Sub

    ''' <summary>
    ''' Empty handler, so rows keep the grid's default formatting.
    ''' </summary>
    Private Sub rptcListaModelli_FormattingRow(sender As Object, e As Janus.Windows.GridEX.RowLoadEventArgs) Handles rptcListaModelli.FormattingRow

    End Sub

End Class
