Imports System.IO

''' <summary>
''' The telematic file of the declarations, written by frmInvioTelematico and read by frmImportaFile:
''' records of LunghezzaRecord characters (ISO-8859-1) each ended by CRLF, a header "A", one "B" for
''' each declaration with its company's data, a trailer "Z" with the number of B records. The
''' positions are the project's own, not checked against the published specification.
''' </summary>
Public Module basTracciato

    ''' <summary>
    ''' Every A, B and Z record has exactly this many characters: ComponiRecord starts each one as
    ''' this many spaces, and LeggiFileTelematico rejects any line of another length. The last B
    ''' field (Anomalia) ends at position 893, and the Z count ends at 15, so the rest of every
    ''' record stays blank.
    ''' </summary>
    Public Const LunghezzaRecord As Integer = 1898
    ''' <summary>
    ''' Written into positions 2 to 6 of both the A and the Z record; reading fails when either of
    ''' them carries another code.
    ''' </summary>
    Public Const CodiceFornitura As String = "DIN16"
    ''' <summary>
    ''' Code page 28591 is ISO-8859-1, one byte per character, so each record takes LunghezzaRecord
    ''' bytes plus the two of CRLF. Both reading and writing use this encoding.
    ''' </summary>
    Private ReadOnly Latin1 As Text.Encoding = Text.Encoding.GetEncoding(28591)

    ' Record, table of the field ("" for the record's own), field, start (from 1), length, format: AN text
    ' padded with spaces (a line break written as a space), NU number and IM amount in cents zero-filled, CB flag 0/1, DT date ddMMyyyy.
    ' A blank field stands for an empty value (Null, or "" for AN).
    Public ReadOnly Tracciato() As (Record As String, Tabella As String, Campo As String, Inizio As Integer, Lunghezza As Integer, Formato As String) = {
        ("A", "", "TIPORECORD", 1, 1, "AN"),
        ("A", "", "FORNITURA", 2, 5, "AN"),
        ("B", "", "TIPORECORD", 1, 1, "AN"),
        ("B", "AB_AZIENDE", "CF", 2, 16, "AN"),
        ("B", "AB_AZIENDE", "PIVA", 18, 11, "AN"),
        ("B", "AB_AZIENDE", "Persona", 29, 1, "CB"),
        ("B", "AB_AZIENDE", "COGNOME", 30, 24, "AN"),
        ("B", "AB_AZIENDE", "NOME", 54, 20, "AN"),
        ("B", "AB_AZIENDE", "DENOMINAZIONE", 74, 60, "AN"),
        ("B", "AB_AZIENDE", "COMUNENASCITA", 134, 40, "AN"),
        ("B", "AB_AZIENDE", "PRNASCITA", 174, 12, "AN"),
        ("B", "AB_AZIENDE", "DATANASCITA", 186, 10, "AN"),
        ("B", "AB_AZIENDE", "SESSO", 196, 1, "AN"),
        ("B", "AB_AZIENDE", "TEL", 197, 12, "AN"),
        ("B", "AB_AZIENDE", "EMAIL", 209, 100, "AN"),
        ("B", "AB_AZIENDE", "RCF", 309, 16, "AN"),
        ("B", "AB_AZIENDE", "RCODICECARICA", 325, 2, "AN"),
        ("B", "AB_AZIENDE", "RCOGNOME", 327, 24, "AN"),
        ("B", "AB_AZIENDE", "RNOME", 351, 20, "AN"),
        ("B", "AB_AZIENDE", "RSESSO", 371, 1, "AN"),
        ("B", "AB_AZIENDE", "RDATANASCITA", 372, 10, "AN"),
        ("B", "AB_AZIENDE", "RCOMUNENASCITA", 382, 40, "AN"),
        ("B", "AB_AZIENDE", "RPRNASCITA", 422, 12, "AN"),
        ("B", "AB_AZIENDE", "RCFSOC", 434, 11, "AN"),
        ("B", "AB_AZIENDE", "INTCF", 445, 16, "AN"),
        ("B", "AB_AZIENDE", "ABACO", 461, 1, "CB"),
        ("B", "AB_MODELLO", "NUMERO", 462, 16, "AN"),
        ("B", "AB_MODELLO", "ANNO", 478, 4, "NU"),
        ("B", "AB_MODELLO", "DATACREAZIONEMOD", 482, 8, "DT"),
        ("B", "AB_MODELLO", "IMPEGNO", 490, 1, "CB"),
        ("B", "AB_MODELLO", "TIPO_IMPEGNO", 491, 1, "AN"),
        ("B", "AB_MODELLO", "DATAIMPEGNO", 492, 10, "AN"),
        ("B", "AB_MODELLO", "INTEGRATIVA", 502, 1, "CB"),
        ("B", "AB_MODELLO", "PROTOCOLLO1", 503, 17, "AN"),
        ("B", "AB_MODELLO", "PROTOCOLLO2", 520, 6, "AN"),
        ("B", "AB_MODELLO", "FIRMA", 526, 1, "CB"),
        ("B", "AB_MODELLO", "DATAFIRMA", 527, 10, "AN"),
        ("B", "AB_MODELLO", "FIRMAST", 537, 30, "AN"),
        ("B", "AB_MODELLO", "FIRMASTINT", 567, 30, "AN"),
        ("B", "AB_MODELLO", "ACQUISTI", 597, 1, "CB"),
        ("B", "AB_MODELLO", "IMPORTAZIONI", 598, 1, "CB"),
        ("B", "AB_MODELLO", "ANNODICHIARAZIONE", 599, 4, "AN"),
        ("B", "AB_MODELLO", "DESCRIZIONEMERCE", 603, 100, "AN"),
        ("B", "AB_MODELLO", "IMPOPERAZIONE", 703, 15, "IM"),
        ("B", "AB_MODELLO", "IMPFINOACONCORRENZA", 718, 15, "IM"),
        ("B", "AB_MODELLO", "PERIODODA", 733, 10, "AN"),
        ("B", "AB_MODELLO", "PERIODOA", 743, 10, "AN"),
        ("B", "AB_MODELLO", "DOGANA", 753, 1, "CB"),
        ("B", "AB_MODELLO", "DESTCF", 754, 16, "AN"),
        ("B", "AB_MODELLO", "DESTPIVA", 770, 11, "AN"),
        ("B", "AB_MODELLO", "DESTCOGNOME", 781, 24, "AN"),
        ("B", "AB_MODELLO", "DESTNOME", 805, 20, "AN"),
        ("B", "AB_MODELLO", "DESTDENOMINAZIONE", 825, 60, "AN"),
        ("B", "AB_MODELLO", "DESTSESSO", 885, 1, "AN"),
        ("B", "AB_MODELLO", "TIPOPLAFON", 886, 1, "AN"),
        ("B", "AB_MODELLO", "DICIVAPRESENTATA", 887, 1, "CB"),
        ("B", "AB_MODELLO", "ESPORTAZIONI", 888, 1, "CB"),
        ("B", "AB_MODELLO", "CESSIONIINTRA", 889, 1, "CB"),
        ("B", "AB_MODELLO", "CESSIONISANMARINO", 890, 1, "CB"),
        ("B", "AB_MODELLO", "OPASSIMILATE", 891, 1, "CB"),
        ("B", "AB_MODELLO", "OPSTRAORDINARIE", 892, 1, "CB"),
        ("B", "AB_MODELLO", "Anomalia", 893, 1, "CB"),
        ("Z", "", "TIPORECORD", 1, 1, "AN"),
        ("Z", "", "FORNITURA", 2, 5, "AN"),
        ("Z", "", "NUMERORECORDB", 7, 9, "NU")
    }

    ''' <summary>Writes the file: the header, a B record for each declaration ID, the trailer.</summary>
    Public Sub ScriviFileTelematico(Percorso As String, IDs As List(Of Long))
        ' The header has only TIPORECORD and FORNITURA, which ComponiRecord fills by itself, so no
        ' value function is needed.
        Dim Righe As New List(Of String) From {ComponiRecord("A", Nothing)}
        ' One recordset serves every ID; it has to be closed before the next Open.
        Dim rs As New ADODB.Recordset
        For Each ID As Long In IDs
            Dim Cmd As New ADODB.Command
            Cmd.ActiveConnection = Base
            Cmd.CommandText = "SELECT * FROM AB_MODELLO INNER JOIN AB_AZIENDE ON AB_MODELLO.CodiceAz = AB_AZIENDE.CodiceAz WHERE AB_MODELLO.ID=?"
            Cmd.Parameters.Append(Cmd.CreateParameter("ID", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 4, ID))
            ' If an ID has no row, rs is at EOF, reading its fields in ComponiRecord raises an
            ' error, and the sub stops before anything is written.
            rs.Open(Cmd, , ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            ' The lambda reads rs while ComponiRecord runs, so it has to run before rs.Close. Each
            ' AB_AZIENDE or AB_MODELLO name in Tracciato must be a column of the join.
            Righe.Add(ComponiRecord("B", Function(Campo) rs.Fields(Campo).Value))
            rs.Close()
        Next
        ' NUMERORECORDB is the Z record's only field that asks for a value, so the lambda can
        ' ignore the name. For example, three IDs give "000000003" in positions 7 to 15.
        Righe.Add(ComponiRecord("Z", Function(Campo) IDs.Count))
        ' The records are joined by CRLF, with one more CRLF after the trailer, which is the shape
        ' LeggiFileTelematico expects. The file is written in one call, only after every record
        ' has been built.
        File.WriteAllText(Percorso, String.Join(vbCrLf, Righe) & vbCrLf, Latin1)
    End Sub

    ''' <summary>
    ''' The B records of a telematic file, each as field name and value; Nothing, with the reason in
    ''' Motivo, when the file is not such a file.
    ''' </summary>
    Public Function LeggiFileTelematico(Percorso As String, ByRef Motivo As String) As List(Of Dictionary(Of String, Object))
        Dim Dichiarazioni As New List(Of Dictionary(Of String, Object))
        Try
            Dim Testo As String = File.ReadAllText(Percorso, Latin1)
            If Not Testo.EndsWith(vbCrLf) Then Throw New FormatException("manca il ritorno a capo finale")
            ' The required final CRLF is cut off before the split, so no empty record follows the
            ' trailer.
            Dim Righe() As String = Split(Testo.Substring(0, Testo.Length - 2), vbCrLf)
            ' A file with only the A and Z records passes and gives an empty list. An empty file
            ' splits into one empty line and fails here.
            If Righe.Length < 2 Then Throw New FormatException("mancano i record di testa e di coda")
            For i As Integer = 0 To Righe.Length - 1
                Dim Tipo As String = If(i = 0, "A", If(i = Righe.Length - 1, "Z", "B"))
                If Righe(i).Length <> LunghezzaRecord OrElse Left(Righe(i), 1) <> Tipo Then
                    Throw New FormatException("il record " & i + 1 & " non è un record " & Tipo & " di " & LunghezzaRecord & " caratteri")
                End If
                Dim Valori As New Dictionary(Of String, Object)
                For Each C In Tracciato.Where(Function(x) x.Record = Tipo)
                    ' Each field is cut with Mid at its 1-based start and length, then parsed.
                    ' Positions not in Tracciato are never read.
                    Valori(C.Campo) = LeggiCampo(Mid(Righe(i), C.Inizio, C.Lunghezza), C.Formato, C.Campo, i + 1)
                Next
                ' Only A and Z carry FORNITURA. AN values come back trimmed at the end, so "DIN16"
                ' matches exactly.
                If Tipo <> "B" AndAlso Valori("FORNITURA") <> CodiceFornitura Then Throw New FormatException("il codice della fornitura non è " & CodiceFornitura)
                If Tipo = "B" Then Dichiarazioni.Add(Valori)
                ' LeggiCampo returns NU values as Long, so the count is compared as a Long;
                ' comparing it as an Integer would never be equal. A blank count is DBNull and
                ' fails too. Because Z is the last line, every B record has been counted by then.
                If Tipo = "Z" AndAlso Not Valori("NUMERORECORDB").Equals(CLng(Dichiarazioni.Count)) Then Throw New FormatException("il record di coda non conta i record B del file")
            Next
        Catch ex As Exception
            ' Any error, from reading the file or from these checks, becomes the reason; the
            ' caller gets Nothing and never a partial list.
            Motivo = ex.Message
            Return Nothing
        End Try
        Return Dichiarazioni
    End Function

    ''' <summary>
    ''' Builds one record from LunghezzaRecord spaces and overwrites each field of that record type
    ''' at its position, so unused positions stay spaces. Valore is called by field name for every
    ''' field except TIPORECORD and FORNITURA.
    ''' </summary>
    Private Function ComponiRecord(Tipo As String, Valore As Func(Of String, Object)) As String
        Dim Riga As New Text.StringBuilder(Space(LunghezzaRecord))
        For Each C In Tracciato.Where(Function(x) x.Record = Tipo)
            Dim V As Object = If(C.Campo = "TIPORECORD", Tipo, If(C.Campo = "FORNITURA", CodiceFornitura, Valore(C.Campo)))
            Dim Testo As String = ""
            ' Null, Nothing or a value whose text is "" leaves the field all spaces in every
            ' format. LeggiCampo reads that back as DBNull, or as "" for AN.
            If Not IsDBNull(V) AndAlso V IsNot Nothing AndAlso CStr(V) <> "" Then
                Select Case C.Formato
                    ' Zero-filled to the field's width. For example, ANNO 2016 gives "2016" and a
                    ' count of 3 in 9 positions gives "000000003".
                    Case "NU" : Testo = Format(CLng(V), StrDup(C.Lunghezza, "0"))
                    ' The amount goes into the field as cents. For example, 1234.5 becomes 123450,
                    ' written "000000000123450" in 15 positions.
                    Case "IM" : Testo = Format(CLng(Math.Round(CDbl(V) * 100)), StrDup(C.Lunghezza, "0"))
                    Case "CB" : Testo = If(CBool(V), "1", "0")
                    Case "DT" : Testo = CDate(V).ToString("ddMMyyyy")
                    ' Each CRLF, lone CR or lone LF becomes one space, so a value can never break
                    ' the record into two lines.
                    Case Else : Testo = Text.RegularExpressions.Regex.Replace(CStr(V), "\r\n?|\n", " ")
                End Select
            End If
            ' StringBuilder counts from 0, hence Inizio - 1. Text is cut to the field's length or
            ' padded with spaces to it, so removing and inserting keeps the record at
            ' LunghezzaRecord.
            Riga.Remove(C.Inizio - 1, C.Lunghezza).Insert(C.Inizio - 1, Left(Testo, C.Lunghezza).PadRight(C.Lunghezza))
        Next
        Return Riga.ToString()
    End Function

    ''' <summary>
    ''' Reverses ComponiRecord's formats for one field. Campo and Record are used only in the error
    ''' message.
    ''' </summary>
    Private Function LeggiCampo(Testo As String, Formato As String, Campo As String, Record As Integer) As Object
        ' AN drops only the trailing padding, and a blank AN field gives "".
        If Formato = "AN" Then Return Testo.TrimEnd()
        ' A blank field of any other format is DBNull, matching how ComponiRecord writes a null
        ' value.
        If Trim(Testo) = "" Then Return DBNull.Value
        Select Case Formato
            ' Only "0" or "1" is accepted. Any other text falls out of the Select to the exception
            ' below, as does any failed test in the cases that follow.
            Case "CB" : If Testo = "0" OrElse Testo = "1" Then Return Testo = "1"
            Case "DT" : Dim D As Date : If Date.TryParseExact(Testo, "ddMMyyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, D) Then Return D
            ' Every character must be a digit, so leading spaces fail. For example,
            ' "000000000123450" becomes 123450 / 100 = 1234.5.
            Case "IM" : If Testo Like StrDup(Testo.Length, "#") Then Return CLng(Testo) / 100
            ' NU gives a Long. For example, "000000003" becomes 3.
            Case Else : If Testo Like StrDup(Testo.Length, "#") Then Return CLng(Testo)
        End Select
        ' Caught by LeggiFileTelematico, which turns the message into Motivo.
        Throw New FormatException("il campo " & Campo & " del record " & Record & " non è valido")
    End Function

End Module
