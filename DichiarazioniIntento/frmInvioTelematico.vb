''' <summary>
''' Lists the declarations not yet sent and writes the checked ones to a telematic file. CaricaLista
''' fills the grid from AB_MODELLO joined with AB_AZIENDE where INVIATO is 0. cmdCreaFile_Click
''' collects the checked IDs, has ScriviFileTelematico write the file, then sets INVIATO on each one
''' and reloads the grid, so sent declarations drop out of the list. The file is written before any
''' flag is set, so a failed write marks nothing. Closing the form shows frmInputAzienda again.
''' </summary>
Public Class frmInvioTelematico

    Private Sub frmInvioTelematico_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CaricaLista()
    End Sub

    ''' <summary>Lists the declarations not yet sent, of every company.</summary>
    Private Sub CaricaLista()
        On Error GoTo errore
        Dim rs As New ADODB.Recordset
        Dim rl As Janus.Windows.GridEX.GridEXRow

        ' The grid is cleared first so that reloading after a send does not duplicate rows.
        rptcLista.ClearItems()
        ' The inner join leaves out declarations whose company is missing. Ordering by fiscal code
        ' keeps each company's declarations together, in ID order.
        rs.Open("SELECT AB_MODELLO.ID, AB_MODELLO.NUMERO, AB_MODELLO.DATACREAZIONEMOD, AB_MODELLO.DESTDENOMINAZIONE, AB_MODELLO.DESTCOGNOME, AB_MODELLO.DESTNOME, AB_AZIENDE.CF, AB_AZIENDE.DENOMINAZIONE, AB_AZIENDE.COGNOME, AB_AZIENDE.NOME FROM AB_MODELLO INNER JOIN AB_AZIENDE ON AB_MODELLO.CodiceAz = AB_AZIENDE.CodiceAz WHERE AB_MODELLO.INVIATO = 0 ORDER BY AB_AZIENDE.CF, AB_MODELLO.ID", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)
        Do While Not rs.EOF
            rl = rptcLista.AddItem()
            rl.Cells("ID").Value = rs.Fields("ID").Value
            rl.Cells("CF").Value = rs.Fields("CF").Value
            ' Concatenating with "" turns database nulls into empty text, and Trim drops the
            ' spaces left by missing parts. For example, a null DENOMINAZIONE with "Rossi" and
            ' "Anna" gives "Rossi Anna".
            rl.Cells("AZIENDA").Value = Trim("" & rs.Fields("DENOMINAZIONE").Value & " " & rs.Fields("COGNOME").Value & " " & rs.Fields("NOME").Value)
            rl.Cells("NUMERO").Value = rs.Fields("NUMERO").Value
            rl.Cells("DATACREAZIONEMOD").Value = rs.Fields("DATACREAZIONEMOD").Value
            rl.Cells("DESTINATARIO").Value = Trim("" & rs.Fields("DESTDENOMINAZIONE").Value & " " & rs.Fields("DESTCOGNOME").Value & " " & rs.Fields("DESTNOME").Value)
            rs.MoveNext()
        Loop
        rs.Close()
        ' Sending is only possible when the list has at least one row.
        cmdCreaFile.Enabled = rptcLista.RowCount > 0
        Exit Sub
errore:
        ' Any answer other than "N" carries on from the next statement; "N" ends the application.
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " - CaricaLista") <> "N" Then Resume Next
        End
    End Sub

    ''' <summary>Writes the checked declarations to the file chosen and marks them as sent.</summary>
    Private Sub cmdCreaFile_Click(sender As Object, e As EventArgs) Handles cmdCreaFile.Click
        On Error GoTo errore
        Dim IDs As New List(Of Long)
        Dim rs As New ADODB.Recordset

        For i As Integer = 0 To rptcLista.RowCount - 1
            ' Only rows checked in the grid are sent; their IDs keep the grid's order.
            If rptcLista.GetRow(i).CheckState = Janus.Windows.GridEX.RowCheckState.Checked Then IDs.Add(CLng(rptcLista.GetRow(i).Cells("ID").Value))
        Next
        If IDs.Count = 0 Then
            MsgBox("Spuntare le dichiarazioni da inserire nel file.", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        SaveFileDialogTelematico.FileName = "DichiarazioniIntento.txt"
        SaveFileDialogTelematico.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        If SaveFileDialogTelematico.ShowDialog() = DialogResult.Cancel Then Exit Sub

        Cursor.Current = Cursors.WaitCursor
        ' Every declaration goes into one file. If writing fails, the handler is reached before
        ' any INVIATO is set.
        ScriviFileTelematico(SaveFileDialogTelematico.FileName, IDs)
        For Each ID As Long In IDs
            Dim Cmd As New ADODB.Command
            Cmd.ActiveConnection = Base
            Cmd.CommandText = "SELECT * FROM AB_MODELLO WHERE ID=?"
            Cmd.Parameters.Append(Cmd.CreateParameter("ID", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 4, ID))
            ' Each row is reopened by its ID with an updatable cursor so that its flag can be set;
            ' CaricaLista then leaves it out.
            rs.Open(Cmd, , ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
            rs.Fields("INVIATO").Value = True
            rs.Update()
            rs.Close()
        Next
        Cursor.Current = Cursors.Default
        ' Reloading also disables cmdCreaFile when nothing is left to send.
        CaricaLista()
        MsgBox("Creato il file " & SaveFileDialogTelematico.FileName & " con " & IDs.Count & " dichiarazioni.", MsgBoxStyle.Information, Me.Text)
        Exit Sub
errore:
        ' No Resume: after a failed write the declarations must not be marked as sent.
        Cursor.Current = Cursors.Default
        ' "N" ends the application; any other answer leaves the sub with the list as it was.
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " - cmdCreaFile_Click") = "N" Then End
    End Sub

    Private Sub cmdChiudi_Click(sender As Object, e As EventArgs) Handles cmdChiudi.Click
        Me.Close()
    End Sub

    ' Opened from the company list, which closes itself, or from the declaration editor: either way
    ' closing goes back to the company list.
    Private Sub frmInvioTelematico_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        frmInputAzienda.Show()
    End Sub

End Class
