''' <summary>
''' Imports a telematic file. LeggiFileTelematico checks and parses it, then each B record becomes a
''' new AB_MODELLO row marked as sent, under the company whose fiscal code it carries. A company
''' missing from AB_AZIENDE is first created by SalvaAB_AZIENDE from the record's company fields,
''' and that leaves its new code in the shared CodAnaAzienda. When other companies already exist and
''' the licence check fails, the declaration is skipped and counted as discarded. Errors go to
''' GestioneERRORE, whose answer decides between resuming and ending the application.
''' </summary>
Public Class frmImportaFile

    ''' <summary>
    ''' Reads the telematic file chosen and adds its declarations, marked as sent, each to the company
    ''' of its fiscal code, which is added first when missing.
    ''' </summary>
    Private Sub cmdImporta_Click(sender As Object, e As EventArgs) Handles cmdImporta.Click
        On Error GoTo errore
        Dim Motivo As String = ""
        Dim rs As New ADODB.Recordset
        Dim Scartate As Integer = 0

        OpenFileDialogTelematico.FileName = ""
        If OpenFileDialogTelematico.ShowDialog() = DialogResult.Cancel Then Exit Sub
        ' A file that fails any check gives Nothing, so nothing at all is imported; the reason
        ' comes back in Motivo.
        Dim Dichiarazioni As List(Of Dictionary(Of String, Object)) = LeggiFileTelematico(OpenFileDialogTelematico.FileName, Motivo)
        If Dichiarazioni Is Nothing Then
            MsgBox("Il file scelto non è un file telematico delle dichiarazioni d'intento (" & Motivo & "): non è stato importato nulla.", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor
        For Each D As Dictionary(Of String, Object) In Dichiarazioni
            Dim Cmd As New ADODB.Command
            Cmd.ActiveConnection = Base
            Cmd.CommandText = "SELECT CodiceAz FROM AB_AZIENDE WHERE CF=?"
            Cmd.Parameters.Append(Cmd.CreateParameter("CF", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 16, D("CF")))
            rs.Open(Cmd, , ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            ' CodAnaAzienda is the global current company. It is reset here for each declaration,
            ' and an unknown fiscal code leaves it "", so SalvaAB_AZIENDE gives the new company
            ' the next free numeric code.
            CodAnaAzienda = If(rs.EOF, "", rs.Fields("CodiceAz").Value)
            rs.Close()
            If CodAnaAzienda = "" Then
                ' A further company needs the licence check of Crea Nuova Azienda.
                rs.Open("SELECT CodiceAz FROM AB_AZIENDE", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)
                Dim AltreAziende As Boolean = Not rs.EOF
                rs.Close()
                ' Without a licence only the first company is allowed. A skipped declaration
                ' counts in Scartate and is left out of the total shown at the end.
                If AltreAziende AndAlso VersioneMultiaziendale() = False Then Scartate += 1 : Continue For
                SalvaAB_AZIENDE(D("CF"), D("PIVA"), D("Persona"), D("COGNOME"), D("NOME"), D("DENOMINAZIONE"), D("COMUNENASCITA"), D("PRNASCITA"), D("DATANASCITA"), D("SESSO"), D("TEL"), D("EMAIL"), D("RCF"), D("RCODICECARICA"), D("RCOGNOME"), D("RNOME"), D("RSESSO"), D("RDATANASCITA"), D("RCOMUNENASCITA"), D("RPRNASCITA"), D("RCFSOC"), D("INTCF"), D("ABACO"), "")
            End If

            ' The ID=0 filter only serves to open an updatable recordset on AB_MODELLO for AddNew.
            rs.Open("SELECT * FROM AB_MODELLO WHERE ID=0", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
            rs.AddNew()
            ' Every AB_MODELLO field in Tracciato is copied, and LeggiFileTelematico has filled
            ' each of them in D, with DBNull for blank fields.
            For Each C In Tracciato
                If C.Tabella = "AB_MODELLO" Then rs.Fields(C.Campo).Value = D(C.Campo)
            Next
            rs.Fields("CodiceAz").Value = CodAnaAzienda
            rs.Fields("INVIATO").Value = True
            rs.Update()
            rs.Close()
        Next
        Cursor.Current = Cursors.Default
        MsgBox("Dichiarazioni importate: " & Dichiarazioni.Count - Scartate & ".", MsgBoxStyle.Information, Me.Text)
        Me.DialogResult = DialogResult.OK
        Exit Sub
errore:
        Cursor.Current = Cursors.Default
        ' Any answer other than "N" carries on from the statement after the failing one, which may
        ' move on to the next declaration; "N" ends the application.
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " - cmdImporta_Click") <> "N" Then Resume Next
        End
    End Sub

End Class
