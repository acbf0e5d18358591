Imports System.Configuration
Imports System.Net

''' <summary>
''' Globals shared by the forms: the open database, the current company and the values that the
''' search dialogs hand back.
''' </summary>
Public Module basModulo

    Public Base As ADODB.Connection
    Public CartellaDtb As String = ""
    Public ConnessioneVista As String = ""

    Public CodAnaAzienda As String = ""
    Public AziendaAbaco As Boolean
    Public ModelloNuovo As Boolean
    Public RisultatoRicerca As String = ""
    Public RisultatoRicerca1 As String = ""

    ' The fields of the CSV row being imported (frmImportaCSV).
    Public Dato(6) As String

    ''' <summary>A True flag shows as "X" in the lists, False as "".</summary>
    Public Function DaBooleanAX(ByVal Valore As Object) As String
        If Not IsDBNull(Valore) AndAlso CBool(Valore) Then Return "X"
        Return ""
    End Function

    ''' <summary>Counterpart of DaBooleanAX: "X" reads back as True.</summary>
    Public Function DaXABoolean(ByVal Testo As Object) As Boolean
        Return UCase(Trim("" & Testo)) = "X"
    End Function

    ''' <summary>Hands a document or a web address to the system's opener (xdg-open on Linux).</summary>
    Public Sub ApriLink(ByVal Link As String)
        Try
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                If Not Link.Contains("://") Then Link = Link.Replace("\"c, "/"c)
                Process.Start("xdg-open", """" & Link & """")
            Else
                Process.Start(Link)
            End If
        Catch ex As Exception
            MsgBox("Impossibile aprire " & Link & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Licence check for a further company: only a registered program keeps more than one.
    ''' </summary>
    Public Function VersioneMultiaziendale() As Boolean
        If RegistrazioneDI2016.Registrazione.ProgrammaRegistrato() Then Return True
        MsgBox("La versione non registrata gestisce una sola azienda.", MsgBoxStyle.Information, "Versione dimostrativa")
        Return False
    End Function

    ''' <summary>Licence check for printing: True while the program is not registered. It shows no message.</summary>
    Public Function VersioneDemo() As Boolean
        Return Not RegistrazioneDI2016.Registrazione.ProgrammaRegistrato()
    End Function

    ''' <summary>
    ''' Reads the latest version (first line) and the download page (second line) from the update
    ''' site; when it is newer than this program, tells the user and offers the page. With
    ''' Silenzioso, a site that can't be reached or has no newer version says nothing.
    ''' </summary>
    Public Sub ControlloAggiornamentoSito(ByVal Silenzioso As Boolean)
        Dim Righe() As String
        Try
            Dim Richiesta As WebRequest = WebRequest.Create(ConfigurationManager.AppSettings("IndirizzoAggiornamenti"))
            Richiesta.Timeout = 3000
            Using Risposta As WebResponse = Richiesta.GetResponse(), Lettore As New IO.StreamReader(Risposta.GetResponseStream())
                Righe = Lettore.ReadToEnd().Split(New String() {vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            End Using
        Catch ex As Exception
            If Not Silenzioso Then MsgBox("Impossibile verificare gli aggiornamenti: " & ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
        Dim Ultima As Version = Nothing
        If Righe.Length > 0 AndAlso Version.TryParse(Trim(Righe(0)), Ultima) AndAlso Ultima > GetType(basModulo).Assembly.GetName().Version Then
            If MsgBox("È disponibile la versione " & Ultima.ToString() & " del programma. Vuoi aprire la pagina per scaricarla?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aggiornamento") = MsgBoxResult.Yes AndAlso Righe.Length > 1 Then
                ApriLink(Trim(Righe(1)))
            End If
        ElseIf Not Silenzioso Then
            MsgBox("Il programma è aggiornato.", MsgBoxStyle.Information, "Aggiornamento")
        End If
    End Sub

    ''' <summary>
    ''' Writes the company's details to its AB_AZIENDE row (CodAnaAzienda). A new company (CodAnaAzienda
    ''' "") is added under CodiceAzNuovo, or else under the next free numeric code, which is left in
    ''' CodAnaAzienda.
    ''' </summary>
    Public Sub SalvaAB_AZIENDE(ByVal CF As String, ByVal PIVA As String, ByVal Persona As Boolean, ByVal COGNOME As String, ByVal NOME As String, ByVal DENOMINAZIONE As String, ByVal COMUNENASCITA As String, ByVal PRNASCITA As String, ByVal DATANASCITA As String, ByVal SESSO As String, ByVal TEL As String, ByVal EMAIL As String, ByVal RCF As String, ByVal RCODICECARICA As String, ByVal RCOGNOME As String, ByVal RNOME As String, ByVal RSESSO As String, ByVal RDATANASCITA As String, ByVal RCOMUNENASCITA As String, ByVal RPRNASCITA As String, ByVal RCFSOC As String, ByVal INTCF As String, ByVal ABACO As Boolean, ByVal CodiceAzNuovo As String)
        Dim rs As New ADODB.Recordset
        If CodAnaAzienda = "" Then
            If CodiceAzNuovo = "" Then
                Dim Ultimo As Long = 0
                rs.Open("SELECT CodiceAz FROM AB_AZIENDE", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)
                Do While Not rs.EOF
                    If Val(rs.Fields("CodiceAz").Value) > Ultimo Then Ultimo = Val(rs.Fields("CodiceAz").Value)
                    rs.MoveNext()
                Loop
                rs.Close()
                CodiceAzNuovo = CStr(Ultimo + 1)
            End If
            CodAnaAzienda = CodiceAzNuovo
        End If
        Dim Cmd As New ADODB.Command
        Cmd.ActiveConnection = Base
        Cmd.CommandText = "SELECT * FROM AB_AZIENDE WHERE CodiceAz=?"
        Cmd.Parameters.Append(Cmd.CreateParameter("CodiceAz", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 20, CodAnaAzienda))
        rs.Open(Cmd, , ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
        If rs.EOF Then
            rs.AddNew()
            rs.Fields("CodiceAz").Value = CodAnaAzienda
        End If
        Dim Valori() As Object = {CF, PIVA, Persona, COGNOME, NOME, DENOMINAZIONE, COMUNENASCITA, PRNASCITA, DATANASCITA, SESSO, TEL, EMAIL, RCF, RCODICECARICA, RCOGNOME, RNOME, RSESSO, RDATANASCITA, RCOMUNENASCITA, RPRNASCITA, RCFSOC, INTCF, ABACO}
        Dim Campi() As String = Split("CF PIVA Persona COGNOME NOME DENOMINAZIONE COMUNENASCITA PRNASCITA DATANASCITA SESSO TEL EMAIL RCF RCODICECARICA RCOGNOME RNOME RSESSO RDATANASCITA RCOMUNENASCITA RPRNASCITA RCFSOC INTCF ABACO")
        For i As Integer = 0 To Campi.Length - 1
            rs.Fields(Campi(i)).Value = Valori(i)
        Next
        rs.Update()
        rs.Close()
    End Sub

End Module
