' Builds a three-page PDF declaration from the template files 1.pdf, 2.pdf and 3.pdf and from
' database rows, then merges the pages into one output file. IniziaStampa checks the templates,
' fills two string arrays from the company row and the model row (or with sample values when a
' marker file is present), and calls CreaFoglio1, CreaFoglio2 and CreaFoglio3 in that order. Each
' of those writes onto its template and passes it to SalvaFile, which saves it under TEMP and adds
' the path to the list view of FrmL. StampaDefinitivamente then merges the listed files in list
' order and deletes them, so it depends on a prior IniziaStampa.
Imports PDFCreatorPilotLib
Imports System.Windows.Forms
Imports System.Threading
Imports ADODB
Public Class clsStampaModello
    'Variabili globali della DLL
    Dim PDFPrincipale As PDFDocument4 = New PDFDocument4
    ''' <summary>
    ''' Read once when the class is created; SalvaFile writes every temporary page into this folder.
    ''' </summary>
    Dim StrTmp As String = Environment.GetEnvironmentVariable("TEMP")    'Cartella Temporanea di Windows
    ''' <summary>
    ''' Set by IniziaStampa and read by the CreaFoglio methods, so those public methods need
    ''' IniziaStampa to have set it first.
    ''' </summary>
    Dim PathModelli As String = ""  'Cartella dove si trovano i Modelli da Utilizzare
    ''' <summary>
    ''' Its list view is the hand-off between SalvaFile and StampaDefinitivamente: each item's text
    ''' is a temporary page path, and item order is page order in the merged file.
    ''' </summary>
    Dim FrmL As frmLista = New frmLista
    ''' <summary>
    ''' Wait form shown and closed by the caller; SalvaFile and the merge loop only refresh it.
    ''' </summary>
    Dim frmProg As frmProgresso = New frmProgresso
    '*************************************************************************************************
    'Funzione che controlla l'esistenza delle pagine dei modelli utilizzati
    '*************************************************************************************************
    Private Function ControllaEsistenzaModelli(ByVal Pathm As String) As Boolean

        ' True only when 1.pdf, 2.pdf and 3.pdf all exist in the folder; each check stops at the
        ' first missing file, so the result is False as soon as one is absent.
        ControllaEsistenzaModelli = IO.File.Exists(Pathm & "\1.pdf")
        If ControllaEsistenzaModelli = False Then Exit Function

        ControllaEsistenzaModelli = IO.File.Exists(Pathm & "\2.pdf")
        If ControllaEsistenzaModelli = False Then Exit Function

        ControllaEsistenzaModelli = IO.File.Exists(Pathm & "\3.pdf")
        If ControllaEsistenzaModelli = False Then Exit Function

        Return ControllaEsistenzaModelli
    End Function

    ''' <summary>
    ''' Shows the same frmProg instance that SalvaFile and StampaDefinitivamente refresh.
    ''' </summary>
    Public Sub ApriFormAttesa()
        frmProg.Show()
    End Sub
    ''' <summary>
    ''' Close and Dispose end this frmProg instance.
    ''' </summary>
    Public Sub ChiudiFormAttesa()
        frmProg.Close()
        frmProg.Dispose()
    End Sub
    ''' <summary>
    ''' Returns False when a template is missing; in that case no page is created, but the
    ''' connection is still closed. Path is the template folder, Idc the model ID and CodiceAzienda
    ''' the company code.
    ''' </summary>
    Public Function IniziaStampa(ByVal Path As String, ByVal Idc As String, ByVal ConnessioneVista As String, ByVal CodiceAzienda As String) As Boolean
        On Error GoTo Errore
        IniziaStampa = True
        ' Indexes 1 to 71 map to positions on page 2, and DatoPlafon maps to page 3. The index is
        ' the field's identity, so moving a value to another index moves it on the printed page.
        Dim Dato(0 To 71) As String
        Dim DatoPlafon(0 To 13) As String
        Dim RsL As ADODB.Recordset = New ADODB.Recordset
        ' Drops any earlier merged document; StampaDefinitivamente creates a new one.
        PDFPrincipale = Nothing
        PathModelli = Path
        ' Opens Base, which both queries below use and which is closed at the end of this
        ' function.
        ApriDataBase(ConnessioneVista)

        ' Clearing the list here means StampaDefinitivamente merges only the pages created by this
        ' call.
        FrmL.lstvLista.Items.Clear()

        ' A file with this name in the startup folder switches on sample mode; nothing in this
        ' class sets Prova back to False.
        If IO.File.Exists(Application.StartupPath & "\DichiarazioniIntento2016.sln") Then
            Prova = True
        End If


        ' Both data paths run only when all three templates exist.
        IniziaStampa = ControllaEsistenzaModelli(PathModelli)
        If IniziaStampa = True Then

            ' Resets both arrays before filling; with Prova set, SvuotaCampi fills every slot with
            ' "X" instead of empty text.
            SvuotaCampi(Dato, 0, 71)
            SvuotaCampi(DatoPlafon, 0, 13)

            ' Sample mode: most slots show their own index number (Dato(5) prints "5"), so each
            ' value's place on the page can be checked, while checkbox and protocol slots print
            ' "X".
            If Prova = True Then
                For k = 0 To 71
                    Dato(k) = k
                Next

                Dato(9) = "X"
                Dato(20) = "X"
                Dato(28) = "X"
                For k = 29 To 52
                    Dato(k) = "X"
                Next

                Dato(53) = "X"
                Dato(54) = "X"
                ' Sample amounts use a comma, the separator CreaFoglio2 splits on: "100,11" prints
                ' 100 and 11.
                Dato(57) = "100,11"
                Dato(58) = "100,12"

                Dato(70) = "X"

                For k = 0 To 13
                    DatoPlafon(k) = "X"
                Next
                CreaFoglio1()
                CreaFoglio2(Dato)
                CreaFoglio3(DatoPlafon)
            Else
                ' Company data: when no row matches CodiceAzienda, slots 5 to 27 and DatoPlafon(9)
                ' stay empty, but the pages are still created.
                RsL = New ADODB.Recordset
                Dim CmdAzienda As ADODB.Command = New ADODB.Command
                CmdAzienda.ActiveConnection = Base
                CmdAzienda.CommandText = "SELECT * FROM AB_AZIENDE WHERE CodiceAz=?"
                ' If turns a Nothing company code into empty text before it is bound as a
                ' parameter.
                CmdAzienda.Parameters.Append(CmdAzienda.CreateParameter("CodiceAz", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 255, If(CodiceAzienda, "")))
                RsL.Open(CmdAzienda, , CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
                If RsL.EOF = False Then
                    Dato(5) = RsL.Fields("CF").Value
                    Dato(6) = RsL.Fields("PIVA").Value
                    Dato(7) = RsL.Fields("COGNOME").Value
                    ' When the surname is empty, the company name is used in the same slot.
                    If Len(Dato(7)) = 0 Then Dato(7) = RsL.Fields("DENOMINAZIONE").Value
                    Dato(8) = RsL.Fields("NOME").Value
                    Dato(9) = RsL.Fields("SESSO").Value
                    ' Dates are split into day, month and year slots; the "00" format pads single
                    ' digits, so 5 becomes "05".
                    If Len(RsL.Fields("DATANASCITA").Value) > 0 Then
                        Dato(10) = Format(CDate(RsL.Fields("DATANASCITA").Value).Day, "00")
                        Dato(11) = Format(CDate(RsL.Fields("DATANASCITA").Value).Month, "00")
                        Dato(12) = Format(CDate(RsL.Fields("DATANASCITA").Value).Year, "00")
                    End If
                    Dato(13) = RsL.Fields("COMUNENASCITA").Value
                    Dato(14) = RsL.Fields("PRNASCITA").Value
                    Dato(15) = RsL.Fields("RCF").Value
                    Dato(16) = RsL.Fields("RCODICECARICA").Value
                    Dato(17) = RsL.Fields("RCFSOC").Value
                    Dato(18) = RsL.Fields("RCOGNOME").Value
                    Dato(19) = RsL.Fields("RNOME").Value
                    Dato(20) = RsL.Fields("RSESSO").Value
                    If Len(RsL.Fields("RDATANASCITA").Value) > 0 Then
                        Dato(21) = Format(CDate(RsL.Fields("RDATANASCITA").Value).Day, "00")
                        Dato(22) = Format(CDate(RsL.Fields("RDATANASCITA").Value).Month, "00")
                        Dato(23) = Format(CDate(RsL.Fields("RDATANASCITA").Value).Year, "00")
                    End If
                    Dato(24) = RsL.Fields("RCOMUNENASCITA").Value
                    Dato(25) = RsL.Fields("RPRNASCITA").Value
                    Dato(26) = RsL.Fields("TEL").Value
                    Dato(27) = RsL.Fields("EMAIL").Value

                    DatoPlafon(9) = RsL.Fields("INTCF").Value
                End If

                RsL.Close()
                RsL = Nothing

                RsL = New ADODB.Recordset
                Dim CmdModello As ADODB.Command = New ADODB.Command
                CmdModello.ActiveConnection = Base
                CmdModello.CommandText = "SELECT * FROM AB_MODELLO WHERE ID=? AND CODICEAZ=?"
                ' Idc is passed as text to an integer parameter, which ADODB converts. The model
                ' must also belong to CodiceAzienda, or no row is read.
                CmdModello.Parameters.Append(CmdModello.CreateParameter("ID", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 4, Idc))
                CmdModello.Parameters.Append(CmdModello.CreateParameter("CODICEAZ", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 255, If(CodiceAzienda, "")))
                RsL.Open(CmdModello, , CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
                If RsL.EOF = False Then
                    Dato(1) = RsL.Fields("numero").Value
                    Dato(2) = RsL.Fields("anno").Value

                    ' Boolean columns become "X" only when True; otherwise the slot stays empty.
                    If RsL.Fields("INTEGRATIVA").Value = True Then Dato(28) = "X"

                    ' PROTOCOLLO1 is spread one character per slot from Dato(29); characters after
                    ' the 17th are dropped. For "ABC" the values are Dato(29)="A", Dato(30)="B"
                    ' and Dato(31)="C".
                    If Len(RsL.Fields("PROTOCOLLO1").Value) > 0 Then
                        Dim col As Int16 = 29
                        For k = 1 To Len(RsL.Fields("PROTOCOLLO1").Value)
                            If k > 17 Then Exit For
                            Dato(col) = Mid(RsL.Fields("PROTOCOLLO1").Value, k, 1)
                            col += 1
                        Next
                    End If

                    ' PROTOCOLLO2 fills Dato(47) to Dato(52), one character each, for at most 6
                    ' characters.
                    If Len(RsL.Fields("PROTOCOLLO2").Value) > 0 Then
                        Dim col As Int16 = 47
                        For k = 1 To Len(RsL.Fields("PROTOCOLLO2").Value)
                            If k > 6 Then Exit For
                            Dato(col) = Mid(RsL.Fields("PROTOCOLLO2").Value, k, 1)
                            col += 1
                        Next
                    End If

                    If RsL.Fields("ACQUISTI").Value = True Then Dato(53) = "X"
                    If RsL.Fields("IMPORTAZIONI").Value = True Then Dato(54) = "X"

                    Dato(55) = RsL.Fields("ANNODICHIARAZIONE").Value
                    Dato(56) = RsL.Fields("DESCRIZIONEMERCE").Value
                    Dato(57) = RsL.Fields("IMPOPERAZIONE").Value
                    Dato(58) = RsL.Fields("IMPFINOACONCORRENZA").Value

                    ' Period start fills Dato(59) to 61, and period end fills Dato(62) to 64, in
                    ' the same day, month, year form.
                    If Len(RsL.Fields("PERIODODA").Value) > 0 Then
                        Dato(59) = Format(CDate(RsL.Fields("PERIODODA").Value).Day, "00")
                        Dato(60) = Format(CDate(RsL.Fields("PERIODODA").Value).Month, "00")
                        Dato(61) = Format(CDate(RsL.Fields("PERIODODA").Value).Year, "00")
                    End If
                    If Len(RsL.Fields("PERIODOA").Value) > 0 Then
                        Dato(62) = Format(CDate(RsL.Fields("PERIODOA").Value).Day, "00")
                        Dato(63) = Format(CDate(RsL.Fields("PERIODOA").Value).Month, "00")
                        Dato(64) = Format(CDate(RsL.Fields("PERIODOA").Value).Year, "00")
                    End If
                    If RsL.Fields("DOGANA").Value = True Then Dato(65) = "X"

                    Dato(66) = RsL.Fields("DESTCF").Value
                    Dato(67) = RsL.Fields("DESTPIVA").Value
                    Dato(68) = RsL.Fields("DESTCOGNOME").Value
                    ' Same fallback as Dato(7): the recipient's company name is used when the
                    ' surname is empty.
                    If Len(Dato(68)) = 0 Then Dato(68) = RsL.Fields("DESTDENOMINAZIONE").Value
                    Dato(69) = RsL.Fields("DESTNOME").Value
                    Dato(70) = RsL.Fields("DESTSESSO").Value

                    Dato(71) = RsL.Fields("FIRMAST").Value

                    ' Only the values "1" and "2" tick a box; any other value leaves both
                    ' DatoPlafon(1) and DatoPlafon(2) empty.
                    Select Case RsL.Fields("TIPOPLAFON").Value
                        Case "1"
                            DatoPlafon(1) = "X"
                        Case "2"
                            DatoPlafon(2) = "X"
                    End Select
                    If RsL.Fields("DICIVAPRESENTATA").Value = True Then DatoPlafon(3) = "X"
                    If RsL.Fields("ESPORTAZIONI").Value = True Then DatoPlafon(4) = "X"
                    If RsL.Fields("CESSIONIINTRA").Value = True Then DatoPlafon(5) = "X"
                    If RsL.Fields("CESSIONISANMARINO").Value = True Then DatoPlafon(6) = "X"
                    If RsL.Fields("OPASSIMILATE").Value = True Then DatoPlafon(7) = "X"
                    If RsL.Fields("OPSTRAORDINARIE").Value = True Then DatoPlafon(8) = "X"
                    If Len(RsL.Fields("DATAIMPEGNO").Value) > 0 Then
                        DatoPlafon(10) = Format(CDate(RsL.Fields("DATAIMPEGNO").Value).Day, "00")
                        DatoPlafon(11) = Format(CDate(RsL.Fields("DATAIMPEGNO").Value).Month, "00")
                        DatoPlafon(12) = Format(CDate(RsL.Fields("DATAIMPEGNO").Value).Year, "00")
                    End If
                    DatoPlafon(13) = RsL.Fields("FIRMASTINT").Value

                End If

                RsL.Close()
                RsL = Nothing

                ' Call order fixes list order and so page order in the merged PDF: page 1, then 2,
                ' then 3.
                CreaFoglio1()
                CreaFoglio2(Dato)
                CreaFoglio3(DatoPlafon)

            End If
        End If

        ' Base is closed after each call, so a later IniziaStampa depends on ApriDataBase opening
        ' it again.
        Base.Close()
        Base = Nothing
        Cursor.Current = Cursors.Default
        Exit Function
Errore:
        ' Any answer other than "N" resumes at the statement after the one that failed; "N" ends
        ' the function after cleanup.
        If GestioneERRORE(Err.Number, Err.Description, "InizioStampa", False) <> "N" Then Resume Next
        ' On "N" the connection is closed as on the other paths.
        If Not Base Is Nothing Then Base.Close()
        Base = Nothing

        Cursor.Current = Cursors.Default
    End Function
    ''' <summary>
    ''' NomeFile is given without extension; ".pdf" is appended. With no name, the file goes on the
    ''' Desktop as Modello_DI_2016.pdf; with a name and no folder, it also goes on the Desktop.
    ''' </summary>
    Public Sub StampaDefinitivamente(Optional ByVal NomeFile As String = "", Optional ByVal CartellaDestinazioneSingoliFile As String = "", Optional ByVal StampaSingola As Boolean = False)
        On Error GoTo Errore

        Dim ApriFile As Process = New Process()
        Dim Pag As Int32
        Dim strPercorso As String
        Dim nomeFilePrincipaleSalvataggio As String

        Dim CartellaDesktop As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)

        Pag = 1
        strPercorso = ""
        If Len(NomeFile) = 0 Then
            NomeFile = CartellaDesktop & "\Modello_DI_2016.pdf"
        Else
            If CartellaDestinazioneSingoliFile = "" Then
                NomeFile = CartellaDesktop & "\" & NomeFile & ".pdf"
            Else
                NomeFile = CartellaDestinazioneSingoliFile & "\" & NomeFile & ".pdf"
            End If
        End If
        nomeFilePrincipaleSalvataggio = NomeFile
        ' The suffix is always built from the first name, so the counter replaces the suffix
        ' instead of stacking it. When Modello_DI_2016.pdf exists, the file becomes
        ' "Modello_DI_2016- Copia(1).pdf", then "- Copia(2)" when that also exists.
        Do While IO.File.Exists(NomeFile)
            strPercorso = IO.Path.GetFileName(nomeFilePrincipaleSalvataggio)
            strPercorso = Replace(strPercorso, ".pdf", "")
            NomeFile = IO.Path.GetDirectoryName(nomeFilePrincipaleSalvataggio) & "\"
            NomeFile = NomeFile & strPercorso & "- Copia(" & Pag & ").pdf"
            Pag = Pag + 1
        Loop

        ' The output name is worked out first, but nothing is written when no pages were listed.
        If FrmL.lstvLista.Items.Count = 0 Then
            MsgBox("Nessuna stampa creata", MsgBoxStyle.Information, "Controllo:")
            Exit Sub
        End If
        ' The first listed file becomes the base document, and each later file is appended in list
        ' order.
        PDFPrincipale = New PDFDocument4
        PDFPrincipale.SetLicenseData("QualaVia", "YOUR-LICENSE-KEY")
        PDFPrincipale.Open(FrmL.lstvLista.Items(0).Text, "")
        For Pag = 1 To FrmL.lstvLista.Items.Count - 1
            PDFPrincipale.Append(FrmL.lstvLista.Items(Pag).Text, "")
            ' Each append adds a one-second pause and a redraw of the wait form, so three pages
            ' add about two seconds here.
            Thread.Sleep(1000)
            frmProg.Refresh()
        Next
        PDFPrincipale.SaveToFile(NomeFile, False)
        ' The temp pages are deleted once merged, then the list form is closed and disposed.
        For Pag = 0 To FrmL.lstvLista.Items.Count - 1
            ' Deletion follows SaveToFile, so the temporary pages still exist while the merged
            ' file is written.
            IO.File.Delete(FrmL.lstvLista.Items(Pag).Text)
        Next
        FrmL.Close()
        FrmL.Dispose()

        ' Only single prints ask the user to open the file; DefaultButton2 makes No the default
        ' answer.
        If StampaSingola = True Then
            If MsgBox("Il file PDF è stato salvato nella cartella " & NomeFile & ". Vuoi aprile il file?", _
                   MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Creazione file ultimata") _
                = MsgBoxResult.Yes Then
                ApriFile.StartInfo.FileName = NomeFile

                ApriFile.StartInfo.Arguments = ""
                ' Shell execution opens the PDF with the application associated with its
                ' extension.
                ApriFile.StartInfo.UseShellExecute = True
                ApriFile.Start()
            End If
        End If

        Exit Sub
Errore:
        ' As in IniziaStampa, any answer other than "N" resumes at the next statement.
        If GestioneERRORE(Err.Number, Err.Description, "StampaDefinitivamente", False) <> "N" Then Resume Next

        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Saves one finished page to TEMP and lists its path for StampaDefinitivamente; the list
    ''' subitem holds the page's position.
    ''' </summary>
    Private Sub SalvaFile(ByVal FileP As PDFDocument4)
        On Error GoTo Errore
        Dim FilePDFTemp As String = ""
        Dim itmX As ListViewItem = New ListViewItem
        Dim SubNX As ListViewItem.ListViewSubItem = New ListViewItem.ListViewSubItem
        ' The current date and time as text, with slashes, backslashes, colons, dots and spaces
        ' removed, becomes the file name, followed by "PDF00.pdf".
        FilePDFTemp = Now
        FilePDFTemp = Replace(FilePDFTemp, "/", "")
        FilePDFTemp = Replace(FilePDFTemp, "\", "")
        FilePDFTemp = Replace(FilePDFTemp, ":", "")
        FilePDFTemp = Replace(FilePDFTemp, ".", "")
        FilePDFTemp = Replace(FilePDFTemp, " ", "")
        FilePDFTemp = Trim(FilePDFTemp) & "PDF00.pdf"
        FilePDFTemp = StrTmp & "\" & FilePDFTemp
        ' Two saves within the same second produce the same name, and this line deletes the
        ' earlier file with that name first.
        If IO.File.Exists(FilePDFTemp) Then Kill(FilePDFTemp)
        FileP.SaveToFile(FilePDFTemp, False)

        itmX.Text = FilePDFTemp
        ' The count is read before the item is added, so the first page is numbered "000", the
        ' second "001", and so on.
        SubNX.Text = Format(FrmL.lstvLista.Items.Count, "000")
        itmX.SubItems.Add(SubNX)
        FrmL.lstvLista.Items.Add(itmX)

        ' Loops until the saved file exists, for at most 5 seconds: a save that failed writes none.
        Dim FineAttesa As Date = Now.AddSeconds(5)
        Do Until IO.File.Exists(FilePDFTemp) = True Or Now > FineAttesa
        Loop
        ' A further one-second pause and a wait-form redraw follow every page save.
        Thread.Sleep(1000)
        frmProg.Refresh()

        Exit Sub
Errore:
        If GestioneERRORE(Err.Number, Err.Description, "SalvaFile", False) <> "N" Then Resume Next

        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Fills DatoS from Da to L inclusive, with "X" in sample mode and empty text otherwise. The
    ''' array is modified in place, so the caller sees the change.
    ''' </summary>
    Private Sub SvuotaCampi(ByVal DatoS() As String, ByVal Da As Int16, ByVal L As Int16)
        If Prova = True Then
            For k = Da To L
                DatoS(k) = "X"
            Next
        Else
            For k = Da To L
                DatoS(k) = ""
            Next
        End If
    End Sub
    ''' <summary>
    ''' Page 1 is copied from its template without changes and only saved to TEMP.
    ''' </summary>
    Public Sub CreaFoglio1()
        Dim PDFP As PDFDocument4 = New PDFDocument4
        PDFP.SetLicenseData("QualaVia", "YOUR-LICENSE-KEY")

        PDFP.Open(PathModelli & "\1.pdf", "")

        SalvaFile(PDFP)

    End Sub
    ''' <summary>
    ''' Writes the slots of Dato onto template 2 at fixed page coordinates; moving a field on the
    ''' template means changing its coordinates here.
    ''' </summary>
    Public Sub CreaFoglio2(ByVal Dato() As String)
        Dim Colonna As Int16
        Dim PDFP As PDFDocument4 = New PDFDocument4
        Dim Fnt As Integer

        PDFP.SetLicenseData("QualaVia", "YOUR-LICENSE-KEY")

        PDFP.Open(PathModelli & "\2.pdf", "")
        ' Every value on this page uses Lucida Console at size 8.
        Fnt = PDFP.AddFont("Lucida Console", False, False, False, False, fontCharset.fcDefault)
        PDFP.UseFont(Fnt, 8)

        PDFP.ShowTextAt(456, 87, Dato(1))
        PDFP.ShowTextAt(523, 87, Dato(2))

        PDFP.ShowTextAt(120, 183, Dato(5))
        PDFP.ShowTextAt(360, 183, Dato(6))

        PDFP.ShowTextAt(120, 219, Dato(7))
        PDFP.ShowTextAt(360, 219, Dato(8))
        PDFP.ShowTextAt(552, 220, Dato(9))

        PDFP.ShowTextAt(129, 255, Dato(10))
        PDFP.ShowTextAt(158, 255, Dato(11))
        PDFP.ShowTextAt(194, 255, Dato(12))
        PDFP.ShowTextAt(242, 255, Dato(13))
        PDFP.ShowTextAt(532, 255, Dato(14))

        PDFP.ShowTextAt(120, 291, Dato(15))
        PDFP.ShowTextAt(360, 291, Dato(16))
        PDFP.ShowTextAt(409, 291, Dato(17))

        PDFP.ShowTextAt(120, 326, Dato(18))
        PDFP.ShowTextAt(360, 326, Dato(19))
        PDFP.ShowTextAt(552, 327, Dato(20))

        PDFP.ShowTextAt(129, 362, Dato(21))
        PDFP.ShowTextAt(158, 362, Dato(22))
        PDFP.ShowTextAt(194, 362, Dato(23))
        PDFP.ShowTextAt(242, 362, Dato(24))
        PDFP.ShowTextAt(532, 362, Dato(25))

        PDFP.ShowTextAt(157, 399, Dato(26))
        PDFP.ShowTextAt(277, 399, Dato(27))

        PDFP.ShowTextAt(157, 434, Dato(28))

        'Protocollo 1
        PDFP.ShowTextAt(222, 434, Dato(29))
        ' Protocol 1 boxes are 14 units apart: Dato(29) prints at 222, then Dato(30) to Dato(45)
        ' print at 236 up to 446.
        Colonna = 222
        Dim DC As Int16 = 29
        For k = 2 To 17
            Colonna = Colonna + 14
            DC = DC + 1
            PDFP.ShowTextAt(Colonna, 434, Dato(DC))
        Next

        'Protocollo 2
        PDFP.ShowTextAt(482, 434, Dato(47))
        ' Protocol 2 uses the same spacing: Dato(47) prints at 482, then Dato(48) to Dato(52)
        ' print at 496 up to 552.
        Colonna = 482
        DC = 47
        For k = 1 To 5
            Colonna = Colonna + 14
            DC = DC + 1
            PDFP.ShowTextAt(Colonna, 434, Dato(DC))
        Next

        PDFP.ShowTextAt(545, 459, Dato(53))
        PDFP.ShowTextAt(167, 476, Dato(54))
        PDFP.ShowTextAt(306, 476, Dato(55))
        PDFP.ShowTextAt(225, 505, Dato(56))

        Dim Interi, Decimali As String
        Dim Pos As Int16

        Interi = ""
        Decimali = ""
        ' The amount is split at the first comma into an integer part and at most two decimals.
        ' "100,11" gives "100" and "11", "12,5" gives "12" and "5", and "1500" with no comma gives
        ' "1500" and "00".
        If Len(Dato(57)) > 0 Then
            Pos = InStr(1, Dato(57), ",")
            If Pos > 0 Then
                Interi = Mid(Dato(57), 1, Pos - 1)
                Decimali = Mid(Dato(57), Pos + 1, 2)
            Else
                Interi = Dato(57)
                Decimali = "00"
            End If
        End If
        ' The integer part goes through FormattaADestra with 15 and 0, and the decimals print in
        ' their own box at x 354.
        PDFP.ShowTextAt(270, 543, FormattaADestra(Interi, 15, 0))
        PDFP.ShowTextAt(354, 543, Decimali)

        Interi = ""
        Decimali = ""
        If Len(Dato(58)) > 0 Then
            Pos = InStr(1, Dato(58), ",")
            If Pos > 0 Then
                Interi = Mid(Dato(58), 1, Pos - 1)
                Decimali = Mid(Dato(58), Pos + 1, 2)
            Else
                Interi = Dato(58)
                Decimali = "00"
            End If
        End If
        PDFP.ShowTextAt(270, 568, FormattaADestra(Interi, 15, 0))
        PDFP.ShowTextAt(354, 568, Decimali)


        ' Day, month and year of the period start and end print in separate boxes on one line.
        PDFP.ShowTextAt(281, 590, Dato(59))
        PDFP.ShowTextAt(308, 590, Dato(60))
        PDFP.ShowTextAt(340, 590, Dato(61))
        PDFP.ShowTextAt(416, 590, Dato(62))
        PDFP.ShowTextAt(442, 590, Dato(63))
        PDFP.ShowTextAt(476, 590, Dato(64))

        PDFP.ShowTextAt(120, 616, Dato(65))

        PDFP.ShowTextAt(122, 663, Dato(66))
        PDFP.ShowTextAt(360, 663, Dato(67))

        PDFP.ShowTextAt(122, 698, Dato(68))
        PDFP.ShowTextAt(360, 698, Dato(69))
        PDFP.ShowTextAt(550, 700, Dato(70))

        PDFP.ShowTextAt(388, 729, Dato(71))

        SalvaFile(PDFP)

    End Sub
    ''' <summary>
    ''' Writes DatoPlafon onto template 3 with the same font setup as page 2. Slot 0 is never
    ''' printed.
    ''' </summary>
    Public Sub CreaFoglio3(ByVal Dato() As String)
        Dim Fnt As Integer
        Dim PDFP As PDFDocument4 = New PDFDocument4

        PDFP.SetLicenseData("QualaVia", "YOUR-LICENSE-KEY")

        PDFP.Open(PathModelli & "\3.pdf", "")
        Fnt = PDFP.AddFont("Lucida Console", False, False, False, False, fontCharset.fcDefault)
        PDFP.UseFont(Fnt, 8)

        PDFP.ShowTextAt(156, 111, Dato(1))
        PDFP.ShowTextAt(250, 111, Dato(2))

        PDFP.ShowTextAt(250, 146, Dato(3))

        PDFP.ShowTextAt(146, 180, Dato(4))
        PDFP.ShowTextAt(241, 180, Dato(5))
        PDFP.ShowTextAt(336, 180, Dato(6))
        PDFP.ShowTextAt(429, 180, Dato(7))
        PDFP.ShowTextAt(523, 180, Dato(8))

        ' DatoPlafon(9) is the only slot on this page that comes from the company row; the other
        ' slots come from the model row.
        PDFP.ShowTextAt(121, 217, Dato(9))

        PDFP.ShowTextAt(126, 256, Dato(10))
        PDFP.ShowTextAt(156, 256, Dato(11))
        PDFP.ShowTextAt(195, 256, Dato(12))
        ' The signature field sits slightly higher (y 252) than the date boxes beside it (y 256).
        PDFP.ShowTextAt(364, 252, Dato(13))


        ' Adds this page last in the list, so it ends the merged document.
        SalvaFile(PDFP)

    End Sub

End Class
