Partial Module ModMain

    ''' <summary>
    ''' The currency's place: 0 for Mone, 1 to 5 for Monex1 to Monex5 (the otrmoney row that
    ''' ReCargarTasasdeCambio loads), -1 for an empty or unknown name.
    ''' </summary>
    Private Function PosicionMoneda(ByVal nmoneda As String) As Integer
        If nmoneda = "" Then Return -1
        Dim nombres() As String = {Mone.ToString, Monex1.ToString, Monex2.ToString, Monex3.ToString, Monex4.ToString, Monex5.ToString}
        Return Array.IndexOf(nombres, nmoneda)
    End Function

    Friend Function DevMonedaSTR(ByVal nid As Integer) As String
        Select Case nid
            Case 1 : Return Monex1.ToString
            Case 2 : Return Monex2.ToString
            Case 3 : Return Monex3.ToString
            Case 4 : Return Monex4.ToString
            Case 5 : Return Monex5.ToString
            Case Else : Return Mone.ToString
        End Select
    End Function

    ''' <summary>
    ''' The code stored for a currency (pmoneydif, mpmoneda…); an unknown name gives 0, Mone.
    ''' </summary>
    Friend Function DevMonedaID(ByVal nmoneda As String) As Integer
        Dim i As Integer = PosicionMoneda(nmoneda)
        If i < 0 Then i = 0
        Return i
    End Function

    ''' <summary>
    ''' The buying rate (vcambioaN) of a currency in Mone: 1 for Mone itself, 0 for an empty or
    ''' unknown name, which callers read as a currency not set up.
    ''' </summary>
    Friend Function DevMonedaValorcambioInternaDBL(ByVal nmoneda As String) As Double
        Dim tasas() As Double = {1, Vmonexa1, Vmonexa2, Vmonexa3, Vmonexa4, Vmonexa5}
        Dim i As Integer = PosicionMoneda(nmoneda)
        If i < 0 Then Return 0
        Return tasas(i)
    End Function

    ''' <summary>
    ''' The selling rate (vcambiobN) that payments and documents are charged at.
    ''' </summary>
    Friend Function DevMonedaValorcambioDeCobroDBL(ByVal nmoneda As String) As Double
        Dim tasas() As Double = {1, Vmonexb1, Vmonexb2, Vmonexb3, Vmonexb4, Vmonexb5}
        Dim i As Integer = PosicionMoneda(nmoneda)
        If i < 0 Then Return 0
        Return tasas(i)
    End Function

    ''' <summary>
    ''' Converts an amount in Mone into nmoneda at ntasa (Mone per unit), rounded to DecTot. For
    ''' Mone itself, or a rate of zero or below, the amount is returned unchanged. 365 at 36.5
    ''' gives 10.
    ''' </summary>
    Friend Function LTmonedaCH(ByVal ntasa As Double, ByVal nmonto As Double, ByVal nmoneda As String) As Double
        If nmoneda = Mone.ToString Or ntasa <= 0 Then Return nmonto
        Return My_Formati(nmonto / ntasa, DecTot, 0)
    End Function

    ''' <summary>
    ''' Fills a list with Mone and each named foreign currency, in code order.
    ''' </summary>
    Friend Sub Dev_Moneda_ListAdd(ByVal oblo As Object)
        Dim delista As Object
        delista = oblo
        delista.Items.Clear()
        delista.Items.Add(Mone.ToString)
        For nid As Integer = 1 To 5
            If DevMonedaSTR(nid) <> "" Then delista.Items.Add(DevMonedaSTR(nid))
        Next
    End Sub

    ''' <summary>
    ''' The note a fiscal document prints under its total: the total in Monex1 and the rate it was
    ''' worked out at. A rate of 0 takes Monex1's selling rate. With no rate the note is "".
    ''' </summary>
    Friend Function ColetillaTasaCambioFiscal(ByVal nmonto As Double, ByVal ntasa As Double) As String
        If ntasa <= 0 Then ntasa = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
        If ntasa <= 0 Then Return ""
        Dim NomTasa As String = ""
        If MyCodeCountry = 862 Then NomTasa = "BCV "
        Return "Total " & Monex1.ToString & " " & My_Formati(LTmonedaCH(ntasa, nmonto, Monex1.ToString), DecTot, 1) & " Tasa " & NomTasa & Mone.ToString & " " & ntasa
    End Function
End Module
