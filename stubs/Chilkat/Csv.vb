' Stand-in for the Chilkat CSV component, handing the parsing on to CsvHelper: fields separated by
' ";" (or "," when the first line has no ";"), quoted fields allowed. Only the members that frmImportaCSV calls.
Imports System.Globalization
Imports System.IO
Imports CsvHelper
Imports CsvHelper.Configuration

Public Class Csv

    Private Righe As New List(Of String())
    Private Colonne As Integer

    ''' <summary>When True the first row holds the column names and is not counted.</summary>
    Public Property HasColumnNames As Boolean

    Public Property LastErrorText As String = ""

    Public Function LoadFile(ByVal Percorso As String) As Boolean
        Righe.Clear()
        LastErrorText = ""
        Try
            ' UTF-8 when the bytes are UTF-8, else the Windows code page that spreadsheets write.
            Dim Dati() As Byte = File.ReadAllBytes(Percorso), Testo As String
            Try
                Testo = New Text.UTF8Encoding(False, True).GetString(Dati).TrimStart(ChrW(&HFEFF))
            Catch ex As Text.DecoderFallbackException
                Testo = Text.Encoding.GetEncoding(1252).GetString(Dati)
            End Try
            ' The form's format is ";", whatever commas the fields hold; a first line with no ";" is read by ",".
            Dim Impostazioni As New CsvConfiguration(CultureInfo.InvariantCulture) With {
                .HasHeaderRecord = False, .Delimiter = If(Split(Testo, vbLf, 2)(0).Contains(";"), ";", ","), .BadDataFound = Nothing, .MissingFieldFound = Nothing}
            Using Lettore As New StringReader(Testo), Parser As New CsvParser(Lettore, Impostazioni)
                While Parser.Read()
                    Righe.Add(Parser.Record)
                End While
            End Using
            Colonne = If(Righe.Count = 0, 0, Righe(0).Length)
            If HasColumnNames AndAlso Righe.Count > 0 Then Righe.RemoveAt(0)
            Return True
        Catch ex As Exception
            LastErrorText = ex.Message
            Return False
        End Try
    End Function

    Public ReadOnly Property NumRows As Integer
        Get
            Return Righe.Count
        End Get
    End Property

    ''' <summary>The number of fields of the file's first row.</summary>
    Public ReadOnly Property NumColumns As Integer
        Get
            Return Colonne
        End Get
    End Property

    Public Function GetCell(ByVal Riga As Integer, ByVal Colonna As Integer) As String
        If Riga < 0 OrElse Riga >= Righe.Count OrElse Colonna < 0 OrElse Colonna >= Righe(Riga).Length Then Return ""
        Return Righe(Riga)(Colonna)
    End Function

End Class
