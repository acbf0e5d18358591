' Stand-in for the ADODB COM library: Connection, Command and Recordset as the program uses them,
' over an SQLite file through Mono.Data.Sqlite, with the Jet behaviours its SQL and code expect.

Public Enum CursorTypeEnum
    adOpenForwardOnly = 0
    adOpenKeyset = 1
End Enum

Public Enum LockTypeEnum
    adLockReadOnly = 1
    adLockOptimistic = 3
End Enum

Public Enum DataTypeEnum
    adInteger = 3
    adVarWChar = 202
End Enum

Public Enum ParameterDirectionEnum
    adParamInput = 1
End Enum

Public Class Connection
    Public Property ConnectionString As String
    Friend Db As SqliteConnection

    ''' <summary>Opens the Data Source file of the Jet-like connection string (or the last one given).</summary>
    Public Sub Open(Optional ConnectionString As String = Nothing)
        If ConnectionString IsNot Nothing Then Me.ConnectionString = ConnectionString
        ' Only the Data Source part of the string is read here; Provider and every other key are
        ' ignored in this stub, unlike ADO, which picks the provider from it.
        Dim file = Regex.Match(Me.ConnectionString, "Data Source\s*=\s*([^;]+)", RegexOptions.IgnoreCase).Groups(1).Value.Trim()
        Db = New SqliteConnection("Data Source=" & Path.GetFullPath(file.Replace("\"c, Path.DirectorySeparatorChar)) & ";FailIfMissing=True")
        Db.Open()
    End Sub

    Public Sub Close()
        If Db IsNot Nothing Then Db.Dispose()
        Db = Nothing
    End Sub

    ''' <summary>
    ''' In this stub Execute returns nothing, whereas ADO's Connection.Execute returns a Recordset.
    ''' </summary>
    Public Sub Execute(CommandText As String)
        Using c = NewCommand(CommandText, Nothing)
            c.ExecuteNonQuery()
        End Using
    End Sub

    ' Jet's "DELETE * FROM" becomes "DELETE FROM"; values bind to the ? marks in order.
    Friend Function NewCommand(sql As String, values As IEnumerable(Of Object)) As SqliteCommand
        Dim c = Db.CreateCommand()
        c.CommandText = Regex.Replace(sql, "^\s*DELETE\s+\*\s+FROM\b", "DELETE FROM", RegexOptions.IgnoreCase)
        If values IsNot Nothing Then
            For Each v In values
                c.Parameters.Add(New SqliteParameter With {.Value = If(v, DBNull.Value)})
            Next
        End If
        Return c
    End Function
End Class

Public Class Command
    Public Property ActiveConnection As Connection
    Public Property CommandText As String
    Public ReadOnly Property Parameters As New Parameters

    Public Function CreateParameter(Name As String, Type As DataTypeEnum, Direction As ParameterDirectionEnum, Size As Integer, Value As Object) As Parameter
        ' In this stub only Value is kept, and Name, Type, Direction and Size are ignored, whereas
        ' ADO converts the value to the parameter's type and size before binding it.
        Return New Parameter With {.Value = Value}
    End Function
End Class

Public Class Parameters
    Friend ReadOnly Values As New List(Of Object)

    Public Sub Append(Parameter As Parameter)
        Values.Add(Parameter.Value)
    End Sub
End Class

Public Class Parameter
    Friend Value As Object
End Class

