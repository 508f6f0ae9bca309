''' <summary>
''' Bulk-adjusts product records from a chosen list of fields. The user picks the fields in
''' listinicia and then loads rows from a delimited file into the staging grid dbprepara, or loads
''' them straight from the productos table. Rows with a non-blank "Código" value and a non-empty
''' RellenarDatosProducto result move to the working grid dbi1. A review pass counts errors in vital
''' fields, and an apply pass writes one parameterised UPDATE per row. Each change in stock per
''' location becomes an entry or exit movement, a history line and a report line, and the form's
''' fields total these so one adjustment document can be created and then reset. The field list is
''' saved as one pipe-separated line on close and read back at load.
''' </summary>
Public Class Ajlistados
    ''' <summary>
    ''' Adjustment document number shared by every movement of one apply pass. Zero means none has
    ''' been allocated yet: GenerarDiferenciasExist allocates it at the first stock difference, and
    ''' CheckProductos sets it back to zero after creating the adjustment document.
    ''' </summary>
    Private NroAjusteSalidaEntrada As Integer = 0
    ''' <summary>
    ''' Units that came in during the current apply pass, summed over all products and locations. It
    ''' is handed to Inst_CrearEditarAjusteAuto and then reset to zero.
    ''' </summary>
    Private Nentro As Double = 0
    ''' <summary>
    ''' Units that went out during the current apply pass, summed over all products and locations.
    ''' It is reset together with the other totals.
    ''' </summary>
    Private Nsalio As Double = 0
    ''' <summary>
    ''' Cost value of the units that came in, summed as product cost times quantity for each
    ''' difference.
    ''' </summary>
    Private NtotalEntro As Double = 0
    ''' <summary>
    ''' Cost value of the units that went out. It has no initializer, but a Double starts at zero
    ''' and is reset after each adjustment document.
    ''' </summary>
    Private NtotalSalio As Double

    ''' <summary>
    ''' Starts from empty grids and an empty field list, then builds the field list.
    ''' ProductosAEditar(True) loads the default catalogue first and then Local_inicia, so a saved
    ''' list replaces the defaults when its file exists.
    ''' </summary>
    Private Sub ImportProdfromfiles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        listinicia.Items.Clear()
        dbi1.Rows.Clear()
        dbi1.Columns.Clear()
        dbprepara.Rows.Clear()
        dbprepara.Columns.Clear()
        Me.Location = New System.Drawing.Point(4, 7)
        Label2.Text = ""
        tlabrir.Enabled = True
        ProductosAEditar(True)
    End Sub
    ''' <summary>
    ''' Disables or enables the main panel and the toolbar around long loops, so no other action can
    ''' start mid-pass. Callers pair False with True.
    ''' </summary>
    Public Sub Nilock(ByVal ntrue As Boolean)
        TableLayoutPanel1.Enabled = ntrue
        ToolStrip1.Enabled = ntrue
    End Sub
    ''' <summary>
    ''' Builds the catalogue of 27 field names. The names must match, character for character, the
    ''' strings that DevolverVital searches in CheckProductos and that ClaseCampos maps, because
    ''' fields are found only by their text.
    ''' </summary>
    Private Sub ProductosAEditar(ByVal Nnuevo As Boolean)
        Dim nArrayData() As String = New String() {"Código", "Referencia", "Descripción", "Departamento", "Sub-Departamento", "Marca", "Clasificación", "Proveedor", "Precio de Costo Factura", "Precio Costo Full", "Precios de Venta 1", "Precios de Venta 2", "Precios de Venta 3", "Precios de Venta 4", "Precios de Venta 5", "Existencia Local", "Deposito 1", "Deposito 2", "Deposito 3", "Deposito 4", "Deposito 5", "Deposito 6", "Deposito 7", "Deposito 8", "Deposito 9", "Deposito 10", "Estantería"}
        LoadSeleccionar(nArrayData)
        ' The restore-template menu passes False, so the saved file is not reread and the default
        ' catalogue stays on screen until the next save on close.
        If Nnuevo = True Then Call Local_inicia()
    End Sub
    ''' <summary>
    ''' Replaces the field list and clears dbi1's rows and columns. Empty names are skipped, so a
    ''' trailing or doubled "|" in the saved line adds no blank field.
    ''' </summary>
    Private Sub LoadSeleccionar(ByVal midata() As String)
        listinicia.Items.Clear()
        dbi1.Rows.Clear()
        dbi1.Columns.Clear()
        ' A one-element array, for example a saved line without any "|", leaves the list empty,
        ' because it was cleared above and nothing is added.
        If UBound(midata) = 0 Then Exit Sub

        Dim i As Integer
        For i = 0 To UBound(midata)
            If midata(i) <> "" Then listinicia.Items.Add(midata(i))
        Next
        tlabrir.Enabled = True
        Label2.Text = "1. Definiendo columnas"
        lblstatus.Text = "Preparando..."
    End Sub
    ''' <summary>
    ''' Gives both grids the same column set so rows can be copied between them index by index. The
    ''' count is the larger of ncosita and the number of fields, plus one because the loop is
    ''' inclusive. For example, a first file line with 5 values passes 4; with 27 fields, ncosita
    ''' becomes 27 and each grid gets 28 columns, named "0" to "27".
    ''' </summary>
    Public Sub CreatecolumnasAll(ByVal ncosita As Integer)
        dbi1.Columns.Clear()
        dbprepara.Columns.Clear()
        Dim nTotal As Integer = listinicia.Items.Count
        If nTotal > ncosita Then ncosita = nTotal
        Dim i As Integer
        For i = 0 To ncosita
            dbi1.Columns.Add(CStr(i), "Columna " & i + 1)
            dbprepara.Columns.Add(CStr(i), "Columna " & i + 1)
        Next
        ' After renaming, the header of column k is the field at position k in listinicia. That is
        ' the same index DevolverVital returns, and it is how a data column is tied to a field.
        Call RenombrarColumnas()
    End Sub
    ''' <summary>
    ''' Renaming goes by position only, so the values in each loaded line must follow the order of
    ''' the field list. Columns beyond the list keep their "Columna n" header.
    ''' </summary>
    Public Sub RenombrarColumnas()
        If dbi1.Columns.Count = 0 Then Exit Sub
        Dim i As Integer = 0
        For i = 0 To listinicia.Items.Count - 1
            If dbi1.Columns.Count >= i Then dbi1.Columns.Item(i).HeaderText = listinicia.Items.Item(i)
        Next
    End Sub
    Private Sub listinicia_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles listinicia.KeyUp
        If listinicia.Items.Count = 0 Then Exit Sub
        ' Routes the Delete key through the remove button, so the same guards apply to both ways
        ' of removing.
        If e.KeyCode = Keys.Delete Then tlremove.PerformClick()
    End Sub

    Private Sub listinicia_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listinicia.SelectedIndexChanged
        ' Once the grid holds rows, the column mapping is fixed, so selection no longer changes
        ' whether removal is allowed.
        If dbi1.Rows.Count > 0 Then Exit Sub
        ' "Código" is never offered for removal, because every pass finds the product by that
        ' field.
        If listinicia.SelectedItem = "Código" Then
            tlremove.Enabled = False
        Else
            tlremove.Enabled = True
        End If
    End Sub

    Private Sub Tlremove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlremove.Click
        ' With rows already loaded, removing a field would shift every later header against the
        ' data, so the button is just disabled.
        If dbi1.Rows.Count > 0 Then
            tlremove.Enabled = False
            Exit Sub
        End If
        If listinicia.SelectedItem = "Código" Then
            MsgBox("¡Campo Necesario, no se puede eliminar!", MsgBoxStyle.Exclamation, "Campo Obligatorio")
            tlremove.Enabled = False
            Exit Sub
        End If
        listinicia.Items.RemoveAt(listinicia.SelectedIndex)
        tlremove.Enabled = False
    End Sub

    ''' <summary>
    ''' Opening a file needs a field list, because the columns are renamed from it. AbrirArchivo
    ''' fills dbprepara, and PreparationPrevia then filters those rows into dbi1. Any exception from
    ''' the dialog or the load is shown as a message.
    ''' </summary>
    Private Sub button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlabrir.Click
        '//aqui vamos a comparar la columna main con el Archivo de datos
        If listinicia.Items.Count = 0 Then
            MsgBox("¡Debe escoger los campos antes de seleccionar el archivo!", MsgBoxStyle.Exclamation, "Campos incompletos")
            Exit Sub
        End If
        Dim openFD As New OpenFileDialog
        openFD.Title = "Abrir Archivo de datos para ajustar"
        openFD.Filter = "CSV (Archivo CSV) |*.csv|Archivos de texto delimitado por tabulaciones .TXT |*.txt"

        Try
            If openFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
                '//validando
                If AbrirArchivo(openFD.FileName) = True Then
                    Dim nsss As String = "CÓDIGO"
                    ' The message only announces the check; the filtering itself happens in
                    ' HAVERxAqui, called from PreparationPrevia.
                    MsgBox("¡Se realizará validación para descartar los registros donde el Campo " & nsss & ") No esté vacio y exista en el inventario!", MsgBoxStyle.Exclamation, "Validación de Campos Vitales")
                    Call PreparationPrevia()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the file line by line into dbprepara, removing single and double quotes from each line
    ''' before splitting it. Returns True when the file was read to the end and False when opening
    ''' or reading failed. A line whose row add throws is skipped by the inner Try and is not
    ''' counted.
    ''' </summary>
    Private Function AbrirArchivo(ByVal nfile As String) As Boolean
        Dim SB As New System.Text.StringBuilder
        lblstatus.Text = "Preparando"
        dbprepara.Rows.Clear()

        ' Apply stays disabled after a new load; only a successful review enables it again.
        tliniciar.Enabled = False

        Dim i As Integer
        Try
            ' File number 1 is also used by MakeLineReportedeAjuste, Local_inicia and
            ' Local_Cierra, so both exits here close it before returning.
            FileOpen(1, nfile, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Pb1.Maximum = 100
            Dim cont As Integer = 0
            Dim N As String = ";"
            Dim ColumnOK As Boolean = False
            ' A "txt" ending, in any letter case, selects tab separation; any other name is
            ' split on semicolons.
            If LCase(Strings.Right(nfile, 3)) = "txt" Then N = vbTab
            ' Each line becomes one row. For example "123;Tornillo;5" in a .csv file yields three
            ' values for columns 0, 1 and 2.
            Do While Not EOF(1)
                SB.Length = 0
                SB.Append(Replace(Replace(LineInput(1), "'", ""), """", ""))

                Try
                    Dim NData() As String = Split(SB.ToString, N)
                    If ColumnOK = False Then
                        ' Columns are built once, from the first line's upper bound, so the first
                        ' line sets the grid width, together with the field count.
                        CreatecolumnasAll(UBound(NData))
                        ColumnOK = True
                    End If
                    dbprepara.Rows.Add(NData)


                    ' cont is raised only after Rows.Add succeeds, so the count shown in lbltotalf
                    ' covers loaded rows only.
                    lblstatus.Text = "Incluyendo " & cont + 1
                    cont += 1
                    ' The total number of lines is not known in advance, so i cycles from 1 to 98
                    ' and then back to 0, keeping the bar within its maximum of 100. After the
                    ' 99th line the bar restarts at 0.
                    If i = 98 Then
                        i = 0
                        Pb1.Value = 0
                    Else
                        i += 1
                        Pb1.Value = i
                    End If
                Catch ex As Exception

                End Try


            Loop
            FileClose(1)
            ' Fills the bar to mark the end of the read and shows how many rows were loaded.
            Pb1.Value = Pb1.Maximum
            lbltotalf.Text = cont
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try

    End Function
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        ' Closing raises FormClosing, which saves the field list, before the form is disposed.
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' The toolbar exit reuses the menu handler so both leave the same way.
        SalirToolStripMenuItem.PerformClick()

    End Sub
    ''''''aqui comienza lo bueno
    Private Sub Tlrevisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlrevisar.Click
        '//revisando el listinicia y verificando las columnas, columa por columna revisamos la columna 1 y buscamos si existe en las columans
        If dbi1.Rows.Count = 0 Then Exit Sub
        '//la columna CODE o CODe, son vitales
        Nilock(False)
        Pb1.Value = 0
        ' CheckProductos sets the bar to each row index, so the maximum is the row count.
        Pb1.Maximum = dbi1.Rows.Count
        ' Review only: rows are checked and counted without any database write.
        CheckProductos(False)
        Nilock(True)

    End Sub
    ''' <summary>
    ''' Filters the staging rows by the "Código" column into dbi1. Review is enabled only if at
    ''' least one row survived.
    ''' </summary>
    Public Sub PreparationPrevia()
        '//esta es para veriicar antes _ si no hay errores !!
        Nilock(False)
        Dim vitalCode As Short = 0
        ' DevolverVital gives the field's position in the list, which is also its grid column, or
        ' -1 when the field is absent.
        vitalCode = DevolverVital("Código")
        HAVERxAqui(vitalCode)
        Nilock(True)
        If dbi1.Rows.Count > 0 Then
            tlrevisar.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Resolves a catalogue name to its id for one category; CheckProductos uses 0 for department,
    ''' 1 for sub-department, 2 for classification and 3 for brand. When the lookup returns 0, a new
    ''' entry is created with the next sequence number, that is the value from
    ''' VerificarEstabilidadNumberDeparta plus one, and the id is read again. The result stays 0 if
    ''' creation does not return 1.
    ''' </summary>
    Public Function LineasyMas(ByVal dondebusco As Short, ByVal ndetalle As String) As Integer
        Dim nRet As Integer = DevolverDepartayMarcaINT(dondebusco, ndetalle)
        If nRet = 0 Then
            Dim nSecuencial As Integer = VerificarEstabilidadNumberDeparta(dondebusco) + 1
            If CrearLineasyMarcas(dondebusco, nSecuencial, ndetalle, 0) = 1 Then
                nRet = DevolverDepartayMarcaINT(dondebusco, ndetalle)
            End If
        End If
        Return nRet
    End Function
    ''' <summary>
    ''' Rebuilds dbi1 from dbprepara, keeping only rows whose column n1 is not blank and for which
    ''' RellenarDatosProducto returns non-empty text. Rejected rows are lost, because the staging
    ''' grid is cleared at the end.
    ''' </summary>
    Public Sub HAVERxAqui(ByVal n1 As Integer)
        '//verificando si hay codigos de barra''
        If dbprepara.RowCount = 0 Then Exit Sub
        dbi1.Rows.Clear()
        Dim i As Integer

        For i = 0 To dbprepara.Rows.Count - 1
            If Trim(dbprepara.Item(n1, i).Value) <> "" Then
                If RellenarDatosProducto(dbprepara.Item(n1, i).Value) <> "" Then
                    Dim n2 As Integer
                    ' The array has Columns.Count + 1 slots because VB bounds are inclusive; the
                    ' last slot stays empty. Both grids have the same width from
                    ' CreatecolumnasAll, so the indexes line up.
                    Dim nAdata(dbprepara.Columns.Count) As String
                    For n2 = 0 To dbprepara.Columns.Count - 1
                        nAdata(n2) = dbprepara.Item(n2, i).Value
                    Next
                    dbi1.Rows.Add(nAdata)
                End If
            End If
        Next
        dbprepara.Rows.Clear()
    End Sub
    ''' <summary>
    ''' Linear search for an exact text match. It returns the first matching index, or -1 when
    ''' nothing matches, so checking for "&gt;= 0" is how callers tell whether a field was supplied.
    ''' </summary>
    Public Function DevolverVital(ByVal nstri As String) As Integer
        Dim i As Integer
        Dim nRet As Integer = -1
        For i = 0 To listinicia.Items.Count - 1
            If listinicia.Items.Item(i) = nstri Then
                nRet = i
                Exit For
            End If
        Next
        Return nRet
    End Function
    ''' <summary>
    ''' One routine serves both passes. With ntrue False it only counts rows with vital errors; with
    ''' ntrue True it also updates each row, records stock differences and creates the adjustment
    ''' document. The Actualizar flags mark which fields exist in the list, so only those columns
    ''' are written and all other product columns keep their database values.
    ''' </summary>
    Private Sub CheckProductos(ByVal ntrue As Boolean)
        Dim i As Integer
        Dim Exito As Integer = 0
        Dim Errores As Integer = 0
        Dim nErroresFis As Integer = 0

        For i = 0 To dbi1.Rows.Count - 1
            Try
                ' Nmalo counts vital failures for the row: a missing "Código" field, or a code
                ' already carrying the "FALLA-" prefix left by a failed write.
                Dim Nmalo As Integer = 0
                Dim ColCode As Integer = DevolverVital("Código")
                Dim Codigo As String = ""
                If ColCode >= 0 Then
                    ' The code is trimmed, stripped of apostrophes and cut to 15 characters before
                    ' it is used in the WHERE clause and in the stock lookups.
                    Codigo = Strings.Left(Replace(Trim(dbi1.Item(ColCode, i).Value), "'", ""), 15)
                Else
                    Nmalo += 1
                    ColorearUnaLinea(dbi1, i, Color.LightPink)
                End If
                ' Rows marked by an earlier failed write count as errors in review and are skipped
                ' in apply until the code is corrected.
                If Strings.Left(Codigo, 6) = "FALLA-" Then Nmalo += 1
                ' Flag slots 0 to 27 (-1 means supplied): 0 invoice cost, 1 full cost, 2 to 5
                ' prices 1 to 4, 6 pack quantity, 7 price 5, 8 local stock, 9 to 18 deposits 1 to
                ' 10, 19 description, 20 department, 21 sub-department, 22 classification, 23
                ' brand, 24 supplier, 25 shelf, 26 reference.
                Dim Actualizar(27) As Short
                'descripcion
                ColCode = DevolverVital("Descripción")
                Dim Ndescribe As String = ""
                If ColCode >= 0 Then
                    ' The description passes through LimpiarCaracterStrangeSTR and is capped at
                    ' 200 characters; the SET clause later trims it to 199.
                    Ndescribe = Strings.Left(LimpiarCaracterStrangeSTR(dbi1.Item(ColCode, i).Value), 200)
                    Actualizar(19) = -1
                End If
                ColCode = DevolverVital("Referencia")
                Dim Nrefere As String = ""
                If ColCode >= 0 Then
                    ' The reference is uppercased and capped at 15 characters.
                    Nrefere = UCase(Strings.Left(Replace(dbi1.Item(ColCode, i).Value, "'", ""), 15))
                    Actualizar(26) = -1
                End If
                ColCode = DevolverVital("Departamento")
                Dim Ndeparta As String = ""
                Dim ndeparid As Integer = 0
                If ColCode >= 0 Then
                    Ndeparta = Strings.Left(Replace(dbi1.Item(ColCode, i).Value, "'", ""), 70)
                    Actualizar(20) = -1
                End If
                ColCode = DevolverVital("Sub-Departamento")
                Dim NSubDepto As String = ""
                Dim nSubDeId As Integer = 0
                If ColCode >= 0 Then
                    NSubDepto = Strings.Left(Replace(dbi1.Item(ColCode, i).Value, "'", ""), 70)
                    Actualizar(21) = -1
                End If
                ColCode = DevolverVital("Clasificación")
                Dim NClase As String = ""
                Dim nClasid As Integer = 0
                If ColCode >= 0 Then
                    NClase = Strings.Left(Replace(dbi1.Item(ColCode, i).Value, "'", ""), 70)
                    Actualizar(22) = -1
                End If
                ColCode = DevolverVital("Marca")
                Dim Nmarca As String = ""
                Dim nMarcid As Integer = 0
                If ColCode >= 0 Then
                    Nmarca = Strings.Left(Replace(dbi1.Item(ColCode, i).Value, "'", ""), 70)
                    Actualizar(23) = -1
                End If
                ColCode = DevolverVital("Proveedor")
                Dim Nproveedor As String = ""
                Dim nProveid As Integer = 0
                If ColCode >= 0 Then
                    Nproveedor = Strings.Left(Replace(dbi1.Item(ColCode, i).Value, "'", ""), 140)
                    Actualizar(24) = -1
                End If
                ColCode = DevolverVital("Precio de Costo Factura")
                Dim Ncostor As Double = 0
                If ColCode >= 0 Then
                    ' The flag is set even when the cell is not numeric, so a blank or text cell
                    ' in a supplied numeric field writes 0 to that column. The same holds for
                    ' every price and stock field below.
                    If IsNumeric(dbi1.Item(ColCode, i).Value) = True Then Ncostor = dbi1.Item(ColCode, i).Value
                    Actualizar(0) = -1
                End If
                ColCode = DevolverVital("Precio Costo Full")
                Dim Ncosto As Double = 0
                If ColCode >= 0 Then
                    If IsNumeric(dbi1.Item(ColCode, i).Value) = True Then Ncosto = dbi1.Item(ColCode, i).Value
                    Actualizar(1) = -1
                End If
                ' When only one cost is given, the other copies it. For example, an invoice cost
                ' of 10 with an empty full cost makes both 10.
                If Ncosto = 0 And Ncostor > 0 Then Ncosto = Ncostor
                If Ncosto > 0 And Ncostor = 0 Then Ncostor = Ncosto

                Dim Npcosporc As Double = DevPorcent(Ncostor, Ncosto)
                '//calculo de los Pventas y sus porcentajes
                ColCode = DevolverVital("Precios de Venta 1")
                Dim Nsale1 As Double = 0
                If ColCode >= 0 Then
                    If IsNumeric(dbi1.Item(ColCode, i).Value) = True Then Nsale1 = dbi1.Item(ColCode, i).Value
                    Actualizar(2) = -1
                End If
                ColCode = DevolverVital("Precios de Venta 2")
                Dim Nsale2 As Double = 0
                If ColCode >= 0 Then
                    If IsNumeric(dbi1.Item(ColCode, i).Value) = True Then Nsale2 = dbi1.Item(ColCode, i).Value
                    Actualizar(3) = -1
                End If
                ColCode = DevolverVital("Precios de Venta 3")
                Dim Nsale3 As Double = 0
                If ColCode >= 0 Then
                    If IsNumeric(dbi1.Item(ColCode, i).Value) = True Then Nsale3 = dbi1.Item(ColCode, i).Value
                    Actualizar(4) = -1
                End If
                ColCode = DevolverVital("Precios de Venta 4")
                Dim Nsale4 As Double = 0
                If ColCode >= 0 Then
                    If IsNumeric(dbi1.Item(ColCode, i).Value) = True Then Nsale4 = dbi1.Item(ColCode, i).Value
                    Actualizar(5) = -1
                End If
                ' "Cantidad por Empaque" is not in the default catalogue. It defaults to 1, and it
                ' only scales the cost used for the price 5 percentage; no column is written for
                ' it.
                ColCode = DevolverVital("Cantidad por Empaque")
                Dim Ncantidaem As Double = 1
                If ColCode >= 0 Then
                    If IsNumeric(dbi1.Item(ColCode, i).Value) = True Then Ncantidaem = dbi1.Item(ColCode, i).Value
                    Actualizar(6) = -1
                End If
                ColCode = DevolverVital("Precios de Venta 5")
                Dim Nsale5 As Double = 0
                If ColCode >= 0 Then
                    If IsNumeric(dbi1.Item(ColCode, i).Value) = True Then Nsale5 = dbi1.Item(ColCode, i).Value
                    Actualizar(7) = -1
                End If
                '//sacando Porcentages
                Dim Nporc1 As Double = 0
                ' A percentage is computed only for a positive price, against the full cost. Price
                ' 5 is compared with cost times pack quantity: a cost of 2, a pack of 12 and a
                ' price of 30 give DevPorcent(24, 30).
                If Nsale1 > 0 Then Nporc1 = DevPorcent(Ncosto, Nsale1)
                Dim Nporc2 As Double = 0
                If Nsale2 > 0 Then Nporc2 = DevPorcent(Ncosto, Nsale2)
                Dim Nporc3 As Double = 0
                If Nsale3 > 0 Then Nporc3 = DevPorcent(Ncosto, Nsale3)
                Dim Nporc4 As Double = 0
                If Nsale4 > 0 Then Nporc4 = DevPorcent(Ncosto, Nsale4)
                Dim Nporc5 As Double = 0
                If Nsale5 > 0 Then Nporc5 = DevPorcent(Ncosto * Ncantidaem, Nsale5)

                '//Buscando existencias
                ColCode = DevolverVital("Existencia Local")
                Dim Existe0 As Double = 0
                If ColCode >= 0 Then
                    If IsNumeric(dbi1.Item(ColCode, i).Value) = True Then Existe0 = dbi1.Item(ColCode, i).Value
                    Actualizar(8) = -1
                End If
                ColCode = DevolverVital("Deposito 1")
                Dim Existe1 As Double = 0
                If ColCode >= 0 Then
                    If IsNumeric(dbi1.Item(ColCode, i).Value) = True Then Existe1 = dbi1.Item(ColCode, i).Value
                    Actualizar(9) = -1
                End If
                ColCode = DevolverVital("Deposito 2")
                Dim Existe2 As Double = 0
                If ColCode >= 0 Then
                    If IsNumeric(dbi1.Item(ColCode, i).Value) = True Then Existe2 = dbi1.Item(ColCode, i).Value
                    Actualizar(10) = -1
                End If
                ColCode = DevolverVital("Deposito 3")
                Dim Existe3 As Double = 0
                If ColCode >= 0 Then
                    If IsNumeric(dbi1.Item(ColCode, i).Value) = True Then Existe3 = dbi1.Item(ColCode, i).Value
                    Actualizar(11) = -1
                End If
                ColCode = DevolverVital("Deposito 4")
                Dim Existe4 As Double = 0
                If ColCode >= 0 Then
                    If IsNumeric(dbi1.Item(ColCode, i).Value) = True Then Existe4 = dbi1.Item(ColCode, i).Value
                    Actualizar(12) = -1
                End If
                ColCode = DevolverVital("Deposito 5")
                Dim Existe5 As Double = 0
                If ColCode >= 0 Then
                    If IsNumeric(dbi1.Item(ColCode, i).Value) = True Then Existe5 = dbi1.Item(ColCode, i).Value
                    Actualizar(13) = -1
                End If
                ColCode = DevolverVital("Deposito 6")
                Dim Existe6 As Double = 0
                If ColCode >= 0 Then
                    If IsNumeric(dbi1.Item(ColCode, i).Value) = True Then Existe6 = dbi1.Item(ColCode, i).Value
                    Actualizar(14) = -1
                End If
                ColCode = DevolverVital("Deposito 7")
                Dim Existe7 As Double = 0
                If ColCode >= 0 Then
                    If IsNumeric(dbi1.Item(ColCode, i).Value) = True Then Existe7 = dbi1.Item(ColCode, i).Value
                    Actualizar(15) = -1
                End If
                ColCode = DevolverVital("Deposito 8")
                Dim Existe8 As Double = 0
                If ColCode >= 0 Then
                    If IsNumeric(dbi1.Item(ColCode, i).Value) = True Then Existe8 = dbi1.Item(ColCode, i).Value
                    Actualizar(16) = -1
                End If
                ColCode = DevolverVital("Deposito 9")
                Dim Existe9 As Double = 0
                If ColCode >= 0 Then
                    If IsNumeric(dbi1.Item(ColCode, i).Value) = True Then Existe9 = dbi1.Item(ColCode, i).Value
                    Actualizar(17) = -1
                End If
                ColCode = DevolverVital("Deposito 10")
                Dim Existe10 As Double = 0
                If ColCode >= 0 Then
                    If IsNumeric(dbi1.Item(ColCode, i).Value) = True Then Existe10 = dbi1.Item(ColCode, i).Value
                    Actualizar(18) = -1
                End If
                ColCode = DevolverVital("Estantería")
                Dim Nubicapla As String = ""
                If ColCode >= 0 Then
                    ' The shelf location is capped at 10 characters; apostrophes are removed
                    ' later, when it is added to the parameters.
                    Nubicapla = Strings.Left(dbi1.Item(ColCode, i).Value, 10)
                    Actualizar(25) = -1
                End If
                lblstatus.Text = "Procesando " & i + 1
                ' Safe as a bar value because the caller set Maximum to the row count and i stays
                ' below it.
                Pb1.Value = i
                ' The loop runs on the UI thread, so the form is repainted here to show the status
                ' text and the progress.
                Me.Refresh()
                If Nmalo > 0 Then
                    Errores += 1
                Else
                    '//Rutina de Grabar
                    If ntrue = True Then
                        ' Salt collects the SET list. Text fields go in as parameters, while
                        ' amounts are concatenated as text formatted by PrepararMontosDBLparaDB.
                        Dim Salt As String = ""
                        Dim nParams As New System.Collections.Generic.List(Of System.Collections.Generic.KeyValuePair(Of String, Object))
                        If Actualizar(19) = -1 Then
                            Salt &= "pdescribe=@pdescribe"
                            nParams.Add(New System.Collections.Generic.KeyValuePair(Of String, Object)("@pdescribe", Strings.Left(Replace(Ndescribe, "'", ""), 199)))
                        End If
                        ' Every item after the description starts with a comma, and the comma is
                        ' stripped later when the description is absent. With only price 1
                        ' supplied, ",pventa1=…,pporc1=…" becomes "pventa1=…,pporc1=…".
                        If Actualizar(0) = -1 Then Salt &= ",pcostoreal=" & PrepararMontosDBLparaDB(Ncostor)
                        If Actualizar(1) = -1 Then Salt &= ",pcosto=" & PrepararMontosDBLparaDB(Ncosto)
                        If Actualizar(2) = -1 Then Salt &= ",pventa1=" & PrepararMontosDBLparaDB(Nsale1) & ",pporc1=" & PrepararMontosDBLparaDB(Nporc1)
                        If Actualizar(3) = -1 Then Salt &= ",pventa2=" & PrepararMontosDBLparaDB(Nsale2) & ",pporc2=" & PrepararMontosDBLparaDB(Nporc2)
                        If Actualizar(4) = -1 Then Salt &= ",pventa3=" & PrepararMontosDBLparaDB(Nsale3) & ",pporc3=" & PrepararMontosDBLparaDB(Nporc3)
                        If Actualizar(5) = -1 Then Salt &= ",pventa4=" & PrepararMontosDBLparaDB(Nsale4) & ",pporc4=" & PrepararMontosDBLparaDB(Nporc4)
                        ' Slot 6 (pack quantity) is not written; price 5 uses slot 7.
                        If Actualizar(7) = -1 Then Salt &= ",pventa5=" & PrepararMontosDBLparaDB(Nsale5) & ",pporc5=" & PrepararMontosDBLparaDB(Nporc5)


                        '//rutina de cambiar un solo deposito a traves de generar proceso de Entrada y Salida solo para ese
                        Dim oStock As New Stock
                        ' Slot 0 is local stock and slots 1 to 10 are deposits. A location that is
                        ' not supplied stays 0 in both arrays, so it produces no difference.
                        Dim NdataExistAnte(11) As Double
                        Dim NdataExistAhora(11) As Double

                        '''Debo obtener las existencias del inventario, para comparar y generar entradas y salidas
                        Dim SQlU As String
                        If Actualizar(8) = -1 Then
                            '//Existencia local
                            Salt &= ",pexiste=" & PrepararMontosDBLparaDB(Existe0)
                            ' The stock before the update is read first, so
                            ' GenerarDiferenciasExist can compare old and new values once the
                            ' write succeeds.
                            Dim antes0 As Double = oStock.GET_ExistenceInUbicaTry(Codigo, 0)
                            NdataExistAnte(0) = antes0
                            NdataExistAhora(0) = Existe0
                        End If
                        If Actualizar(9) = -1 Then
                            Salt &= ",pdeposito1=" & PrepararMontosDBLparaDB(Existe1)
                            Dim antes1 As Double = oStock.GET_ExistenceInUbicaTry(Codigo, 1)
                            NdataExistAnte(1) = antes1
                            NdataExistAhora(1) = Existe1
                        End If
                        If Actualizar(10) = -1 Then
                            Salt &= ",pdeposito2=" & PrepararMontosDBLparaDB(Existe2)
                            Dim antes2 As Double = oStock.GET_ExistenceInUbicaTry(Codigo, 2)
                            NdataExistAnte(2) = antes2
                            NdataExistAhora(2) = Existe2
                        End If
                        If Actualizar(11) = -1 Then
                            Salt &= ",pdeposito3=" & PrepararMontosDBLparaDB(Existe3)
                            Dim antes3 As Double = oStock.GET_ExistenceInUbicaTry(Codigo, 3)
                            NdataExistAnte(3) = antes3
                            NdataExistAhora(3) = Existe3
                        End If
                        If Actualizar(12) = -1 Then
                            Salt &= ",pdeposito4=" & PrepararMontosDBLparaDB(Existe4)
                            Dim antes4 As Double = oStock.GET_ExistenceInUbicaTry(Codigo, 4)
                            NdataExistAnte(4) = antes4
                            NdataExistAhora(4) = Existe4
                        End If
                        If Actualizar(13) = -1 Then
                            Salt &= ",pdeposito5=" & PrepararMontosDBLparaDB(Existe5)
                            Dim antes5 As Double = oStock.GET_ExistenceInUbicaTry(Codigo, 5)
                            NdataExistAnte(5) = antes5
                            NdataExistAhora(5) = Existe5
                        End If
                        If Actualizar(14) = -1 Then
                            Salt &= ",pdeposito6=" & PrepararMontosDBLparaDB(Existe6)
                            Dim antes6 As Double = oStock.GET_ExistenceInUbicaTry(Codigo, 6)
                            NdataExistAnte(6) = antes6
                            NdataExistAhora(6) = Existe6
                        End If
                        If Actualizar(15) = -1 Then
                            Salt &= ",pdeposito7=" & PrepararMontosDBLparaDB(Existe7)
                            Dim antes7 As Double = oStock.GET_ExistenceInUbicaTry(Codigo, 7)
                            NdataExistAnte(7) = antes7
                            NdataExistAhora(7) = Existe7
                        End If
                        If Actualizar(16) = -1 Then
                            Salt &= ",pdeposito8=" & PrepararMontosDBLparaDB(Existe8)
                            Dim antes8 As Double = oStock.GET_ExistenceInUbicaTry(Codigo, 8)
                            NdataExistAnte(8) = antes8
                            NdataExistAhora(8) = Existe8
                        End If
                        If Actualizar(17) = -1 Then
                            Salt &= ",pdeposito9=" & PrepararMontosDBLparaDB(Existe9)
                            Dim antes9 As Double = oStock.GET_ExistenceInUbicaTry(Codigo, 9)
                            NdataExistAnte(9) = antes9
                            NdataExistAhora(9) = Existe9
                        End If
                        If Actualizar(18) = -1 Then
                            Salt &= ",pdeposito10=" & PrepararMontosDBLparaDB(Existe10)
                            Dim antes10 As Double = oStock.GET_ExistenceInUbicaTry(Codigo, 10)
                            NdataExistAnte(10) = antes10
                            NdataExistAhora(10) = Existe10
                        End If
                        ' Catalogue ids are resolved before the SET clause is built. Missing
                        ' departments, sub-departments, classifications and brands are created by
                        ' LineasyMas.
                        If Ndeparta <> "" Then ndeparid = LineasyMas(0, Ndeparta)
                        If NSubDepto <> "" Then nSubDeId = LineasyMas(1, NSubDepto)
                        If NClase <> "" Then nClasid = LineasyMas(2, NClase)
                        If Nmarca <> "" Then nMarcid = LineasyMas(3, Nmarca)
                        ' A supplier is only looked up by name; no new supplier is created here.
                        If Nproveedor <> "" Then nProveid = DevolverIdProveedorINT(Nproveedor)

                        If Actualizar(20) = -1 And Ndeparta <> "" Then
                            Salt &= ",pdepartamento=@pdepartamento,pdepaid=" & ndeparid
                            nParams.Add(New System.Collections.Generic.KeyValuePair(Of String, Object)("@pdepartamento", Strings.Left(Replace(Ndeparta, "'", ""), 70)))
                        End If
                        If Actualizar(21) = -1 And NSubDepto <> "" Then
                            Salt &= ",psublinea=@psublinea,plinid=" & nSubDeId
                            nParams.Add(New System.Collections.Generic.KeyValuePair(Of String, Object)("@psublinea", Strings.Left(Replace(NSubDepto, "'", ""), 70)))
                        End If
                        If Actualizar(22) = -1 And NClase <> "" Then
                            Salt &= ",psublineaa=@psublineaa,plinida=" & nClasid
                            nParams.Add(New System.Collections.Generic.KeyValuePair(Of String, Object)("@psublineaa", Strings.Left(Replace(NClase, "'", ""), 70)))
                        End If
                        If Actualizar(23) = -1 And Nmarca <> "" Then
                            Salt &= ",pmarca=@pmarca,pmarid=" & nMarcid
                            nParams.Add(New System.Collections.Generic.KeyValuePair(Of String, Object)("@pmarca", Strings.Left(Replace(Nmarca, "'", ""), 70)))
                        End If
                        If Actualizar(24) = -1 And Nproveedor <> "" Then
                            Salt &= ",pproveedor=@pproveedor,pproid=" & nProveid
                            ' The supplier text is read at up to 140 characters but written at up
                            ' to 70.
                            nParams.Add(New System.Collections.Generic.KeyValuePair(Of String, Object)("@pproveedor", Strings.Left(Replace(Nproveedor, "'", ""), 70)))
                        End If
                        If Actualizar(25) = -1 And Nubicapla <> "" Then
                            Salt &= ",pubicaplace=@pubicaplace"
                            nParams.Add(New System.Collections.Generic.KeyValuePair(Of String, Object)("@pubicaplace", Strings.Left(Replace(Nubicapla, "'", ""), 10)))
                        End If
                        If Actualizar(26) = -1 And Nrefere <> "" Then
                            Salt &= ",preferencia=@preferencia"
                            nParams.Add(New System.Collections.Generic.KeyValuePair(Of String, Object)("@preferencia", Replace(Nrefere, "'", "")))
                        End If

                        ' Removes the leading comma left when no description was supplied.
                        If Strings.Left(Salt, 1) = "," Then Salt = Mid(Salt, 2)
                        SQlU = "UPDATE productos SET " & Salt & " WHERE pcode=@pcode;"
                        nParams.Add(New System.Collections.Generic.KeyValuePair(Of String, Object)("@pcode", Codigo))

                        ' Stock movements are generated only after the row update succeeds. A
                        ' failed update prefixes column 0 with "FALLA-" and colours the row
                        ' orange, which Tliniciar_Click later uses to keep the rows that failed.
                        If ActualizarProducto(SQlU, nParams) = True Then
                            '//Si todo sale bien ,aplicaremos el proceso de las diferencias y numeros: 
                            GenerarDiferenciasExist(Codigo, NdataExistAnte, NdataExistAhora)

                            Exito += 1
                        Else
                            nErroresFis += 1
                            dbi1.Item(0, i).Value = "FALLA-" & dbi1.Item(0, i).Value
                            ColorearUnaLinea(dbi1, i, Color.Orange)
                        End If
                    Else
                        Exito += 1
                    End If
                End If

            Catch ex As Exception
                ' Any exception in a row counts as a write error in apply mode and as a vital
                ' error in review mode.
                If ntrue = True Then nErroresFis += 1 Else Errores += 1
            End Try
        Next

        If ntrue = True Then
            lblstatus.Text = "Procesados " & Exito
            '//aqui hacer rutina de entrada y salida
            If Exito > 0 Then
                Dim Nast As String = ", " & nErroresFis & " Registros no aplicados por errores"
                If nErroresFis = 0 Then Nast = ""
                MsgBox("Aplicados " & Exito & " Registros Satisfactoriamente" & Nast & " de " & dbi1.Rows.Count, MsgBoxStyle.Information, "Proceso Satisfactorio")

                '//Creando el Ajuste de Entrada '

                If NroAjusteSalidaEntrada > 0 Then
                    Dim nEstado As String = "1"
                    ' The accumulated entry and exit quantities and values from
                    ' GenerarDiferenciasExist are passed to the adjustment record; estado "1" and
                    ' the texts are fixed values.
                    Inst_CrearEditarAjusteAuto(NroAjusteSalidaEntrada, Main.LblFecaja.Text, "Ajuste mediante Listado " & NroAjusteSalidaEntrada, "Desde Listado", "", "admin", nEstado, "Ajuste", "Dpto", Nentro, Nsalio, NtotalEntro, NtotalSalio, "", YoSoy, UsuarioEnMemoriaTemporal, "", 0)
                    NroAjusteSalidaEntrada = 0    '// Para reiniciar los registros
                    Nentro = 0
                    Nsalio = 0
                    NtotalEntro = 0
                    NtotalSalio = 0
                End If
            Else
                ' When no row succeeded, apply stays enabled for another attempt, and the method
                ' returns before the bar is filled.
                MsgBox("¡Surgieron " & nErroresFis & " Errores de " & dbi1.Rows.Count & " al Importar los registros, verifique el Listado", MsgBoxStyle.Exclamation, "Errores Marcados en color Naranja en listado")
                tliniciar.Enabled = True
                Exit Sub
            End If
        Else
            ' Review errors re-enable only the review button; a clean review enables apply.
            If Errores > 0 Then
                MsgBox("¡Existen " & Errores & " en CAMPOS VITALES, verifique el Listado", MsgBoxStyle.Exclamation, "Errores Marcados en el listado")
                tlrevisar.Enabled = True
                Exit Sub
            Else
                MsgBox("Exito al revisar listado " & Exito & " de " & dbi1.Rows.Count, MsgBoxStyle.Information, "Revisión Satisfactoria")
                tliniciar.Enabled = True
                Pb1.Value = 0
                lblstatus.Text = "Revisado"
            End If
        End If
        Pb1.Value = Pb1.Maximum
    End Sub
    ''' <summary>
    ''' For each of the 11 locations (0 local, 1 to 10 deposits) whose old and new stock differ,
    ''' records an entry when the stock rose and an exit when it fell. The quantity and its value at
    ''' the product cost are added to the form totals, the inventory is informed, and a daily
    ''' history line and a report line are written. For example, old 10, new 7 and cost 5 give an
    ''' exit of 3 worth 15. Callers ignore the return value.
    ''' </summary>
    Public Function GenerarDiferenciasExist(ByVal Ncode As String, ByVal NAntes() As Double, ByVal Nahora() As Double) As Boolean
        Dim i As Integer = 0
        For i = 0 To 10
            If NAntes(i) <> Nahora(i) Then
                Dim Centra As Double = 0
                Dim Csale As Double = 0
                Dim CtotEntra As Double = 0
                Dim CtotSale As Double = 0

                RellenarDatosProducto(Ncode)
                ' The product data is pipe-separated: item 0 goes to N2, item 1 to N1, item 5 to
                ' the minimum and item 6 to the unit type. A result without "|" keeps the
                ' defaults: empty text, 0 and "UNI".
                Dim nFullDataS() As String = Split(RellenarDatosProducto(Ncode), "|")
                Dim N2 As String = ""
                Dim N1 As String = ""
                Dim NMinimo As Integer = 0
                Dim NtipoUnidad As String = "UNI"
                If UBound(nFullDataS) > 0 Then
                    N2 = nFullDataS(0)
                    N1 = nFullDataS(1)
                    NMinimo = CInt(Val(nFullDataS(5)))
                    NtipoUnidad = nFullDataS(6)
                End If


                Dim oUpStock As New Stock
                Dim cosprod As Double = DevPcostoProducto(Ncode)
                If NAntes(i) < Nahora(i) Then
                    Centra = Nahora(i) - NAntes(i)
                    Nentro += Centra
                    CtotEntra = cosprod * Centra
                    NtotalEntro += CtotEntra
                Else
                    Csale = NAntes(i) - Nahora(i)
                    Nsalio += Csale
                    CtotSale = cosprod * Csale
                    NtotalSalio += CtotSale
                End If

                ' The document number is allocated lazily with AumentarNumbers("m"c) and shared by
                ' all later movements until CheckProductos resets it.
                If NroAjusteSalidaEntrada = 0 Then NroAjusteSalidaEntrada = AumentarNumbers("m"c)
                '//solamene agregamos el historico y movimiento en la locacion correcta no tocamos el inventario
                If Csale > 0 Then
                    ' Exits are reported with type 2 and entries with type 0. The history call
                    ' takes 1 for an exit and 0 for an entry.
                    InformaAlModificarInventario(Main.LblFecaja.Text, 2, Ncode, N2, Csale, 0, cosprod, Main.LblFecaja.Text, PrepararFormatoTimeFree(Main.lblhora.Text), "Salida por Ajuste mediante listado " & NroAjusteSalidaEntrada, UsuarioEnMemoriaTemporal, YoSoy, False, DevMonedaID(Mone.ToString))
                    oUpStock.HistoricoMovimientosProductosDiarioLocaL(Main.LblFecaja.Text, Ncode, "Salida por Ajuste mediante listado " & NroAjusteSalidaEntrada, NroAjusteSalidaEntrada, Csale, My_Formati(cosprod * Csale, DecTot, 0), 1, 0)

                    ' The loop index i is passed as the location, so the report labels it
                    ' "Existencia Local" for 0 and "Deposito i" otherwise. N2 fills the
                    ' description column.
                    MakeLineReportedeAjuste(NroAjusteSalidaEntrada, Ncode, N2, 0, Csale, 0, CtotSale, i, "Ajuste mediante Listado " & NroAjusteSalidaEntrada, "Ajustes mediante listado el " & Main.LblFecaja.Text, NMinimo, NtipoUnidad)
                End If

                If Centra > 0 Then
                    InformaAlModificarInventario(Main.LblFecaja.Text, 0, Ncode, N2, Centra, 0, cosprod, Main.LblFecaja.Text, PrepararFormatoTimeFree(Main.lblhora.Text), "Entrada mediante ajuste por listado " & NroAjusteSalidaEntrada, UsuarioEnMemoriaTemporal, YoSoy, False, DevMonedaID(Mone.ToString))
                    oUpStock.HistoricoMovimientosProductosDiarioLocaL(Main.LblFecaja.Text, Ncode, "Ingreso por Ajuste mediante listado " & NroAjusteSalidaEntrada, NroAjusteSalidaEntrada, Centra, My_Formati(cosprod * Centra, DecTot, 0), 0, 0)


                    MakeLineReportedeAjuste(NroAjusteSalidaEntrada, Ncode, N2, Centra, 0, CtotEntra, 0, i, "Ajuste mediante Listado " & NroAjusteSalidaEntrada, "Ajustes mediante listado el " & Main.LblFecaja.Text, NMinimo, NtipoUnidad)
                End If

            End If

        Next


    End Function
    ''' <summary>
    ''' Runs one statement on a fresh connection. Parameters are cleared before and after, so the
    ''' shared MyCommand carries nothing over to other callers. Returns False if the connection
    ''' fails or the statement throws; in both paths that reach the Try, the connection is closed.
    ''' </summary>
    Private Function ActualizarProducto(ByVal nSql As String, ByVal nParams As System.Collections.Generic.List(Of System.Collections.Generic.KeyValuePair(Of String, Object))) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        Try
            MyCommand.Connection = CoN
            MyCommand.CommandText = nSql
            MyCommand.Parameters.Clear()
            For Each nPar As System.Collections.Generic.KeyValuePair(Of String, Object) In nParams
                MyCommand.Parameters.AddWithValue(nPar.Key, nPar.Value)
            Next
            MyCommand.ExecuteNonQuery()
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
            Return False
        End Try
    End Function
    Private Function MakeLineReportedeAjuste(ByVal ElNdoc As Integer, ByVal Ncode As String, ByVal Ndescribe As String, ByVal Centra As Double, ByVal Csale As Double, ByVal CtotEntra As Double, ByVal CtotSale As Double, ByVal Nubica As Short, ByVal Nmotivo As String, ByVal DondePasa As String, ByVal TipoProducto As Integer, ByVal TipoUnidad As String) As Boolean
        ' One report file per adjustment document: document 15 appends to "…Cuentas\Ar15.dat".
        Dim rutaData As String = RutaMain.ToString & EmpFolder & "Cuentas\Ar" & ElNdoc & ".dat"
        Dim Sa As Double = 0
        Dim SaT As Double = 0
        Dim contaREplineas As Integer = 0
        Try
            FileOpen(1, rutaData, OpenMode.Append)
            Dim NdepoNro As String = "Existencia Local"
            If Nubica > 0 Then NdepoNro = "Deposito " & Nubica
            ' The tab-separated fields are code, description, in quantity, out quantity, in total,
            ' out total, currency, location, reason, date, unit type, six empty fields, product
            ' type, four zero amounts, destination text and tax value. Readers of this file depend
            ' on that order.
            PrintLine(1, Ncode & vbTab & Ndescribe & vbTab & Centra & vbTab & Csale & vbTab & My_Formati(CtotEntra, DecTot, 1) & vbTab & My_Formati(CtotSale, DecTot, 1) & vbTab & Mone.ToString & vbTab & NdepoNro & vbTab & Nmotivo & vbTab & Main.LblFecaja.Text & vbTab & TipoUnidad & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & TipoProducto & vbTab & My_Formati(0, DecTot, 1) & vbTab & My_Formati(0, DecTot, 1) & vbTab & My_Formati(0, DecTot, 1) & vbTab & My_Formati(0, DecTot, 1) & vbTab & DondePasa & vbTab & DevTaxNowValorDbl(Mone.ToString))
            FileClose(1)
            contaREplineas += 1
        Catch ex As Exception
            FileClose(1)
        End Try
        ' True only when the line was written and the file closed without an exception.
        If contaREplineas > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Runs the apply pass, then keeps only the rows marked "FALLA-": it copies them to dbprepara
    ''' and, if there are any, replaces dbi1 with them coloured orange. If none failed, dbi1 keeps
    ''' every row. Open and apply are then disabled, so a new batch needs "Nuevo Ajuste".
    ''' </summary>
    Private Sub Tliniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tliniciar.Click
        If dbi1.Rows.Count = 0 Then Exit Sub
        '//inicia el Proceso, reajusta primero y luego intenta grabar.
        Nilock(False)
        Pb1.Value = 0
        Pb1.Maximum = dbi1.Rows.Count

        CheckProductos(True)
        '//revisando_ y revarificando todos los causantes de error.
        Dim ColInlist As Integer = DevolverVital("Código")
        Nilock(True)

        Dim i As Integer = 0
        Dim n2 As Integer
        Dim nADatas() As String
        For i = 0 To dbi1.Rows.Count - 1
            If Strings.Left(dbi1.Item(ColInlist, i).Value, 6) = "FALLA-" Then
                '//rellenamos el dbprepara
                ReDim nADatas(dbi1.Columns.Count)
                For n2 = 0 To dbi1.Columns.Count - 1
                    nADatas(n2) = dbi1.Item(n2, i).Value
                Next
                dbprepara.Rows.Add(nADatas)
            End If
            Pb1.Value = i
        Next
        Pb1.Value = 0
        Pb1.Maximum = dbprepara.Rows.Count
        '//volvemos a llenar el dbi1 y los coloreamos igual
        If dbprepara.Rows.Count > 0 Then dbi1.Rows.Clear()
        For i = 0 To dbprepara.Rows.Count - 1
            Dim n3 As Integer
            Dim NADatas2(dbprepara.Columns.Count) As String
            For n3 = 0 To dbprepara.Columns.Count - 1
                NADatas2(n3) = dbprepara.Item(n3, i).Value
            Next
            dbi1.Rows.Add(NADatas2)
            ' The rows are coloured by their new index, which matches the order they were added
            ' in.
            ColorearUnaLinea(dbi1, i, Color.Orange)
            Pb1.Value = i
        Next

        tlabrir.Enabled = False
        tliniciar.Enabled = False

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' Opens the help topic for this screen.
        Call Showhelp1("ajustarinvtxt", "")
    End Sub

    ''' <summary>
    ''' Exports dbi1 through ExportarReporteS. A name ending in lowercase "csv" uses semicolons; any
    ''' other name uses tabs. Exceptions are swallowed without a message.
    ''' </summary>
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        '//Export Listview
        If dbi1.Rows.Count = 0 Then Exit Sub
        Dim letter As New SaveFileDialog
        letter.Title = "Exportar Informe "
        letter.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt|Archivos CSV (*csv)|*.csv"
        Try
            If letter.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim sCont As String = Chr(9)
                If Strings.Right(letter.FileName, 3) = "csv" Then sCont = ";"
                If ExportarReporteS(Me.dbi1, "Listado de Productos para Ajuste", letter.FileName, "", sCont, False) = True Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "No Encontrado")
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Full reset: empty grids and counters, the default list and then the saved list reloaded, and
    ''' review and apply disabled until new rows arrive.
    ''' </summary>
    Private Sub NuevoAjusteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoAjusteToolStripMenuItem.Click
        listinicia.Items.Clear()
        dbi1.Rows.Clear()
        dbi1.Columns.Clear()
        dbprepara.Rows.Clear()
        dbprepara.Columns.Clear()
        Label2.Text = ""
        lblstatus.Text = 0
        lbltotalf.Text = 0
        tlabrir.Enabled = True
        tliniciar.Enabled = False
        tlrevisar.Enabled = False
        ProductosAEditar(True)
    End Sub
    ''' <summary>
    ''' Restores the field list from the saved file. The loop keeps only the last line read, which
    ''' is then split on "|". For example, "Código|Descripción|Existencia Local" gives three fields.
    ''' A missing or empty file leaves the current list as it is.
    ''' </summary>
    Public Sub Local_inicia()
        Dim nRutaT As String = RutaMain.ToString & EmpFolder & "Servicios\CNFPrdAjLisft.dat"
        If My.Computer.FileSystem.FileExists(nRutaT) = False Then Exit Sub
        Try
            FileOpen(1, nRutaT, OpenMode.Input)
            Dim Nreading As String = ""
            Do While Not EOF(1)
                Nreading = LineInput(1)
            Loop
            FileClose(1)
            If Nreading <> "" Then
                '//pasar el resultado al otro idioma.
                Dim NDataIN() As String = Split(Nreading, "|")
                LoadSeleccionar(NDataIN)
            End If
        Catch ex As Exception
            FileClose(1)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the current list as one pipe-joined line, overwriting the file; Local_inicia reads it
    ''' back. Fields "Código" and "Marca" become "Código|Marca".
    ''' </summary>
    Private Sub Local_Cierra()

        Dim nRutaT As String = RutaMain.ToString & EmpFolder & "Servicios\CNFPrdAjLisft.dat"
        '//Escribiendo una linea
        Try
            FileOpen(1, nRutaT, OpenMode.Output)
            Dim nRec As String = ""
            Dim i As Integer
            For i = 0 To listinicia.Items.Count - 1
                Dim nchar As String = "|"
                If nRec = "" Then nchar = ""
                nRec = nRec & nchar & listinicia.Items.Item(i)
            Next

            PrintLine(1, nRec)
            FileClose(1)
        Catch ex As Exception
            FileClose(1)
        End Try

    End Sub

    Private Sub RestaurarPlamtillaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestaurarPlamtillaToolStripMenuItem.Click
        ' Shows the default catalogue without rereading the saved file; the saved file is replaced
        ' when the form closes.
        ProductosAEditar(False)
    End Sub

    Private Sub Ajlistados_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Saving here covers both exits, the menu and the window's close box.
        Call Local_Cierra()
    End Sub

    ''' <summary>
    ''' Loads every product straight from the database into dbi1. This needs a field list and an
    ''' empty grid, since the columns come from the list.
    ''' </summary>
    Private Sub RellenarListadoDirectoDelInventarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RellenarListadoDirectoDelInventarioToolStripMenuItem.Click
        If listinicia.Items.Count = 0 Then
            MsgBox("¡Debe escoger los campos antes de seleccionar el archivo!", MsgBoxStyle.Exclamation, "Campos incompletos")
            Exit Sub
        End If
        If dbi1.Rows.Count > 0 Then
            MsgBox("¡Ya hay datos en el listado de ajustes!", MsgBoxStyle.Exclamation, "Datos existentes")
            Exit Sub
        End If
        '//Comienza-
        BrigFrom()
        ' BrigFrom fills dbi1 directly. When dbprepara holds no rows, HAVERxAqui returns at once,
        ' so this call keeps the loaded rows and enables review.
        Call PreparationPrevia()
        dbi1.Focus()
    End Sub
    ''' <summary>
    ''' Selects all products and copies, for each grid column, the database column that ClaseCampos
    ''' maps from its header. Headers with no mapping give empty cells. Returns True when rows were
    ''' added and False on an empty table, a query error, or a failed connection, where it exits
    ''' with the default False.
    ''' </summary>
    Private Function BrigFrom() As Boolean
        '//aqui vamos a comparar la columna main con el Archivo de datos
        '//validando
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Function
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * FROM productos"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim nRet As Boolean = False
            Dim ColumnOK As Boolean = False
            If dbi1.Columns.Count > 0 Then ColumnOK = True
            If MyData.Rows.Count > 0 Then
                If ColumnOK = False Then
                    CreatecolumnasAll(0)
                    ColumnOK = True
                End If
                Dim i As Integer
                ' nDatos holds one database column name per grid column. The loop below runs to
                ' UBound - 1, which covers each column exactly once.
                Dim nDatos() As String = New String(dbi1.Columns.Count) {}
                Dim NG As String = ""

                '//armando el NG
                Dim n2 As Integer
                Dim nNdata As String
                For n2 = 0 To dbi1.Columns.Count - 1
                    nNdata = ClaseCampos(dbi1.Columns.Item(n2).HeaderText)
                    If nNdata <> "" Then
                        nDatos(n2) = ClaseCampos(dbi1.Columns.Item(n2).HeaderText)
                    End If
                Next
                '//recorriendo los elementos

                For i = 0 To MyData.Rows.Count - 1
                    Dim Ndata(dbi1.Columns.Count) As String
                    Dim n3 As Integer
                    Dim Nface As Short = CShort(Val(MyData.Rows(i).Item("pmoneydif").ToString))
                    For n3 = 0 To UBound(nDatos) - 1
                        ' Stock columns are formatted by My_Formati with 3 decimals; every other
                        ' column is copied as text.
                        If nDatos(n3) = "pexiste" Or nDatos(n3) = "pdeposito1" Or nDatos(n3) = "pdeposito2" Or nDatos(n3) = "pdeposito3" Or nDatos(n3) = "pdeposito4" Or nDatos(n3) = "pdeposito5" Or nDatos(n3) = "pdeposito6" Or nDatos(n3) = "pdeposito7" Or nDatos(n3) = "pdeposito8" Or nDatos(n3) = "pdeposito9" Or nDatos(n3) = "pdeposito10" Or nDatos(n3) = "pcomprometido" Or nDatos(n3) = "papartado" Or nDatos(n3) = "pproduce" Then
                            Ndata(n3) = My_Formati(CDbl(MyData.Rows(i).Item(nDatos(n3)).ToString), 3, 0)
                        Else
                            If nDatos(n3) <> "" Then
                                Ndata(n3) = MyData.Rows(i).Item(nDatos(n3)).ToString
                            Else
                                Ndata(n3) = ""
                            End If
                        End If
                    Next
                    dbi1.Rows.Add(Ndata)
                Next
                nRet = True

            End If
            '//el resultado lo devolvemos
            CN_Close(CoN)
            Return nRet
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Maps a field name to its productos column and returns an empty string for anything else,
    ''' including "Columna n" headers. It must follow the names in ProductosAEditar; "Garantía" is
    ''' mapped but not in the default catalogue.
    ''' </summary>
    Private Function ClaseCampos(ByVal iti As String) As String
        Select Case iti
            Case "Código"
                Return "pcode"
            Case "Referencia"
                Return "preferencia"
            Case "Descripción"
                Return "pdescribe"
            Case "Departamento"
                Return "pdepartamento"
            Case "Sub-Departamento"
                Return "psublinea"
            Case "Marca"
                Return "pmarca"
            Case "Proveedor"
                Return "pproveedor"
            Case "Clasificación"
                Return "psublineaa"
            Case "Garantía"
                Return "pgarantia"
                '//aqui los precios
            Case "Precio de Costo Factura"
                Return "pcostoreal"
            Case "Precio Costo Full"
                Return "pcosto"
            Case "Precios de Venta 1"
                Return "pventa1"
            Case "Precios de Venta 2"
                Return "pventa2"
            Case "Precios de Venta 3"
                Return "pventa3"
            Case "Precios de Venta 4"
                Return "pventa4"
            Case "Precios de Venta 5"
                Return "pventa5"
            Case "Existencia Local"
                Return "pexiste"
            Case "Deposito 1"
                Return "pdeposito1"
            Case "Deposito 2"
                Return "pdeposito2"
            Case "Deposito 3"
                Return "pdeposito3"
            Case "Deposito 4"
                Return "pdeposito4"
            Case "Deposito 5"
                Return "pdeposito5"
            Case "Deposito 6"
                Return "pdeposito6"
            Case "Deposito 7"
                Return "pdeposito7"
            Case "Deposito 8"
                Return "pdeposito8"
            Case "Deposito 9"
                Return "pdeposito9"
            Case "Deposito 10"
                Return "pdeposito10"
            Case "Estantería"
                Return "pubicaplace"
            Case Else
                Return ""
        End Select
    End Function
End Class
