Imports System.IO

''' <summary>
''' What the tests share: a new database made from data/schema.sql and opened as the program opens
''' its own, and answers given to the message boxes and modal dialogs that the forms show.
''' </summary>
Public Module Ambiente

    Public ReadOnly CartellaRepo As String = TrovaRepo()
    Public Titoli As New List(Of String)
    ' Dialogs that no queued answer expected: closed with Cancel after a few seconds.
    Public Imprevisti As New List(Of String)
    Private Attesa As Integer
    Private Risposte As New Queue(Of Object)
    <ThreadStatic> Private Orologio As Timer

    Private Function TrovaRepo() As String
        Dim Cartella As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(Cartella, "data", "schema.sql"))
            Cartella = Path.GetDirectoryName(Cartella.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return Cartella
    End Function

    ''' <summary>A new empty database in a folder of its own, beside a copy of Modelli\Pagine.</summary>
    Public Function NuovoArchivio() As String
        Dim Cartella As String = Path.Combine(Path.GetTempPath(), "di_test_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(Cartella, "Modelli", "Pagine"))
        For Each Pagina As String In Directory.GetFiles(Path.Combine(CartellaRepo, "data", "Modelli", "Pagine"))
            File.Copy(Pagina, Path.Combine(Cartella, "Modelli", "Pagine", Path.GetFileName(Pagina)))
        Next
        Dim FileDb As String = Path.Combine(Cartella, "DichiarazioniIntento.db")
        Using Cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & FileDb), Cmd As Mono.Data.Sqlite.SqliteCommand = Cn.CreateCommand()
            Cn.Open()
            Cmd.CommandText = File.ReadAllText(Path.Combine(CartellaRepo, "data", "schema.sql"))
            Cmd.ExecuteNonQuery()
        End Using
        DichiarazioniIntento.My.MyApplication.ApriArchivio(FileDb, "Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0}")
        Titoli.Clear()
        Risposte.Clear()
        Imprevisti.Clear()
        Rispondi()
        Return FileDb
    End Function

    ''' <summary>Runs the SQL with its ? marks bound to the values in order, as the program binds its own.</summary>
    Public Function Esegui(Sql As String, ParamArray Valori() As Object) As ADODB.Recordset
        Dim Cmd As New ADODB.Command
        Cmd.ActiveConnection = Base
        Cmd.CommandText = Sql
        For Each V As Object In Valori
            Cmd.Parameters.Append(Cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, V))
        Next
        Esegui = New ADODB.Recordset
        Esegui.Open(Cmd, , ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)
    End Function

    ''' <summary>The value of one field of the first row that the query gives (Nothing for no row).</summary>
    Public Function Valore(Sql As String, Campo As String, ParamArray Valori() As Object) As Object
        Dim Rs As ADODB.Recordset = Esegui(Sql, Valori)
        Valore = If(Rs.EOF, Nothing, Rs.Fields(Campo).Value)
        Rs.Close()
    End Function

    ''' <summary>
    ''' Queues the answers to the next message boxes or modal forms, in order: a MsgBoxResult closes
    ''' the dialog with that result, an Action(Of Form) acts on it (and must close it).
    ''' </summary>
    Public Sub Rispondi(ParamArray Azioni() As Object)
        For Each Azione As Object In Azioni
            Risposte.Enqueue(Azione)
        Next
        If Orologio Is Nothing Then
            Orologio = New Timer With {.Interval = 40}
            AddHandler Orologio.Tick, AddressOf Rispondi_Tick
            Orologio.Start()
        End If
    End Sub

    Private Sub Rispondi_Tick(sender As Object, e As EventArgs)
        ' The last modal form opened is the one on top.
        Dim Finestra As Form = Nothing
        For Each Aperta As Form In Application.OpenForms
            If Aperta.Modal AndAlso Aperta.Visible Then Finestra = Aperta
        Next
        If Finestra Is Nothing Then Exit Sub
        If Risposte.Count = 0 Then
            Attesa += 1
            If Attesa < 75 Then Exit Sub
            Imprevisti.Add(Finestra.Text)
            Finestra.DialogResult = DialogResult.Cancel
            Attesa = 0
            Exit Sub
        End If
        Attesa = 0
        Titoli.Add(Finestra.Text)
        Dim Azione As Object = Risposte.Dequeue()
        If TypeOf Azione Is Action(Of Form) Then
            CType(Azione, Action(Of Form))(Finestra)
        Else
            Finestra.DialogResult = CType(Azione, DialogResult)
        End If
    End Sub

    ' Answers a file dialog (under Mono a form of its own) as the user does: the path typed in its
    ' file name box, then its Open or Save button.
    Public Function Scegli(Percorso As String) As Action(Of Form)
        Return Sub(Finestra As Form)
                   Controlli(Finestra).OfType(Of ComboBox)().First(Function(C) C.DropDownStyle = ComboBoxStyle.DropDown).Text = Percorso
                   CType(Finestra.AcceptButton, Button).PerformClick()
               End Sub
    End Function

    Private Function Controlli(Padre As Control) As List(Of Control)
        Dim Tutti As New List(Of Control)
        For Each Figlio As Control In Padre.Controls
            Tutti.Add(Figlio)
            Tutti.AddRange(Controlli(Figlio))
        Next
        Return Tutti
    End Function

    ''' <summary>Ticks the check box of each shown row given, the one cell of the grid that a click can change.</summary>
    Public Sub Spunta(Griglia As DataGridView, ParamArray Righe() As Integer)
        Dim Colonna As Integer = Griglia.Columns.OfType(Of DataGridViewCheckBoxColumn)().First(Function(C) Not C.ReadOnly).Index
        Dim Mostrate As List(Of DataGridViewRow) = Griglia.Rows.Cast(Of DataGridViewRow)().Where(Function(R) R.Visible).ToList()
        For Each i As Integer In Righe
            Mostrate(i).Cells(Colonna).Value = True
        Next
    End Sub

    ''' <summary>True when every queued answer was given.</summary>
    Public ReadOnly Property TutteDate As Boolean
        Get
            Return Risposte.Count = 0
        End Get
    End Property

End Module