''' <summary>All rows are read when opened. Edits are written by Update to the table named after FROM.</summary>
Public Class Recordset
    Private Con As Connection, Sql As String, Pos As Integer
    Friend ReadOnly Names As New List(Of String)
    Private ReadOnly Rows As New List(Of Object())
    Private Edit As Object(), Orig As Object()
    Private ReadOnly Dirty As New List(Of Integer)
    Private Table As String, Types As Dictionary(Of String, String), Keys As List(Of String)

    Public ReadOnly Property Fields As Fields

    Public Sub New()
        Fields = New Fields(Me)
    End Sub

    Default Public ReadOnly Property Item(Index As Object) As Field
        Get
            Return Fields(Index)
        End Get
    End Property

    ''' <summary>
    ''' CursorType and LockType are ignored in this stub, so every recordset can be edited and saved
    ''' with Update, whereas in ADO a recordset opened adLockReadOnly (the default here) rejects
    ''' changes.
    ''' </summary>
    Public Sub Open(Source As Object, Optional ActiveConnection As Object = Nothing, Optional CursorType As CursorTypeEnum = CursorTypeEnum.adOpenForwardOnly, Optional LockType As LockTypeEnum = LockTypeEnum.adLockReadOnly)
        Dim values As List(Of Object) = Nothing
        If TypeOf Source Is Command Then
            Dim cmd = DirectCast(Source, Command)
            values = cmd.Parameters.Values
            If ActiveConnection Is Nothing Then ActiveConnection = cmd.ActiveConnection
            Source = cmd.CommandText
        End If
        Con = ActiveConnection : Sql = Source
        Close()
        Types = Nothing
        Using c = Con.NewCommand(Sql, values), r = c.ExecuteReader()
            For i = 0 To r.FieldCount - 1
                Names.Add(r.GetName(i))
            Next
            While r.Read()
                Dim row(r.FieldCount - 1) As Object
                r.GetValues(row)
                Rows.Add(row)
            End While
        End Using
    End Sub

    Public Sub Close()
        Names.Clear() : Rows.Clear() : Pos = 0 : Edit = Nothing
    End Sub

    Public ReadOnly Property EOF As Boolean
        Get
            Return Pos >= Rows.Count
        End Get
    End Property

    Public ReadOnly Property RecordCount As Integer
        Get
            ' This stub always gives the number of rows read, whereas ADO returns -1 for a
            ' forward-only cursor, which is the default of Open here.
            Return Rows.Count
        End Get
    End Property

    Public Sub MoveNext()
        ' No check in this stub: past the last row Pos keeps growing, whereas ADO raises an error
        ' when MoveNext is called with EOF already True.
        Pos += 1 : Edit = Nothing
    End Sub

    Public Sub MoveFirst()
        Pos = 0 : Edit = Nothing
    End Sub

    Public Sub MoveLast()
        Pos = Rows.Count - 1 : Edit = Nothing
    End Sub

    ''' <summary>Adds a blank current row. As Jet's AutoNumber, an INTEGER PRIMARY KEY gets its next value at once.</summary>
    Public Sub AddNew()
        LoadTable()
        Edit = Enumerable.Repeat(Of Object)(DBNull.Value, Names.Count).ToArray()
        Orig = Nothing : Dirty.Clear()
        Rows.Add(Edit) : Pos = Rows.Count - 1
        For Each k In Keys.Where(Function(n) Types(n).StartsWith("integer"))
            Using c = Con.NewCommand("SELECT MAX(n) FROM (SELECT MAX([" & k & "]) AS n FROM [" & Table & "] UNION ALL SELECT seq FROM sqlite_sequence WHERE name = ?)", {Table})
                Dim last = c.ExecuteScalar()
                SetValue(IndexOf(k), If(IsDBNull(last), 0L, CLng(last)) + 1)
            End Using
        Next
    End Sub

    Public Sub Update()
        If Edit Is Nothing Then Return
        Dim cols = Dirty.Select(Function(i) "[" & Names(i) & "]").ToList()
        Dim values = Dirty.Select(Function(i) Edit(i)).ToList()
        Dim text As String, keyCols = If(Keys.Count > 0, Keys, Types.Keys.ToList())
        If Orig Is Nothing Then
            text = "INSERT INTO [" & Table & "] (" & String.Join(", ", cols) & ") VALUES (" & String.Join(", ", cols.Select(Function(c) "?")) & ")"
        Else
            text = "UPDATE [" & Table & "] SET " & String.Join(", ", cols.Select(Function(c) c & " = ?")) &
                   " WHERE " & String.Join(" AND ", keyCols.Select(Function(k) "[" & k & "] IS ?"))
            values.AddRange(keyCols.Select(Function(k) Orig(IndexOf(k))))
        End If
        If cols.Count > 0 Then
            Using c = Con.NewCommand(text, values)
                c.ExecuteNonQuery()
            End Using
        End If
        Rows(Pos) = Edit : Edit = Nothing
    End Sub

    Friend Function IndexOf(name As String) As Integer
        Dim i = Names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
        If i < 0 Then Throw New ArgumentException("Item cannot be found in the collection corresponding to the requested name or ordinal: " & name)
        Return i
    End Function

    Friend Function GetValue(i As Integer) As Object
        Return If(Edit, Rows(Pos))(i)
    End Function

    Friend Sub SetValue(i As Integer, value As Object)
        LoadTable()
        If Edit Is Nothing Then
            Orig = Rows(Pos) : Edit = CType(Orig.Clone(), Object()) : Dirty.Clear()
        End If
        Edit(i) = ToColumnType(i, value)
        If Not Dirty.Contains(i) Then Dirty.Add(i)
    End Sub

    ' As Jet, a value is converted to the column's type on assignment, text with the current culture
    ' ("31/12/2016", "1.234,50"); an empty text in a date or number column is stored as Null. VB's
    ' Nothing reaches ADO as an Empty variant: a zero-length string in a text column, else Null.
    Private Function ToColumnType(i As Integer, v As Object) As Object
        Dim t As String = Nothing
        If Not Types.TryGetValue(Names(i), t) Then Return If(v, DBNull.Value)
        Dim Testo As Boolean = t.Contains("char") OrElse t.Contains("text")
        If v Is Nothing Then v = If(Testo, CObj(""), DBNull.Value)
        If t.StartsWith("bit") Then Return Not IsDBNull(v) AndAlso CBool(v)
        If IsDBNull(v) Then Return v
        If Testo Then Return CStr(v)
        If TypeOf v Is String AndAlso Trim(v) = "" AndAlso t <> "" Then Return DBNull.Value
        If t.StartsWith("date") Then Return CDate(v)
        If t.Contains("int") Then Return CLng(v)
        If Regex.IsMatch(t, "double|currency|real|float|numeric|decimal") Then Return CDbl(v)
        Return v
    End Function

    ' Column types and primary key of the table after FROM (an update without a key matches every column).
    Private Sub LoadTable()
        If Types IsNot Nothing Then Return
        Table = Regex.Match(Sql, "\bFROM\s+\[?(\w+)", RegexOptions.IgnoreCase).Groups(1).Value
        Types = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Keys = New List(Of String)
        Using c = Con.NewCommand("PRAGMA table_info([" & Table & "])", Nothing), r = c.ExecuteReader()
            While r.Read()
                Types(CStr(r("name"))) = CStr(r("type")).ToLowerInvariant()
                If CLng(r("pk")) > 0 Then Keys.Add(CStr(r("name")))
            End While
        End Using
    End Sub
End Class

Public Class Fields
    Private ReadOnly Rs As Recordset

    Friend Sub New(rs As Recordset)
        Me.Rs = rs
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return Rs.Names.Count
        End Get
    End Property

    ''' <summary>The field at that position, or of that name in any case; with duplicate names (a join) the first.</summary>
    Default Public ReadOnly Property Item(Index As Object) As Field
        Get
            Return New Field(Rs, If(TypeOf Index Is String, Rs.IndexOf(CStr(Index)), CInt(Index)))
        End Get
    End Property
End Class

Public Class Field
    Private ReadOnly Rs As Recordset, Index As Integer

    Friend Sub New(rs As Recordset, index As Integer)
        Me.Rs = rs : Me.Index = index
    End Sub

    Public ReadOnly Property Name As String
        Get
            Return Rs.Names(Index)
        End Get
    End Property

    Public Property Value As Object
        Get
            Return Rs.GetValue(Index)
        End Get
        Set(value As Object)
            Rs.SetValue(Index, value)
        End Set
    End Property
End Class
