Namespace Global.ZallaFen.GestioneErrore
    Public Module basGestioneErrore
        ''' <summary>
        ''' Shows the error's number, text and place and asks whether to go on: returns "N" when the
        ''' user says no, "S" otherwise. Grave (True only from the command bar of frmModello) shows
        ''' the critical icon instead of the warning one.
        ''' </summary>
        Public Function GestioneERRORE(ByVal Numero As Integer, ByVal Descrizione As String, ByVal Luogo As String, Optional ByVal Grave As Boolean = False) As String
            Dim Testo = "Errore " & Numero & ": " & Descrizione & vbCrLf & "In: " & Luogo & vbCrLf & vbCrLf & "Continuare?"
            Dim Icona = If(Grave, MsgBoxStyle.Critical, MsgBoxStyle.Exclamation)
            Return If(MsgBox(Testo, MsgBoxStyle.YesNo Or Icona, "Errore") = MsgBoxResult.No, "N", "S")
        End Function
    End Module
End Namespace
