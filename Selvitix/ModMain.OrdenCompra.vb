Partial Module ModMain

    ''' <summary>
    ''' Saves a purchase order (Ntipo 0, folder OrBuy) or a goods receipt (1, folder RecpMer) as
    ''' &lt;number&gt;.Ddo, the file AbrirOrdensitas and AbrirRecepciones read back: a "*" header line,
    ''' a "~" payment line and one "{" line per grid row with its cells separated by tabs.
    ''' </summary>
    Friend Function GuardaOrdenCompraoRecepction(ByVal Ntipo As Integer, ByVal Obji As Object, ByVal Nnumero As Integer, ByVal Ncabecera As String, ByVal Npagos As String,
                                                 ByVal Nextras As String, ByVal NextrasCabecera As String) As Boolean
        Dim Grid As DataGridView = CType(Obji, DataGridView)
        Dim Carpeta As String = RutaMain.ToString & EmpFolder & If(Ntipo = 1, "RecpMer\", "OrBuy\")
        Dim nFiled As Short = FreeFile()
        Try
            If Not My.Computer.FileSystem.DirectoryExists(Carpeta) Then My.Computer.FileSystem.CreateDirectory(Carpeta)
            FileOpen(nFiled, Carpeta & Nnumero & ".Ddo", OpenMode.Output)
            PrintLine(nFiled, "*" & Ncabecera)
            PrintLine(nFiled, "~" & Npagos)
            For Each Fila As DataGridViewRow In Grid.Rows
                If Fila.IsNewRow Then Continue For
                Dim Linea As New Text.StringBuilder("{")
                For c As Integer = 0 To Grid.ColumnCount - 1
                    If c > 0 Then Linea.Append(vbTab)
                    If Fila.Cells(c).Value IsNot Nothing Then Linea.Append(Fila.Cells(c).Value.ToString)
                Next
                PrintLine(nFiled, Linea.ToString)
            Next
            FileClose(nFiled)
            Return True
        Catch ex As Exception
            FileClose(nFiled)
            Errores_locales(Err.Number, ex.Message, "Guardando orden de compra o recepción " & Nnumero)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The data of a product as "|"-separated text: 0 name, 1 department, 2 line, 3 brand,
    ''' 4 reference, 5 minimum stock, 6 unit, 7 currency id, 8 price 1, 9 cost, 10 sub-line. Empty
    ''' text when the code is not in productos.
    ''' </summary>
    Friend Function RellenarDatosProducto(ByVal Ncodigo As String) As String
        Dim Tabla As DataTable = LeerConParametros("SELECT pdescribe,pdepartamento,psublinea,pmarca,preferencia,prestinge,pmedida,pmoneydif,pventa1,pcosto,psublineaa FROM productos WHERE pcode=@p0", If(Ncodigo, ""))
        If Tabla.Rows.Count = 0 Then Return ""
        Dim Partes As New List(Of String)
        For Each Valor As Object In Tabla.Rows(0).ItemArray
            Partes.Add(Valor.ToString)
        Next
        Return String.Join("|", Partes)
    End Function

    ''' <summary>The unit cost (pcosto) of a product, 0 when the code is not there.</summary>
    Friend Function DevPcostoProducto(ByVal Ncodigo As String) As Double
        Dim Tabla As DataTable = LeerConParametros("SELECT pcosto FROM productos WHERE pcode=@p0", If(Ncodigo, ""))
        If Tabla.Rows.Count = 0 Then Return 0
        Return Val(Replace(Tabla.Rows(0).Item("pcosto").ToString, ",", "."))
    End Function

    ''' <summary>The cost (scosto) of a service, 0 when the code is not there.</summary>
    Friend Function DevPcostoServicio(ByVal Ncodigo As String) As Double
        Dim Tabla As DataTable = LeerConParametros("SELECT scosto FROM servicios WHERE scode=@p0", If(Ncodigo, ""))
        If Tabla.Rows.Count = 0 Then Return 0
        Return Val(Replace(Tabla.Rows(0).Item("scosto").ToString, ",", "."))
    End Function

    ''' <summary>
    ''' True when the product is a component of a production formula (formula_prd). A failed
    ''' connection or query gives no row at all, and the product then counts as in use.
    ''' </summary>
    Friend Function RevisarInProduce(ByVal Ncodigo As String) As Boolean
        Dim Tabla As DataTable = LeerConParametros("SELECT COUNT(*) FROM formula_prd WHERE fpcode=@p0", If(Ncodigo, ""))
        Return Tabla.Rows.Count = 0 OrElse Val(Tabla.Rows(0).Item(0).ToString) > 0
    End Function

    ''' <summary>
    ''' Picks the lots that cover a sale, those that expire first, from the stock of the location
    ''' (0 local, 1 to 10 the deposits). The choice goes to the Tag of lblnlote on the open sale
    ''' screens as records "lot|expiry|base units|units in the chosen packaging" joined by "|~|";
    ''' an empty Tag when no lot has stock.
    ''' </summary>
    Friend Sub SeudoLotesXAll(ByVal Ncodigo As String, ByVal Ncantidad As Double, ByVal Nconversion As Double, ByVal NotraCambia As Integer, ByVal Nubicacion As Integer)
        If Nconversion <= 0 Then Nconversion = 1
        Dim Columna As String = "lexiste"
        If Nubicacion >= 1 And Nubicacion <= 10 Then Columna = "lexiste" & Nubicacion
        Dim Tabla As DataTable = LeerConParametros("SELECT lpcombo,lpvence," & Columna & " AS disponible FROM lotes WHERE lpcode=@p0 AND " & Columna & ">0 ORDER BY lpvence ASC", If(Ncodigo, ""))
        Dim Falta As Double = Ncantidad * Nconversion
        Dim Eleccion As New Text.StringBuilder
        For Each Lote As DataRow In Tabla.Rows
            If Falta <= 0 Then Exit For
            Dim Toma As Double = Math.Min(Falta, Val(Replace(Lote.Item("disponible").ToString, ",", ".")))
            Falta -= Toma
            Dim Vence As String = ""
            If IsDate(Lote.Item("lpvence").ToString) Then Vence = CDate(Lote.Item("lpvence")).ToString("dd/MM/yyyy")
            Eleccion.Append(Lote.Item("lpcombo").ToString & "|" & Vence & "|" & Toma & "|" & Toma / Nconversion & "|~|")
        Next
        For Each Pantalla As Form In Application.OpenForms
            For Each Control As Control In Pantalla.Controls.Find("lblnlote", True)
                Control.Tag = Eleccion.ToString
            Next
        Next
    End Sub

    ''' <summary>
    ''' The document number read from a printed barcode: the barcode adds one check digit at the
    ''' end, which is dropped. "1234" gives "123".
    ''' </summary>
    Friend Function RemoverCbarLast(ByVal Ncodigo As String) As String
        Ncodigo = Trim(Ncodigo)
        If Len(Ncodigo) < 2 Then Return Ncodigo
        Return Left(Ncodigo, Len(Ncodigo) - 1)
    End Function
End Module
