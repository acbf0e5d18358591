Imports System.Text.RegularExpressions

''' <summary>Check digits of Italian VAT numbers and personal fiscal codes.</summary>
Public Module basCheckCFPIVA

    ''' <summary>
    ''' An Italian VAT number has 11 digits; the last is the check digit of the first ten. Other
    ''' countries' numbers are not checked.
    ''' </summary>
    Public Function CheckPartitaIVA(ByVal Codice As String, ByVal Nazione As String) As Boolean
        If UCase(Nazione) <> "IT" Then Return True
        Codice = Trim(Codice)
        If Not Regex.IsMatch(Codice, "^[0-9]{11}$") Then Return False
        Dim Somma As Integer = 0
        For i As Integer = 0 To 9
            Dim Cifra As Integer = AscW(Codice(i)) - 48
            If i Mod 2 = 1 Then
                Cifra *= 2
                If Cifra > 9 Then Cifra -= 9
            End If
            Somma += Cifra
        Next
        Return (10 - Somma Mod 10) Mod 10 = AscW(Codice(10)) - 48
    End Function

    ''' <summary>
    ''' A personal fiscal code has 16 characters (omocode letters allowed in place of digits) and
    ''' ends with the check letter of the first fifteen.
    ''' </summary>
    Public Function CheckCodFiscale(ByVal Codice As String) As Boolean
        Const Dispari As String = "1,0,5,7,9,13,15,17,19,21,2,4,18,20,11,3,6,8,12,14,16,10,22,25,24,23"
        Codice = UCase(Trim(Codice))
        If Not Regex.IsMatch(Codice, "^[A-Z]{6}[0-9LMNPQRSTUV]{2}[A-Z][0-9LMNPQRSTUV]{2}[A-Z][0-9LMNPQRSTUV]{3}[A-Z]$") Then Return False
        Dim ValoriDispari() As String = Dispari.Split(","c)
        Dim Somma As Integer = 0
        For i As Integer = 0 To 14
            Dim c As Char = Codice(i)
            Dim Valore As Integer = If(Char.IsDigit(c), AscW(c) - 48, AscW(c) - 65)
            Somma += If(i Mod 2 = 0, CInt(ValoriDispari(Valore)), Valore)
        Next
        Return ChrW(65 + Somma Mod 26) = Codice(15)
    End Function

End Module
