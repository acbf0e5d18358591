' Shows a pick-list dialog that fills an unbound grid from one of two database tables and hands
' the chosen row's first cell back to the caller through the module-level variable
' basModulo.RisultatoRicerca. CostruisciRicerca must run first: it builds the columns, including
' the hidden "fulltext" column that the filter box searches, and then loads the rows. Typing in
' txtFiltro narrows the rows, and OK or a double-click stores the value and closes the form.
' Loading the form empties both result variables, and cancel empties RisultatoRicerca again, so a
' closed dialog without a choice leaves an empty result.
Imports Janus.Windows.GridEX
Imports ADODB
Imports RegistrazioneDI2016

Public Class frmRicerca
    Dim TabellaRicerca As String
    Private Sub txtFiltro_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFiltro.TextChanged
        ' Each keystroke replaces the whole filter with a Contains test on the hidden "fulltext"
        ' column, so one box matches any shown field; it depends on CostruisciRicerca having
        ' created that column.
        rptcListaCerca.RootTable.FilterCondition = New GridEXFilterCondition(rptcListaCerca.RootTable.Columns.Item("fulltext"), ConditionOperator.Contains, txtFiltro.Text)
    End Sub

    ''' <summary>
    ''' The key picks the column layout and the query. "Modelli" puts the record ID in cell 0 and
    ''' "Destinatari" puts the fiscal code there, and that cell is what the dialog returns. Any
    ''' other key matches no Case and leaves the grid unchanged.
    ''' </summary>
    Public Sub CostruisciRicerca(ByVal cTabellaRicerca As String, Optional ByVal cParametro As String = "")
        Dim rsTemp As New ADODB.Recordset
        Dim rigaGrid As Janus.Windows.GridEX.GridEXRow
        Dim I As Integer

        TabellaRicerca = cTabellaRicerca

        Select Case TabellaRicerca
            Case "Modelli"

                'Carico l'elenco dei Modelli associabili all'azienda
                rptcListaCerca.BoundMode = Janus.Windows.GridEX.BoundMode.Unbound
                ' Columns are cleared and rebuilt on every call, so the cell indexes used below
                ' follow this exact Add order.
                rptcListaCerca.RootTable.Columns.Clear()
                rptcListaCerca.RootTable.HeaderLines = 1

                rptcListaCerca.RootTable.Columns.Add("ID")
                rptcListaCerca.RootTable.Columns.Item("ID").Visible = False

                rptcListaCerca.RootTable.Columns.Add("Numero")
                rptcListaCerca.RootTable.Columns.Add("Anno")

                rptcListaCerca.RootTable.Columns.Add("C.F. Dest.")
                rptcListaCerca.RootTable.Columns.Add("P.IVA Dest.")
                rptcListaCerca.RootTable.Columns.Add("Cognome/Denominazione Dest.")
                rptcListaCerca.RootTable.Columns.Add("Nome Dest.")


                rptcListaCerca.RootTable.Columns.Add("fulltext")
                rptcListaCerca.RootTable.Columns.Item("fulltext").Visible = False

                rptcListaCerca.ClearItems()
                Cursor.Current = Cursors.WaitCursor

                ' Quotes in the company code are doubled to keep the SQL literal intact.
                rsTemp.Open("SELECT * FROM [AB_MODELLO] WHERE CodiceAZ='" & Replace(CodAnaAzienda, "'", "''") & "'", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)
                ' Each record becomes one grid row, and null fields are replaced with defaults so
                ' every cell holds a value.
                Do While Not rsTemp.EOF
                    rigaGrid = rptcListaCerca.AddItem
                    rigaGrid.BeginEdit()

                    If Not IsDBNull(rsTemp.Fields.Item("ID").Value) Then
                        rigaGrid.Cells(0).Value = CStr(rsTemp.Fields.Item("ID").Value)
                    Else
                        ' A null ID becomes "0", which is what OK or a double-click would return
                        ' for that row.
                        rigaGrid.Cells(0).Value = "0"
                    End If
                    If Not IsDBNull(rsTemp.Fields.Item("NUMERO").Value) Then
                        rigaGrid.Cells(1).Value = rsTemp.Fields.Item("NUMERO").Value
                    Else
                        rigaGrid.Cells(1).Value = "0"
                    End If
                    If Not IsDBNull(rsTemp.Fields.Item("ANNO").Value) Then
                        rigaGrid.Cells(2).Value = rsTemp.Fields.Item("ANNO").Value
                    Else
                        ' A null year is shown as 2016.
                        rigaGrid.Cells(2).Value = 2016
                    End If

                    If Not IsDBNull(rsTemp.Fields.Item("DESTCF").Value) Then
                        rigaGrid.Cells(3).Value = rsTemp.Fields.Item("DESTCF").Value
                    Else
                        rigaGrid.Cells(3).Value = ""
                    End If
                    If Not IsDBNull(rsTemp.Fields.Item("DESTPIVA").Value) Then
                        rigaGrid.Cells(4).Value = rsTemp.Fields.Item("DESTPIVA").Value
                    Else
                        rigaGrid.Cells(4).Value = ""
                    End If
                    If Not IsDBNull(rsTemp.Fields.Item("DESTCOGNOME").Value) Then
                        rigaGrid.Cells(5).Value = rsTemp.Fields.Item("DESTCOGNOME").Value
                    Else
                        rigaGrid.Cells(5).Value = ""
                    End If
                    If Not IsDBNull(rsTemp.Fields.Item("DESTDENOMINAZIONE").Value) Then
                        ' A denomination is appended directly after the surname with no separator,
                        ' so a record with both shows them run together in one cell.
                        rigaGrid.Cells(5).Value = rigaGrid.Cells(5).Value + rsTemp.Fields.Item("DESTDENOMINAZIONE").Value
                    End If
                    If Not IsDBNull(rsTemp.Fields.Item("DESTNOME").Value) Then
                        rigaGrid.Cells(6).Value = rsTemp.Fields.Item("DESTNOME").Value
                    Else
                        rigaGrid.Cells(6).Value = ""
                    End If

                    ' Rows flagged DOGANA lose all recipient fields, and cell 5 holds only the
                    ' marker text, which is also what the search text picks up.
                    If Not IsDBNull(rsTemp.Fields.Item("DOGANA").Value) Then
                        If CBool(rsTemp.Fields.Item("DOGANA").Value) = True Then
                            rigaGrid.Cells(3).Value = ""
                            rigaGrid.Cells(4).Value = ""
                            rigaGrid.Cells(5).Value = " *** DOGANA ***"
                            rigaGrid.Cells(6).Value = ""
                        End If
                    End If

                    ' The hidden search text joins cells 1 to 6, each after a space, leaving out
                    ' the hidden ID. For example, Numero 12, Anno 2016, C.F. "X", empty P.IVA,
                    ' name cells "A" and "B" give " 12 2016 X  A B".
                    rigaGrid.Cells(7).Value = ""
                    For I = 1 To 6
                        rigaGrid.Cells(7).Value = rigaGrid.Cells(7).Value & " " & rigaGrid.Cells(I).Value
                    Next I

                    rigaGrid.EndEdit()
                    rsTemp.MoveNext()
                Loop
                rsTemp.Close()
                ' The first row is made current only when something was loaded, because an empty
                ' grid has no row 0.
                If rptcListaCerca.RowCount > 0 Then
                    rptcListaCerca.Row = 0
                End If
                Cursor.Current = Cursors.Default()
                Me.Enabled = True

            Case "Destinatari"
                'Carico l'elenco dei Clienti associati all'azienda
                rptcListaCerca.BoundMode = Janus.Windows.GridEX.BoundMode.Unbound
                rptcListaCerca.RootTable.Columns.Clear()
                rptcListaCerca.RootTable.HeaderLines = 1

                rptcListaCerca.RootTable.Columns.Add("C.F. Dest.")
                rptcListaCerca.RootTable.Columns.Add("P.IVA Dest.")
                rptcListaCerca.RootTable.Columns.Add("Cognome/Denominazione Dest.")
                rptcListaCerca.RootTable.Columns.Add("Nome Dest.")

                rptcListaCerca.RootTable.Columns.Add("fulltext")
                rptcListaCerca.RootTable.Columns.Item("fulltext").Visible = False

                rptcListaCerca.ClearItems()
                Cursor.Current = Cursors.WaitCursor

                ' Unlike the Modelli query, this one is not limited to the current company, and
                ' the ORDER BY sets the row order shown in the grid.
                rsTemp.Open("SELECT * FROM [ANA_DESTINATARI] ORDER BY DESTCF", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)
                Do While Not rsTemp.EOF
                    rigaGrid = rptcListaCerca.AddItem
                    rigaGrid.BeginEdit()

                    If Not IsDBNull(rsTemp.Fields.Item("DESTCF").Value) Then
                        rigaGrid.Cells(0).Value = CStr(rsTemp.Fields.Item("DESTCF").Value)
                    Else
                        rigaGrid.Cells(0).Value = ""
                    End If
                    If Not IsDBNull(rsTemp.Fields.Item("DESTPIVA").Value) Then
                        rigaGrid.Cells(1).Value = rsTemp.Fields.Item("DESTPIVA").Value
                    Else
                        rigaGrid.Cells(1).Value = ""
                    End If
                    If Not IsDBNull(rsTemp.Fields.Item("DESTCOGNOME").Value) Then
                        rigaGrid.Cells(2).Value = rsTemp.Fields.Item("DESTCOGNOME").Value
                    Else
                        rigaGrid.Cells(2).Value = ""
                    End If
                    ' As in the Modelli branch, the denomination is appended to the surname
                    ' without a separator.
                    If Not IsDBNull(rsTemp.Fields.Item("DESTDENOMINAZIONE").Value) Then
                        rigaGrid.Cells(2).Value = rigaGrid.Cells(2).Value + rsTemp.Fields.Item("DESTDENOMINAZIONE").Value
                    End If
                    If Not IsDBNull(rsTemp.Fields.Item("DESTNOME").Value) Then
                        rigaGrid.Cells(3).Value = rsTemp.Fields.Item("DESTNOME").Value
                    Else
                        rigaGrid.Cells(3).Value = ""
                    End If

                    ' Cell 4 is the hidden "fulltext" column, so it must be rebuilt from scratch
                    ' for each row before the joining loop.
                    rigaGrid.Cells(4).Value = ""
                    ' Cells 0 to 3, all shown, are joined into the hidden search text, each
                    ' after a space.
                    For I = 0 To 3
                        rigaGrid.Cells(4).Value = rigaGrid.Cells(4).Value & " " & rigaGrid.Cells(I).Value
                    Next I

                    rigaGrid.EndEdit()
                    rsTemp.MoveNext()
                Loop
                rsTemp.Close()
                If rptcListaCerca.RowCount > 0 Then
                    rptcListaCerca.Row = 0
                End If
                Cursor.Current = Cursors.Default()
                Me.Enabled = True


        End Select
    End Sub

    Private Sub rptcListaCerca_RowDoubleClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowActionEventArgs) Handles rptcListaCerca.RowDoubleClick
        With rptcListaCerca
            ' Double-clicking an empty grid does nothing and keeps the dialog open.
            If .RowCount = 0 Then Exit Sub
            ' The clicked row's first cell is returned: the record ID for Modelli, or the fiscal
            ' code for Destinatari.
            RisultatoRicerca = e.Row.Cells(0).Value
            Call Me.Close()
            Call Me.Dispose()
        End With
    End Sub

    Private Sub frmRicerca_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both results start empty on each load, so any way of closing that does not assign a
        ' value leaves them empty. RisultatoRicerca1 is only cleared here.
        basModulo.RisultatoRicerca = ""
        basModulo.RisultatoRicerca1 = ""
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        With rptcListaCerca
            If .RowCount = 0 Then Exit Sub
            ' If nothing is selected, indexing SelectedItems can raise an error. Resume Next skips
            ' the assignment, Riga stays Nothing, and the sub exits with the dialog still open.
            On Error Resume Next
            Dim Riga As Janus.Windows.GridEX.GridEXRow = .SelectedItems(0).GetRow
            If Riga Is Nothing Then
                Exit Sub
            End If
            ' Normal error handling is restored before the result is read, so a failure from here
            ' on is not silently skipped.
            On Error GoTo 0
            ' OK returns the selected row's first cell, not the row under the mouse as the
            ' double-click handler does.
            basModulo.RisultatoRicerca = Riga.Cells(0).Value
            Call Me.Close()
            Call Me.Dispose()
        End With

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Clearing the result here also covers a caller that reads RisultatoRicerca after the form
        ' has been closed.
        basModulo.RisultatoRicerca = ""
        Call Me.Close()
        Call Me.Dispose()
    End Sub

    Private Sub cmdNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Has the same effect as cancel: the result is emptied and the form is closed and
        ' disposed.
        basModulo.RisultatoRicerca = ""
        Call Me.Close()
        Call Me.Dispose()
    End Sub

End Class
