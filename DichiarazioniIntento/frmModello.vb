' Fills the form's declarant and representative labels from one AB_AZIENDE row when the form
' loads, and shows the current year in the declaration-number group. The row is chosen by
' CodAnaAzienda and read through the connection Base, and nothing is written back. Only non-null
' columns are copied, so a label keeps its designer text when its column is null or no row
' matches. Runtime errors go to GestioneERRORE, whose answer decides whether loading continues or
' the program ends.
Partial Public Class frmModello
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' WithEvents lets methods of this class attach to these commands with a Handles clause.
    ''' </summary>
    Friend WithEvents cmdStampaModello1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdElimina1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdAbout2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdAbout1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents UiGroupBox11 As Janus.Windows.EditControls.UIGroupBox
#End Region
    Private Sub frmModello_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' With Resume Next in the handler below, a failing statement is skipped and loading
        ' carries on, so one bad column does not stop the remaining labels.
        On Error GoTo errori


        tabModello.TabIndex = 0
        grpTipoModello.Text = "Numero dichiarazione per l'anno " & Today.Year
        ' The year comes from the local clock at load time, and the Integer is converted to text
        ' implicitly.
        lblANNODICHIARAZIONE.Text = Today.Year
        Dim adoAnaAzienda As ADODB.Recordset
        adoAnaAzienda = New ADODB.Recordset
        ' An empty code skips the query entirely, leaving every label as designed.
        If CodAnaAzienda <> "" Then
            ' Doubling single quotes keeps the code inside the SQL literal. A forward-only,
            ' read-only cursor is enough because the row is read once and never edited.
            adoAnaAzienda.Open("SELECT * FROM AB_AZIENDE WHERE CodiceAZ='" & Replace(CodAnaAzienda, "'", "''") & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            ' Only the first matching row is used. With no match the labels stay untouched, but
            ' the recordset is still closed below.
            If Not adoAnaAzienda.EOF Then

                If Not IsDBNull(adoAnaAzienda.Fields("CF").Value) Then
                    lblCF.Text = adoAnaAzienda.Fields("CF").Value
                End If
                If Not IsDBNull(adoAnaAzienda.Fields("PIVA").Value) Then
                    lblPIVA.Text = adoAnaAzienda.Fields("PIVA").Value
                End If

                If Not IsDBNull(adoAnaAzienda.Fields("Persona").Value) Then
                    ' When Persona is true, the name is built from COGNOME then NOME and the birth
                    ' fields are shown. Otherwise DENOMINAZIONE alone fills the name. A null
                    ' Persona leaves the name label unchanged.
                    If adoAnaAzienda.Fields("Persona").Value Then

                        If Not IsDBNull(adoAnaAzienda.Fields("COGNOME").Value) Then
                            lblDenominazione.Text = adoAnaAzienda.Fields("COGNOME").Value

                        End If
                        If Not IsDBNull(adoAnaAzienda.Fields("NOME").Value) Then
                            ' NOME is appended to whatever the label already holds, so a null
                            ' COGNOME over an empty label gives a leading space.
                            lblDenominazione.Text = lblDenominazione.Text & " " & adoAnaAzienda.Fields("NOME").Value
                        End If

                        If Not IsDBNull(adoAnaAzienda.Fields("DATANASCITA").Value) Then
                            lblDATANASCITA.Text = adoAnaAzienda.Fields("DATANASCITA").Value
                        End If
                        If Not IsDBNull(adoAnaAzienda.Fields("COMUNENASCITA").Value) Then
                            lblCOMUNENASCITA.Text = adoAnaAzienda.Fields("COMUNENASCITA").Value
                        End If
                        If Not IsDBNull(adoAnaAzienda.Fields("PRNASCITA").Value) Then
                            lblPRNASCITA.Text = adoAnaAzienda.Fields("PRNASCITA").Value
                        End If
                        If Not IsDBNull(adoAnaAzienda.Fields("SESSO").Value) Then
                            lblSESSO.Text = adoAnaAzienda.Fields("SESSO").Value
                        End If

                    Else
                        If Not IsDBNull(adoAnaAzienda.Fields("DENOMINAZIONE").Value) Then
                            lblDenominazione.Text = adoAnaAzienda.Fields("DENOMINAZIONE").Value
                        End If
                    End If
                End If


                ' The R-prefixed columns and the contact columns fill their labels whatever
                ' Persona holds.
                If Not IsDBNull(adoAnaAzienda.Fields("RCF").Value) Then
                    lblRCF.Text = adoAnaAzienda.Fields("RCF").Value
                End If

                If Not IsDBNull(adoAnaAzienda.Fields("RCODICECARICA").Value) Then
                    lblRCODICECARICA.Text = adoAnaAzienda.Fields("RCODICECARICA").Value
                End If
                If Not IsDBNull(adoAnaAzienda.Fields("RCFSOC").Value) Then
                    lblRCFSOC.Text = adoAnaAzienda.Fields("RCFSOC").Value
                End If

                If Not IsDBNull(adoAnaAzienda.Fields("RCOGNOME").Value) Then
                    lblRDenominazione.Text = adoAnaAzienda.Fields("RCOGNOME").Value
                End If
                If Not IsDBNull(adoAnaAzienda.Fields("RNOME").Value) Then
                    lblRDenominazione.Text = lblRDenominazione.Text & " " & adoAnaAzienda.Fields("RNOME").Value
                End If

                If Not IsDBNull(adoAnaAzienda.Fields("RSESSO").Value) Then
                    lblRSESSO.Text = adoAnaAzienda.Fields("RSESSO").Value
                End If
                If Not IsDBNull(adoAnaAzienda.Fields("RDATANASCITA").Value) Then
                    lblRDATANASCITA.Text = adoAnaAzienda.Fields("RDATANASCITA").Value
                End If
                If Not IsDBNull(adoAnaAzienda.Fields("RCOMUNENASCITA").Value) Then
                    lblRCOMUNENASCITA.Text = adoAnaAzienda.Fields("RCOMUNENASCITA").Value
                End If
                If Not IsDBNull(adoAnaAzienda.Fields("RPRNASCITA").Value) Then
                    lblRPRNASCITA.Text = adoAnaAzienda.Fields("RPRNASCITA").Value
                End If
                If Not IsDBNull(adoAnaAzienda.Fields("TEL").Value) Then
                    lblTEL.Text = adoAnaAzienda.Fields("TEL").Value
                End If
                If Not IsDBNull(adoAnaAzienda.Fields("EMAIL").Value) Then
                    lblEMAIL.Text = adoAnaAzienda.Fields("EMAIL").Value
                End If
                If Not IsDBNull(adoAnaAzienda.Fields("INTCF").Value) Then
                    lblINTCF.Text = adoAnaAzienda.Fields("INTCF").Value
                End If
                ' The status bar copies the finished name, so this must run after every name
                ' assignment above.
                stbPanelLeftAna.Text = lblDenominazione.Text
            End If
            ' Closing happens only when a query was opened. After a resumed error, execution still
            ' reaches this line.
            adoAnaAzienda.Close()
        End If
        Exit Sub
errori:
        ' Any answer other than "N" resumes at the statement after the failure. "N" falls through
        ' to End, which stops the whole application, not just this form.
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " frmModello_Load", False) <> "N" Then
            Resume Next
        End If
        End


    End Sub

End Class
