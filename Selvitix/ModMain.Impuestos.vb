Imports System.Globalization

Partial Module ModMain

    ''' <summary>
    ''' Tax slots of a line: exempt and the three rates Iva1 to Iva3, then the two untaxed kinds.
    ''' </summary>
    Friend Enum DeviceTaxNames
        TaxExempt = 0
        Tax1 = 1
        Tax2 = 2
        Tax3 = 3
        Tax4 = 4
        Tax5 = 5
    End Enum

    ''' <summary>
    ''' An amount as SQL (or JSON) number text: always a point for decimals, no thousands
    ''' separator and no exponent, whatever the regional setting. 1234,5 gives "1234.5".
    ''' </summary>
    Friend Function PrepararMontosDBLparaDB(ByVal elmonto As Double) As String
        Return elmonto.ToString("0.##########", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Names of the tax slots, shown in the grids' tax column. 0 exempt, 1 to 3 the rates Iva1 to
    ''' Iva3 (general, reduced, additional), 4 exonerated, 5 perceived, 10 reimbursable expenses.
    ''' Any other slot gives "".
    ''' </summary>
    Friend Function DevTaxNameSTR(ByVal ntax As Integer) As String
        Select Case ntax
            Case 0 : Return "EXENTO"
            Case 1 : Return "GENERAL"
            Case 2 : Return "REDUCIDO"
            Case 3 : Return "ADICIONAL"
            Case 4 : Return "EXONERADO"
            Case 5 : Return "PERCIBIDO"
            Case 10 : Return "REEMBOLSABLE"
            Case Else : Return ""
        End Select
    End Function

    ''' <summary>
    ''' The slot of a tax name, ignoring case; an unknown name gives 0, exempt.
    ''' </summary>
    Friend Function DevTaxNameINT(ByVal nname As String) As Integer
        For Each ntax As Integer In {0, 1, 2, 3, 4, 5, 10}
            If String.Compare(DevTaxNameSTR(ntax), Trim(nname), True) = 0 Then Return ntax
        Next
        Return 0
    End Function

    ''' <summary>
    ''' The rate in percent of a tax name today: Iva1 to Iva3 for slots 1 to 3, 0 for the others.
    ''' </summary>
    Friend Function DevTaxNowValorDbl(ByVal nname As String) As Double
        Select Case DevTaxNameINT(nname)
            Case 1 : Return Iva1
            Case 2 : Return Iva2
            Case 3 : Return Iva3
            Case Else : Return 0
        End Select
    End Function

    ''' <summary>
    ''' The tax name whose rate is nrate today; 0 is exempt, and a rate no slot has any longer
    ''' gives "IVANOREG".
    ''' </summary>
    Friend Function DevTaxNowValorSTR(ByVal nrate As Double) As String
        If nrate = 0 Then Return DevTaxNameSTR(0)
        For ntax As Integer = 1 To 3
            If DevTaxNowValorDbl(DevTaxNameSTR(ntax)) = nrate Then Return DevTaxNameSTR(ntax)
        Next
        Return "IVANOREG"
    End Function

    ''' <summary>
    ''' Fills a list with the tax names in slot order 0 to 5, so SelectedIndex is the slot.
    ''' </summary>
    Friend Sub Dev_Tax_ListAdd(ByVal oblo As Object)
        Dim delista As Object
        delista = oblo
        delista.Items.Clear()
        For ntax As Integer = 0 To 5
            delista.Items.Add(DevTaxNameSTR(ntax))
        Next
    End Sub

    ' Text as it goes between the quotes of a JSON string: He said "hi" becomes He said \"hi\".
    Friend Function JsonTexto(valor As String) As String
        Dim texto As String = New System.Web.Script.Serialization.JavaScriptSerializer().Serialize(If(valor, ""))
        Return texto.Substring(1, texto.Length - 2)
    End Function

    ' Disposes the payment images in column 0 of a payments grid, before its rows are cleared.
    Friend Sub LiberarImagenesPagos(grid As DataGridView)
        For Each fila As DataGridViewRow In grid.Rows
            Dim imagen As Image = TryCast(fila.Cells(0).Value, Image)
            If imagen IsNot Nothing Then
                fila.Cells(0).Value = Nothing
                imagen.Dispose()
            End If
        Next
    End Sub
End Module
