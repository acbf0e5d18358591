Public Module basStampaModello
    ''' <summary>The connection of the current print; clsStampaModello closes it and sets it to Nothing.</summary>
    Public Base As ADODB.Connection
    ''' <summary>Test mode: every field shows its own slot number.</summary>
    Public Prova As Boolean

    Public Sub ApriDataBase(ByVal Connessione As String)
        Base = New ADODB.Connection
        Base.Open(Connessione)
    End Sub

    ''' <summary>Text right-aligned in Larghezza characters (longer text is kept whole); n is not used (callers pass 0).</summary>
    Public Function FormattaADestra(ByVal Testo As String, ByVal Larghezza As Integer, ByVal n As Integer) As String
        Return If(Testo, "").PadLeft(Larghezza)
    End Function
End Module
