''' <summary>
''' A touch-style picker window that lets the user browse products by one of four category kinds,
''' then choose a product and a quantity to send back to one of two host forms. A click on a
''' category label stores the kind in dondeEstoyAhorita and fills TblContornosPrincipal with tiles
''' read from mlinea. A tile click goes through ItemContorno_Click into AccionesAqui, which uses
''' ReadyProductsX to decide whether to load that category's products or to select a product.
''' Selecting a product runs the host form's own lookup, shows its description and price, and
''' unlocks the quantity and add buttons. GlobalUbica, set through PreparaEspacio, picks the host: 0
''' for ventas, 1 for AutoPagoPedido.
''' </summary>
Public Class BuscaFacil
    Private Nuppe As Integer
    Private MyBotSelect() As Button
    Private MyBotonCito As Button
    Dim accion1 As Integer
    ''' <summary>
    ''' Category kind being browsed: 0 departments, 1 sub-departments, 2 classifications, 3 brands.
    ''' It is also the ltipolinea value the loaders query, and it picks the product filter column in
    ''' CargarProductos.
    ''' </summary>
    Dim dondeEstoyAhorita As Byte = 0
    ''' <summary>
    ''' Grid mode read by AccionesAqui. 1 means the tiles are categories, so a click loads products.
    ''' 2 means the tiles are products, so a click selects one. 0 means a click only reloads the
    ''' current category list.
    ''' </summary>
    Dim ReadyProductsX As Byte = 0
    ''' <summary>
    ''' Host form chosen through PreparaEspacio: 0 routes selections to ventas and 1 to
    ''' AutoPagoPedido. With any other value, AccionLocalItems and btnadd_Click do nothing with a
    ''' host.
    ''' </summary>
    Dim GlobalUbica As Byte = 0
    ''' <summary>
    ''' Must be called before the user selects a product, because the stored value is read on every
    ''' selection and add and is not reset when the form loads.
    ''' </summary>
    Friend Sub PreparaEspacio(llamadaGlobal As Byte)
        GlobalUbica = llamadaGlobal
    End Sub
    ''' <summary>
    ''' Receives a product tile's Tag in the form "code|department|title|image path" and uses only
    ''' the code. It hands the code to the host form's own search, so price and description come
    ''' from the host, then mirrors the result in lblFind.
    ''' </summary>
    Sub AccionLocalItems(ndatoas As String)
        Dim DAtacito As String() = ndatoas.Split("|")
        If GlobalUbica = 0 Then
            ' The host's lblfind and txtprecio are read right after this lookup, so the lookup is
            ' relied on to fill them. The host quantity is set to 1 so the later add starts from a
            ' known value.
            ventas.txtsearch.Text = DAtacito(0)
            ventas.BuscaPorProductos(DAtacito(0), 0)
            ventas.txtcant.Text = 1
            ' An empty host label means the code was not found. The buttons stay locked from
            ' AccionesAqui, and lblFind keeps whatever text it already had.
            If ventas.lblfind.Text = "" Then
                Exit Sub
            End If
            ' Shows at most the first 50 characters of the description, then "... ", Mone, and the
            ' price formatted by My_Formati with DecTot. For example, a 70-character description
            ' is cut to 50, and "... " is appended whatever the length.
            lblFind.Text = Microsoft.VisualBasic.Left(ventas.lblfind.Text, 50) & "... " & Mone.ToString & " " & My_Formati(CDbl(ventas.txtprecio.Text), DecTot, 1)
            ' Enabling the buttons only here ties quantity changes and adds to a product that was
            ' found. Focusing btnadd lets Enter or Space add it at once.
            LockCtrls(True)
            btnadd.Focus()
        ElseIf GlobalUbica = 1 Then
            ' Same sequence for AutoPagoPedido, except the quantity is set before its lookup. The
            ' lookup runs here with False, and btnadd_Click runs it with True.
            AutoPagoPedido.TxtSearch.Text = DAtacito(0)
            AutoPagoPedido.txtcant.Text = 1
            AutoPagoPedido.EjecutarTxtSearckProcess(False)
            If AutoPagoPedido.lblfind.Text = "" Then
                Exit Sub
            End If
            lblFind.Text = Microsoft.VisualBasic.Left(AutoPagoPedido.lblfind.Text, 50) & "... " & Mone.ToString & " " & My_Formati(CDbl(AutoPagoPedido.txtprecio.Text), DecTot, 1)
            LockCtrls(True)
            btnadd.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Dispatcher for every tile click. It first locks the buttons and resets the quantity, so a
    ''' new click never keeps an earlier selection active, then acts according to ReadyProductsX.
    ''' </summary>
    Private Sub AccionesAqui(ndatoas As String)
        LockCtrls(False)
        txtcant.Text = 1
        ' The Exit Subs stop the category reload below from running after a product load or a
        ' product selection.
        If ReadyProductsX = 1 Then
            CargarProductos(ndatoas)
            Exit Sub
        ElseIf ReadyProductsX = 2 Then
            AccionLocalItems(ndatoas)
            Exit Sub
        End If

        ' Reached only when ReadyProductsX is 0. It reloads the list for the current kind, which
        ' sets ReadyProductsX to 1 so the next click loads products.
        Select Case dondeEstoyAhorita
            Case 0
                CargarDepartamentos()
            Case 1
                CargarSubDepartamentos()
            Case 2
                CargarClasifica()
            Case 3
                CargarMarcas()
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from all department rows (ltipolinea 0). CargarSubDepartamentos,
    ''' CargarClasifica and CargarMarcas repeat these steps and differ only in the window title and
    ''' the ltipolinea value.
    ''' </summary>
    Private Sub CargarDepartamentos()
        ' Old tiles are disposed and every style is cleared first, so each load starts from an
        ' empty grid. The styles are added again below to match the new item count.
        TblContornosPrincipal.RowCount = 0
        LiberarTiles()
        TblContornosPrincipal.RowStyles.Clear()
        TblContornosPrincipal.ColumnStyles.Clear()

        Dim listaDatosdeItems As New List(Of DatosItemsLocal)

        ' If the connection fails, the method returns with the grid already emptied and
        ' ReadyProductsX unchanged.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Exit Sub
        End If

        Text = "Departamentos"

        ' MyData, MyCommand, MyAdapter and CoN are shared objects declared outside this class. A
        ' fresh DataTable is created so that rows from an earlier query do not carry over.
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select llinea, lcodigo from mlinea where ltipolinea=0 order by llinea asc;"


        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                For rt As Integer = 0 To MyData.Rows.Count - 1
                    ' Each category tile gets "Departamentos" as its Depart part and an image path
                    ' built from its lcodigo. That code is what CargarProductos later filters on.
                    Dim RowL As String = MyData.Rows.Item(rt)("lcodigo").ToString()
                    Dim RowL1 As String = "Departamentos"
                    Dim RowL2 As String = MyData.Rows.Item(rt)("llinea").ToString()
                    listaDatosdeItems.Add(New DatosItemsLocal() With {
                        .Codigo = RowL,
                        .Titulo = RowL2,
                        .Depart = RowL1,
                        .RutaImagen = RutaMain.ToString() & EmpFolder & "RCust\Icount\dep" & RowL & ".jpg"
                    })
                Next
            End If
            ' The connection is closed on both paths. After a failed query the grid is still built
            ' from whatever rows were added before the failure, possibly none.
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        End Try

        Dim totalItems As Integer = listaDatosdeItems.Count
        Dim numCol As Integer = 4
        ' Number of rows needed for four columns, rounded up. For example, 10 items give
        ' Ceiling(2.5) = 3 rows, with the last row half filled.
        Dim numFilEst As Integer = Math.Ceiling(totalItems / numCol)

        TblContornosPrincipal.ColumnCount = 4
        ' One more row is declared than gets a RowStyle below; that extra row has no style of its
        ' own.
        TblContornosPrincipal.RowCount = numFilEst + 1

        For c = 0 To 3
            ' The four percent columns have equal values, so they share the panel width equally
            ' and each tile is a quarter wide.
            TblContornosPrincipal.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 23.0F))
        Next

        For i = 0 To numFilEst - 1
            ' Each filled row is a fixed 80 pixels high, whatever the panel height.
            TblContornosPrincipal.RowStyles.Add(New RowStyle(SizeType.Absolute, 80.0F))
        Next

        If totalItems > 0 Then
            ' The range runs from 0 to count-1, so the last Value = i reaches the maximum. With no
            ' items, the previous Maximum is kept.
            Pb1.Maximum = totalItems - 1
        End If

        For i = 0 To totalItems - 1
            Dim datos As DatosItemsLocal = listaDatosdeItems(i)
            Dim itemContorno As TableLayoutPanel = CrearItemInterno(datos)
            ' Tiles fill row by row. For example, item 9 goes to column 9 Mod 4 = 1 and row 9 \ 4
            ' = 2.
            Dim col = i Mod numCol
            Dim fila = i \ numCol
            TblContornosPrincipal.Controls.Add(itemContorno, col, fila)
            Pb1.Value = i
            ' Repainting on each pass makes the progress bar and the tiles appear during loading
            ' rather than all at the end.
            Me.Refresh()
        Next i
        ' RowCount was set to at least 1 above, so reaching this point sets ReadyProductsX to 1,
        ' and the next tile click loads that category's products.
        If TblContornosPrincipal.RowCount > 0 Then
            ReadyProductsX = 1
        Else
            ReadyProductsX = 0
        End If
    End Sub

    ''' <summary>
    ''' Same build as CargarDepartamentos for ltipolinea 1. The tiles still carry "Departamentos"
    ''' and the dep image prefix.
    ''' </summary>
    Private Sub CargarSubDepartamentos()
        TblContornosPrincipal.RowCount = 0
        LiberarTiles()
        TblContornosPrincipal.RowStyles.Clear()
        TblContornosPrincipal.ColumnStyles.Clear()

        Dim listaDatosdeItems As New List(Of DatosItemsLocal)

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Exit Sub
        End If

        Text = "Sub-Departamentos"

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select llinea, lcodigo from mlinea where ltipolinea=1 order by llinea asc;"


        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                For rt As Integer = 0 To MyData.Rows.Count - 1
                    Dim RowL As String = MyData.Rows.Item(rt)("lcodigo").ToString()
                    Dim RowL1 As String = "Departamentos"
                    Dim RowL2 As String = MyData.Rows.Item(rt)("llinea").ToString()
                    listaDatosdeItems.Add(New DatosItemsLocal() With {
                        .Codigo = RowL,
                        .Titulo = RowL2,
                        .Depart = RowL1,
                        .RutaImagen = RutaMain.ToString() & EmpFolder & "RCust\Icount\dep" & RowL & ".jpg"
                    })
                Next
            End If
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        End Try

        Dim totalItems As Integer = listaDatosdeItems.Count
        Dim numCol As Integer = 4
        Dim numFilEst As Integer = Math.Ceiling(totalItems / numCol)

        TblContornosPrincipal.ColumnCount = 4
        TblContornosPrincipal.RowCount = numFilEst + 1

        For c = 0 To 3
            TblContornosPrincipal.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 23.0F))
        Next

        For i = 0 To numFilEst - 1
            TblContornosPrincipal.RowStyles.Add(New RowStyle(SizeType.Absolute, 80.0F))
        Next

        If totalItems > 0 Then
            Pb1.Maximum = totalItems - 1
        End If

        For i = 0 To totalItems - 1
            Dim datos As DatosItemsLocal = listaDatosdeItems(i)
            Dim itemContorno As TableLayoutPanel = CrearItemInterno(datos)
            Dim col = i Mod numCol
            Dim fila = i \ numCol
            TblContornosPrincipal.Controls.Add(itemContorno, col, fila)
            Pb1.Value = i
            Me.Refresh()
        Next i
        If TblContornosPrincipal.RowCount > 0 Then
            ReadyProductsX = 1
        Else
            ReadyProductsX = 0
        End If
    End Sub

    ''' <summary>
    ''' Same build as CargarDepartamentos for ltipolinea 2.
    ''' </summary>
    Private Sub CargarClasifica()
        TblContornosPrincipal.RowCount = 0
        LiberarTiles()
        TblContornosPrincipal.RowStyles.Clear()
        TblContornosPrincipal.ColumnStyles.Clear()

        Dim listaDatosdeItems As New List(Of DatosItemsLocal)

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Exit Sub
        End If

        Text = "Clasificación"

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select llinea, lcodigo from mlinea where ltipolinea=2 order by llinea asc;"


        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                For rt As Integer = 0 To MyData.Rows.Count - 1
                    Dim RowL As String = MyData.Rows.Item(rt)("lcodigo").ToString()
                    Dim RowL1 As String = "Departamentos"
                    Dim RowL2 As String = MyData.Rows.Item(rt)("llinea").ToString()
                    listaDatosdeItems.Add(New DatosItemsLocal() With {
                        .Codigo = RowL,
                        .Titulo = RowL2,
                        .Depart = RowL1,
                        .RutaImagen = RutaMain.ToString() & EmpFolder & "RCust\Icount\dep" & RowL & ".jpg"
                    })
                Next
            End If
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        End Try

        Dim totalItems As Integer = listaDatosdeItems.Count
        Dim numCol As Integer = 4
        Dim numFilEst As Integer = Math.Ceiling(totalItems / numCol)

        TblContornosPrincipal.ColumnCount = 4
        TblContornosPrincipal.RowCount = numFilEst + 1

        For c = 0 To 3
            TblContornosPrincipal.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 23.0F))
        Next

        For i = 0 To numFilEst - 1
            TblContornosPrincipal.RowStyles.Add(New RowStyle(SizeType.Absolute, 80.0F))
        Next

        If totalItems > 0 Then
            Pb1.Maximum = totalItems - 1
        End If

        For i = 0 To totalItems - 1
            Dim datos As DatosItemsLocal = listaDatosdeItems(i)
            Dim itemContorno As TableLayoutPanel = CrearItemInterno(datos)
            Dim col = i Mod numCol
            Dim fila = i \ numCol
            TblContornosPrincipal.Controls.Add(itemContorno, col, fila)
            Pb1.Value = i
            Me.Refresh()
        Next i
        If TblContornosPrincipal.RowCount > 0 Then
            ReadyProductsX = 1
        Else
            ReadyProductsX = 0
        End If
    End Sub

    ''' <summary>
    ''' Same build as CargarDepartamentos for ltipolinea 3.
    ''' </summary>
    Private Sub CargarMarcas()
        TblContornosPrincipal.RowCount = 0
        LiberarTiles()
        TblContornosPrincipal.RowStyles.Clear()
        TblContornosPrincipal.ColumnStyles.Clear()

        Dim listaDatosdeItems As New List(Of DatosItemsLocal)

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Exit Sub
        End If

        Text = "Marcas"

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select llinea, lcodigo from mlinea where ltipolinea=3 order by llinea asc;"


        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                For rt As Integer = 0 To MyData.Rows.Count - 1
                    Dim RowL As String = MyData.Rows.Item(rt)("lcodigo").ToString()
                    Dim RowL1 As String = "Departamentos"
                    Dim RowL2 As String = MyData.Rows.Item(rt)("llinea").ToString()
                    listaDatosdeItems.Add(New DatosItemsLocal() With {
                        .Codigo = RowL,
                        .Titulo = RowL2,
                        .Depart = RowL1,
                        .RutaImagen = RutaMain.ToString() & EmpFolder & "RCust\Icount\dep" & RowL & ".jpg"
                    })
                Next
            End If
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        End Try

        Dim totalItems As Integer = listaDatosdeItems.Count
        Dim numCol As Integer = 4
        Dim numFilEst As Integer = Math.Ceiling(totalItems / numCol)

        TblContornosPrincipal.ColumnCount = 4
        TblContornosPrincipal.RowCount = numFilEst + 1

        For c = 0 To 3
            TblContornosPrincipal.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 23.0F))
        Next

        For i = 0 To numFilEst - 1
            TblContornosPrincipal.RowStyles.Add(New RowStyle(SizeType.Absolute, 80.0F))
        Next

        If totalItems > 0 Then
            Pb1.Maximum = totalItems - 1
        End If

        For i = 0 To totalItems - 1
            Dim datos As DatosItemsLocal = listaDatosdeItems(i)
            Dim itemContorno As TableLayoutPanel = CrearItemInterno(datos)
            Dim col = i Mod numCol
            Dim fila = i \ numCol
            TblContornosPrincipal.Controls.Add(itemContorno, col, fila)
            Pb1.Value = i
            Me.Refresh()
        Next i
        If TblContornosPrincipal.RowCount > 0 Then
            ReadyProductsX = 1
        Else
            ReadyProductsX = 0
        End If
    End Sub

    ''' <summary>
    ''' Loads the products of the clicked category tile. ndatoas is that tile's Tag, and only its
    ''' first part, the category code, is used.
    ''' </summary>
    Private Sub CargarProductos(ndatoas As String)
        TblContornosPrincipal.RowCount = 0
        LiberarTiles()
        TblContornosPrincipal.RowStyles.Clear()
        TblContornosPrincipal.ColumnStyles.Clear()

        ' An empty Tag leaves the grid empty with ReadyProductsX still at 1. The user must then
        ' click a category label to fill it again.
        If ndatoas = "" Then
            Exit Sub
        End If
        Dim MayCart() As String = ndatoas.Split("|")

        Dim listaDatosdeItems As New List(Of DatosItemsLocal)

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Exit Sub
        End If

        Text = "Productos a Incluir"
        Dim LLtextCrtr As String = ""
        ' The filter column follows the category kind being browsed. Val turns the code into a
        ' number, so "12" gives " where pdepaid=12" for departments, and a non-numeric code
        ' becomes 0.
        Select Case dondeEstoyAhorita
            Case 0
                LLtextCrtr = " where pdepaid=" & Val(MayCart(0))
            Case 1
                LLtextCrtr = " where plinid=" & Val(MayCart(0))
            Case 2
                LLtextCrtr = " where plinida=" & Val(MayCart(0))
            Case 3
                LLtextCrtr = " where pmarid=" & Val(MayCart(0))
        End Select

        MyData = New DataTable
        MyCommand.Connection = CoN
        ' If dondeEstoyAhorita is outside 0 to 3, the filter stays empty and every product is
        ' listed.
        MyCommand.CommandText = "select pcode, pdescribe,pdepartamento FROM productos" & LLtextCrtr & " order by pdescribe asc"

        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                For rt As Integer = 0 To MyData.Rows.Count - 1
                    ' Product tiles carry the product code, its description as the title, its
                    ' pdepartamento, and an image under Data named by the code. AccionLocalItems
                    ' later uses only the code.
                    Dim RowL As String = MyData.Rows.Item(rt)("pcode").ToString()
                    Dim RowL2 As String = MyData.Rows.Item(rt)("pdescribe").ToString()
                    Dim RowL1 As String = MyData.Rows.Item(rt)("pdepartamento").ToString()
                    listaDatosdeItems.Add(New DatosItemsLocal() With {
                        .Codigo = RowL,
                        .Titulo = RowL2,
                        .Depart = RowL1,
                        .RutaImagen = RutaMain.ToString() & EmpFolder & "Data\" & RowL & ".jpg"
                    })
                Next
            End If
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        End Try

        Dim totalItems As Integer = listaDatosdeItems.Count
        Dim numCol As Integer = 4
        Dim numFilEst As Integer = Math.Ceiling(totalItems / numCol)

        TblContornosPrincipal.ColumnCount = 4
        TblContornosPrincipal.RowCount = numFilEst + 1

        For c = 0 To 3
            TblContornosPrincipal.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 23.0F))
        Next

        For i = 0 To numFilEst - 1
            TblContornosPrincipal.RowStyles.Add(New RowStyle(SizeType.Absolute, 80.0F))
        Next

        If totalItems > 0 Then
            Pb1.Maximum = totalItems - 1
        End If

        For i = 0 To totalItems - 1
            Dim datos As DatosItemsLocal = listaDatosdeItems(i)
            Dim itemContorno As TableLayoutPanel = CrearItemInterno(datos)
            Dim col = i Mod numCol
            Dim fila = i \ numCol
            TblContornosPrincipal.Controls.Add(itemContorno, col, fila)
            Pb1.Value = i
            Me.Refresh()
        Next i
        ' RowCount is at least 1, so this sets 2 whenever the grid was built, even with no
        ' products. Unlike the category loaders, there is no branch that sets 0.
        If TblContornosPrincipal.RowCount > 0 Then
            ReadyProductsX = 2
        End If
    End Sub

    ''' <summary>
    ''' Removes and disposes every tile. The controls are copied to an array before Clear so they
    ''' can still be reached after the collection is emptied. When there are no tiles, the array is
    ''' empty and the loop does not run.
    ''' </summary>
    Private Sub LiberarTiles()
        Dim viejos(TblContornosPrincipal.Controls.Count - 1) As Control
        TblContornosPrincipal.Controls.CopyTo(viejos, 0)
        TblContornosPrincipal.Controls.Clear()
        For Each viejo As Control In viejos
            For Each hijo As Control In viejo.Controls
                Dim pic As PictureBox = TryCast(hijo, PictureBox)
                ' Only direct children of each tile are checked. Disposing the image releases the
                ' file that Image.FromFile keeps open.
                If pic IsNot Nothing AndAlso pic.Image IsNot Nothing Then
                    Dim img As Image = pic.Image
                    ' The image is detached before it is disposed, so the PictureBox never refers
                    ' to a disposed image.
                    pic.Image = Nothing
                    img.Dispose()
                End If
            Next
            viejo.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Builds one tile with the picture in the left quarter and the title in the right three
    ''' quarters. The Tag joins code, Depart, title and image path with "|", the format that
    ''' ItemContorno_Click passes on and the loaders split. A "|" inside a title would shift the
    ''' later parts, but the code comes first and is unaffected.
    ''' </summary>
    Private Function CrearItemInterno(datos As DatosItemsLocal) As TableLayoutPanel
        Dim itemInterno As New TableLayoutPanel()
        itemInterno.Dock = DockStyle.Fill
        ' FixedSize stops the tile from adding cells, so adding a control beyond its 2×1 layout
        ' fails instead of growing the tile.
        itemInterno.GrowStyle = TableLayoutPanelGrowStyle.FixedSize

        itemInterno.ColumnCount = 2
        itemInterno.RowCount = 1
        itemInterno.BorderStyle = BorderStyle.FixedSingle
        itemInterno.Margin = New Padding(5)
        itemInterno.BackColor = Color.FromArgb(245, 245, 245)

        itemInterno.ColumnStyles.Clear()
        itemInterno.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25.0F))
        itemInterno.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 75.0F))
        itemInterno.RowStyles.Clear()
        itemInterno.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0F))

        itemInterno.Tag = datos.Codigo & "|" & datos.Depart & "|" & datos.Titulo & "|" & datos.RutaImagen

        ' The same handler is attached to the tile, its picture and its label, so a click anywhere
        ' on the tile selects it.
        AddHandler itemInterno.Click, AddressOf ItemContorno_Click

        Dim picImagen As New PictureBox()
        picImagen.Dock = DockStyle.Fill
        picImagen.SizeMode = PictureBoxSizeMode.Zoom

        Dim isFile As Boolean = False
        ' The file is checked for existence first, so a missing image takes the gray path without
        ' an exception. A file that exists but cannot be read still ends up with the gray
        ' background in the Catch.
        If My.Computer.FileSystem.FileExists(datos.RutaImagen) Then
            isFile = True
        End If

        Try
            If isFile Then
                picImagen.Image = Image.FromFile(datos.RutaImagen)
            Else
                ' The literal path "RIMdepartx" maps to the embedded departx resource instead of a
                ' file. Any other path without a file gets a gray box.
                If datos.RutaImagen = "RIMdepartx" Then
                    picImagen.Image = My.Resources.departx
                Else
                    picImagen.BackColor = Color.Gray
                End If
            End If
        Catch ex As Exception
            picImagen.BackColor = Color.Gray
        End Try

        AddHandler picImagen.Click, AddressOf ItemContorno_Click

        Dim lblTitulo As New Label()
        lblTitulo.Text = datos.Titulo
        lblTitulo.Dock = DockStyle.Fill
        lblTitulo.TextAlign = ContentAlignment.MiddleLeft

        Dim DefaultFontSize As Single = 10.0F
        ' The title font is size 11, keeping the label's default family and style.
        lblTitulo.Font = New Font(lblTitulo.Font.FontFamily, 11, lblTitulo.Font.Style)

        lblTitulo.Padding = New Padding(5, 0, 0, 0)
        lblTitulo.BackColor = itemInterno.BackColor

        AddHandler lblTitulo.Click, AddressOf ItemContorno_Click

        itemInterno.Controls.Add(picImagen, 0, 0)
        itemInterno.Controls.Add(lblTitulo, 1, 0)

        Return itemInterno
    End Function

    ''' <summary>
    ''' Walks up from the clicked control to the first TableLayoutPanel that has a Tag. That panel
    ''' is the tile itself whether the picture, the label or the tile was clicked, and its Tag is
    ''' passed to AccionesAqui. If no such panel is found, the click is ignored.
    ''' </summary>
    Private Sub ItemContorno_Click(sender As Object, e As EventArgs)
        Dim datosTag As String = ""
        Dim controlEnviado As Control = CType(sender, Control)
        Dim contenedor As TableLayoutPanel = Nothing

        While controlEnviado IsNot Nothing
            If TypeOf controlEnviado Is TableLayoutPanel AndAlso controlEnviado.Tag IsNot Nothing Then
                contenedor = CType(controlEnviado, TableLayoutPanel)
                Exit While
            End If
            controlEnviado = controlEnviado.Parent
        End While

        If contenedor IsNot Nothing Then
            datosTag = CStr(contenedor.Tag)
            AccionesAqui(datosTag)
        End If
    End Sub

    ''' <summary>
    ''' Decrements the quantity but never below 1; a non-numeric entry is first reset to 1. The
    ''' click is ignored when no product is shown. txtcant.Text -= 1 converts the text to a number
    ''' and back.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles btnleft.Click
        If lblFind.Text = "" Then : Exit Sub : End If
        If Not IsNumeric(txtcant.Text) Then
            txtcant.Text = 1
        End If
        If Val(txtcant.Text) > 1 Then
            txtcant.Text -= 1
        End If
    End Sub

    ''' <summary>
    ''' Increments the quantity up to 1000: at 999 it becomes 1000, and at 1000 it stays.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles btnright.Click
        If lblFind.Text = "" Then : Exit Sub : End If
        If Not IsNumeric(txtcant.Text) Then
            txtcant.Text = 1
        End If

        If Val(txtcant.Text) < 1000 Then
            txtcant.Text += 1
        End If
    End Sub

    ''' <summary>
    ''' Sends the chosen quantity to the host, runs the host's add step, then clears the selection.
    ''' A negative quantity becomes 1, and a quantity of 0 adds nothing and keeps the selection.
    ''' </summary>
    Private Sub btnadd_Click(sender As Object, e As EventArgs) Handles btnadd.Click
        If lblFind.Text = "" Then : Exit Sub : End If
        If Val(txtcant.Text) < 0 Then
            txtcant.Text = 1
        End If
        If Val(txtcant.Text) = 0 Then : Exit Sub : End If
        Dim cantAgr = CDbl(txtcant.Text)
        If GlobalUbica = 0 Then
            ' The quantity is written into the host's own txtcant, where the host's add routine
            ' then reads it.
            ventas.txtcant.Text = cantAgr
            ventas.ProMaked(True)
            Threading.Thread.Sleep(50)
        ElseIf GlobalUbica = 1 Then
            AutoPagoPedido.txtcant.Text = cantAgr
            AutoPagoPedido.EjecutarTxtSearckProcess(True)
            Threading.Thread.Sleep(50)
        End If
        ' Resetting the quantity, locking the buttons and clearing lblFind means a new tile must
        ' be selected before the next add. The product grid stays as it is.
        txtcant.Text = 1
        LockCtrls(False)
        lblFind.Text = ""
    End Sub

    ''' <summary>
    ''' Each of the four labels selects a category kind and reloads the grid for it, which also puts
    ''' the grid back in category mode.
    ''' </summary>
    Private Sub Lbldep1_Click(sender As Object, e As EventArgs) Handles lbldep1.Click
        dondeEstoyAhorita = 0
        ImplementaCha()
    End Sub

    Private Sub lblCountIn_Click(sender As Object, e As EventArgs) Handles lbldep2.Click
        dondeEstoyAhorita = 1
        ImplementaCha()
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
        dondeEstoyAhorita = 2
        ImplementaCha()
    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click
        dondeEstoyAhorita = 3
        ImplementaCha()
    End Sub

    ''' <summary>
    ''' Same mapping as the Select Case in AccionesAqui: 0 departments, 1 sub-departments, 2
    ''' classifications, 3 brands.
    ''' </summary>
    Sub ImplementaCha()
        Select Case dondeEstoyAhorita
            Case 0
                CargarDepartamentos()
            Case 1
                CargarSubDepartamentos()
            Case 2
                CargarClasifica()
            Case 3
                CargarMarcas()
        End Select
    End Sub
    ''' <summary>
    ''' The add and quantity buttons are usable only while a product that was found is shown.
    ''' </summary>
    Sub LockCtrls(truep As Boolean)
        btnadd.Enabled = truep
        btnleft.Enabled = truep
        btnright.Enabled = truep
    End Sub

    ''' <summary>
    ''' Every time the form loads, it starts on the department list with no product shown.
    ''' </summary>
    Private Sub BuscaFacil_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblFind.BackColor = MyColorDordaBex
        lblFind.Text = ""
        dondeEstoyAhorita = 0
        ImplementaCha()
    End Sub

    ''' <summary>
    ''' Disposing right after Close releases the form together with its tiles and their controls.
    ''' </summary>
    Private Sub btnexit_Click(sender As Object, e As EventArgs) Handles btnexit.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
