' Maps Colombian department codes to pipe-delimited records and lets callers look up any field of
' a record by any other. DepartSett_COL returns the record "ISO code|name|code" for one two-digit
' code. DevDatosDepart_COL finds a record by scanning every two-digit key through DepartSett_COL,
' so both depend on that three-field order.
Partial Public Class Datas_COL
    Friend Function DepartSett_COL(ByVal licode As String) As String
        'Departament settings
        Select Case licode
            ' Keys are two-digit strings with a leading zero, so "5" does not match Antioquia but
            ' "05" does.
            Case "91"
                Return "CO-AMA|Amazonas|91"
            Case "05"
                Return "CO-ANT|Antioquia|05"
            Case "81"
                Return "CO-ARA|Arauca|81"
            Case "08"
                Return "CO-ATL|Atlántico|08"
            Case "11"
                Return "CO-DC|Bogotá|11"
            Case "13"
                Return "CO-BOL|Bolívar|13"
            Case "15"
                Return "CO-BOY|Boyacá|15"
            Case "17"
                Return "CO-CAL|Caldas|17"
            Case "18"
                Return "CO-CAQ|Caquetá|18"
            Case "85"
                Return "CO-CAS|Casanare|85"
            Case "19"
                Return "CO-CAU|Cauca|19"
            Case "20"
                Return "CO-CES|Cesar|20"
            Case "27"
                Return "CO-CHO|Chocó|27"
            Case "23"
                Return "CO-COR|Córdoba|23"
            Case "25"
                Return "CO-CUN|Cundinamarca|25"
            Case "94"
                Return "CO-GUA|Guainía|94"
            Case "95"
                Return "CO-GUV|Guaviare|95"
            Case "41"
                Return "CO-HUI|Huila|41"
            Case "44"
                Return "CO-LAG|La Guajira|44"
            Case "47"
                Return "CO-MAG|Magdalena|47"
            Case "50"
                Return "CO-MET|Meta|50"
            Case "52"
                Return "CO-NAR|Nariño|52"
            Case "54"
                Return "CO-NSA|Norte de Santander|54"
            Case "86"
                Return "CO-PUT|Putumayo|86"
            Case "63"
                Return "CO-QUI|Quindío|63"
            Case "66"
                Return "CO-RIS|Risaralda|66"
            Case "68"
                Return "CO-SAN|Santander|68"
            Case "88"
                Return "CO-SAP|San Andrés, Providencia y Santa Catalina|88"
            Case "70"
                Return "CO-SUC|Sucre|70"
            Case "73"
                Return "CO-TOL|Tolima|73"
            Case "76"
                Return "CO-VAC|Valle del Cauca|76"
            Case "97"
                Return "CO-VAU|Vaupés|97"
            Case "99"
                Return "CO-VID|Vichada|99"
            Case Else
                ' An unknown code yields an empty string, which the search loop treats as "no
                ' department here" and skips.
                Return ""
        End Select
    End Function

    Friend Function DevDatosDepart_COL(ByVal licode As String, ByVal whatyuwant As Integer, ByVal Leretono As Integer) As String
        ' "0" is returned when no record matches.
        Dim eret As String = "0"
        For I = 0 To 100
            Dim listaccring As String = DepartSett_COL(Format(I, "00"))
            If Not listaccring = "" Then
                Dim lista() As String = Split(listaccring, "|")
                ' A field selector above 2 falls back to field 0, the ISO code.
                If whatyuwant > 2 Then whatyuwant = 0
                ' Comparison ignores case, e.g. licode "co-ant" with whatyuwant 0 and Leretono 1
                ' matches key "05" and returns "Antioquia".
                If lista(whatyuwant).ToUpper.Equals(licode.ToUpper) Then
                    ' Leretono must be 0 to 2, since each record has exactly three fields.
                    eret = lista(Leretono)
                    Exit For
                End If
            End If
        Next
        Return eret
    End Function

End Class
