''' <summary>
''' Tracks product stock in a MySQL database as units move between a general count, ten numbered
''' locations, and the committed, reserved, in-production, sold and adjusted totals. It applies the
''' same moves to combo components, lots, size/colour rows and branch transfers. Most methods build
''' an UPDATE or INSERT string and pass it to CrearVarios, and most Integer results use 1 for done,
''' 2 for not enough stock and 3 for failure. Set_RellenarExistenciasLocales and
''' Set_RellenarExistenciasRemotas load one product into the private fields below, and callers read
''' those fields straight after, so any nested call that reloads them changes what the caller sees.
''' Many movements end by writing a Moveproducts history row.
''' </summary>
Public Class Stock
    ''' <summary>
    ''' Cache of the last product loaded: Lexist holds pexiste and Ldep1 through Ldep10 hold
    ''' pdeposito1 through pdeposito10, each already passed through My_Formati. Get_ExisteProducts,
    ''' Get_ExisteCombos, Get_ExistenceTotal, Set_Apartar and Set_Combo_Apartar compare or add these
    ''' values, and the history writers sum them. The values mean something only right after a load
    ''' that returned True.
    ''' </summary>
    Dim Lexist As Double
    Dim Ldep1 As Double
    Dim Ldep2 As Double
    Dim Ldep3 As Double
    Dim Ldep4 As Double
    Dim Ldep5 As Double
    Dim Ldep6 As Double
    Dim Ldep7 As Double
    Dim Ldep8 As Double
    Dim Ldep9 As Double
    Dim Ldep10 As Double
    ''' <summary>
    ''' Lcomprmtd, Lapart and Lprduc hold pcomprometido, papartado and pproduce. The history writers
    ''' add them to the location counts to get mexistefinal, so moving units between one of these
    ''' columns and a location leaves that closing figure unchanged.
    ''' </summary>
    Dim Lcomprmtd As Double
    Dim Lapart As Double
    Dim Lprduc As Double
    ''' <summary>
    ''' Integer copy of pmoneydif, taken with Val so that non-numeric text becomes 0. All three
    ''' history writers put it unchanged into the mmoney column, including service rows, which get
    ''' whatever product was loaded last.
    ''' </summary>
    Dim Lvmoney As Integer

    ''' <summary>
    ''' Loads the row whose pcode equals laidenti into the cache fields and returns True only when a
    ''' row was found. It returns False when the connection fails, when no row matches, or when any
    ''' exception is raised while filling or converting. It works through the shared CoN, MyCommand,
    ''' MyAdapter and MyData objects, so callers copy anything they need out of MyData before
    ''' calling it, as the DataGridView-based combo methods do.
    ''' </summary>
    Private Function Set_RellenarExistenciasLocales(ByVal laidenti As String) As Boolean

        ' On a connection failure this returns before the fields are zeroed, so they still hold
        ' the previous product's values; the stock checks in this class read them only after a
        ' True result.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return False
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim aPartacad As String = ""
        Dim existe As Boolean
        Dim willpartacad As Boolean = True
        '-----------------------traigo las existencias y demas-----------------
        aPartacad = ",papartado"


        ' aPartacad is always ",papartado" by this point, so the column list is fixed. The reads
        ' by name further down need every listed column to come back; a missing one raises an
        ' exception that ends in False.
        MyCommand.CommandText = "select pmedida,pexiste,pdeposito1,pdeposito2,pdeposito3,pdeposito4,pdeposito5,pdeposito6,pdeposito7,pdeposito8,pdeposito9,pdeposito10,pcomprometido" & aPartacad & ",pproduce,pmoneydif FROM productos where pcode='" & laidenti & "'"

        MyAdapter.SelectCommand = MyCommand
        ' Everything is reset to 0 before the query, so a product with no matching row, or a
        ' failed fill, leaves all cache fields at 0 rather than at the previous product's values.
        Lexist = 0 : Ldep1 = 0 : Ldep2 = 0 : Ldep3 = 0 : Ldep4 = 0 : Ldep5 = 0 : Ldep6 = 0 : Ldep7 = 0 : Ldep8 = 0 : Ldep9 = 0 : Ldep10 = 0 : Lcomprmtd = 0 : Lapart = 0 : Lprduc = 0 : Lvmoney = 0
        existe = False
        Try
            MyAdapter.Fill(MyData)
            ' Only the first row is read; if more than one row shares the pcode, the others are
            ' ignored.
            If MyData.Rows.Count > 0 Then
                Dim elUnits As String = MyData.Rows(0).Item("pmedida").ToString
                ' Each quantity goes through My_Formati with the value DevFormatoUnidadINT returns
                ' for the row's pmedida. GET_ExistenceInUbicaTry uses the same pair, so both paths
                ' format a product's counts identically.
                Lexist = My_Formati(MyData.Rows(0).Item("pexiste").ToString, DevFormatoUnidadINT(elUnits), 0)
                Ldep1 = My_Formati(MyData.Rows(0).Item("pdeposito1").ToString, DevFormatoUnidadINT(elUnits), 0)
                Ldep2 = My_Formati(MyData.Rows(0).Item("pdeposito2").ToString, DevFormatoUnidadINT(elUnits), 0)
                Ldep3 = My_Formati(MyData.Rows(0).Item("pdeposito3").ToString, DevFormatoUnidadINT(elUnits), 0)
                Ldep4 = My_Formati(MyData.Rows(0).Item("pdeposito4").ToString, DevFormatoUnidadINT(elUnits), 0)
                Ldep5 = My_Formati(MyData.Rows(0).Item("pdeposito5").ToString, DevFormatoUnidadINT(elUnits), 0)
                Ldep6 = My_Formati(MyData.Rows(0).Item("pdeposito6").ToString, DevFormatoUnidadINT(elUnits), 0)
                Ldep7 = My_Formati(MyData.Rows(0).Item("pdeposito7").ToString, DevFormatoUnidadINT(elUnits), 0)
                Ldep8 = My_Formati(MyData.Rows(0).Item("pdeposito8").ToString, DevFormatoUnidadINT(elUnits), 0)
                Ldep9 = My_Formati(MyData.Rows(0).Item("pdeposito9").ToString, DevFormatoUnidadINT(elUnits), 0)
                Ldep10 = My_Formati(MyData.Rows(0).Item("pdeposito10").ToString, DevFormatoUnidadINT(elUnits), 0)
                Lcomprmtd = My_Formati(MyData.Rows(0).Item("pcomprometido").ToString, DevFormatoUnidadINT(elUnits), 0)
                willpartacad = True
                Lapart = My_Formati(MyData.Rows(0).Item("papartado").ToString, DevFormatoUnidadINT(elUnits), 0)
                Lprduc = My_Formati(MyData.Rows(0).Item("pproduce").ToString, DevFormatoUnidadINT(elUnits), 0)
                ' pmoneydif goes through Val rather than My_Formati, so text that starts with a
                ' number keeps that number and anything else becomes 0. Assigning the Double to
                ' the Integer field rounds it.
                Lvmoney = Val(MyData.Rows(0).Item("pmoneydif").ToString)
                existe = True
            End If
            ' The connection is closed on both the found and not-found paths before returning, so
            ' callers can open it again straight away with their own ConectaLe call.
            CN_Close(CoN)
            Return existe
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns one product's quantity at one place. nubica 0 or less reads pexiste, and any
    ''' positive value reads the column named pdeposito followed by that number, so nubica 7 reads
    ''' pdeposito7. A missing product, a failed connection and an exception all give 0, so a 0
    ''' result cannot tell an empty location from a failed lookup. It leaves the cache fields
    ''' untouched.
    ''' </summary>
    Friend Function GET_ExistenceInUbicaTry(ByVal laidenti As String, ByVal nubica As Short) As Double

        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return 0
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim existi As String = "pexiste"
        If nubica > 0 Then
            existi = "pdeposito" & nubica
        End If
        ' Only the selected column and pmedida are fetched. The column name comes from existi, so
        ' the later read by name uses the same text that was put into the query.
        MyCommand.CommandText = "select " & existi & ",pmedida FROM productos where pcode='" & laidenti & "'"

        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim leval As Double = 0
            ' With no matching row, leval stays 0, and the method still closes the connection and
            ' returns normally.
            If MyData.Rows.Count > 0 Then
                Dim elUin As String = MyData.Rows(0).Item("pmedida").ToString
                leval = My_Formati(MyData.Rows(0).Item(existi).ToString, DevFormatoUnidadINT(elUin), 0)
            End If
            CN_Close(CoN)
            Return leval
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Returns 1 when the cached count at MSitio covers Lacantidad, 2 when Lacantidad is larger,
    ''' and 3 when the product cannot be loaded. "D1" through "D10" pick a location; any other text,
    ''' including "EX", compares against the general count. Equal amounts pass: with Ldep2 at 5 and
    ''' MSitio "D2", asking for 5 gives 1 and asking for 5.5 gives 2.
    ''' </summary>
    Friend Function Get_ExisteProducts(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal MSitio As String) As Integer
        Dim Lexiste As Short = 1
        If Set_RellenarExistenciasLocales(laIdenti) Then
            If MSitio = "D1" Then
                If Lacantidad > Ldep1 Then
                    Lexiste = 2
                End If
            ElseIf MSitio = "D2" Then
                If Lacantidad > Ldep2 Then
                    Lexiste = 2
                End If
            ElseIf MSitio = "D3" Then
                If Lacantidad > Ldep3 Then
                    Lexiste = 2
                End If
            ElseIf MSitio = "D4" Then
                If Lacantidad > Ldep4 Then
                    Lexiste = 2
                End If
            ElseIf MSitio = "D5" Then
                If Lacantidad > Ldep5 Then
                    Lexiste = 2
                End If
            ElseIf MSitio = "D6" Then
                If Lacantidad > Ldep6 Then
                    Lexiste = 2
                End If
            ElseIf MSitio = "D7" Then
                If Lacantidad > Ldep7 Then
                    Lexiste = 2
                End If
            ElseIf MSitio = "D8" Then
                If Lacantidad > Ldep8 Then
                    Lexiste = 2
                End If
            ElseIf MSitio = "D9" Then
                If Lacantidad > Ldep9 Then
                    Lexiste = 2
                End If
            ElseIf MSitio = "D10" Then
                If Lacantidad > Ldep10 Then
                    Lexiste = 2
                End If
            Else
                If Lacantidad > Lexist Then
                    Lexiste = 2
                End If
            End If
        Else
            Lexiste = 3
        End If
        Return Lexiste
    End Function
    ''' <summary>
    ''' Checks whether each component of combo laIdenti has enough stock at mSitio for Lacantidad
    ''' combos. Components are read from combosS into a scratch DataGridView. Each component's need
    ''' is its cporc1 times Lacantidad, compared against that component's freshly loaded cache. It
    ''' returns 3 on connection or query failure or when a component row cannot be loaded, 1 when
    ''' all are covered, and 2 when all loaded but at least one is short.
    ''' </summary>
    Friend Function Get_ExisteCombos(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal mSitio As String) As Integer

        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return 3
        End If

        ' The DataGridView is never shown. It serves as an in-memory table whose cells are read
        ' back by index: column 0 holds cporc1, column 1 the component code and column 4 the
        ' pdepaid text.
        Dim dtgCombos As New DataGridView
        dtgCombos.AllowUserToAddRows = False
        dtgCombos.Columns.Clear()
        dtgCombos.Rows.Clear()

        dtgCombos.Columns.Add(0, "Cantidad")
        dtgCombos.Columns.Add(1, "Codigo")
        dtgCombos.Columns.Add(2, "Costo")
        dtgCombos.Columns.Add(3, "s total")
        dtgCombos.Columns.Add(4, "Tipo")


        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select ccode2,ccosto,cventa1,cporc1,pdepaid FROM combosS where ccode1='" & laIdenti & "' order by ccode2 asc"
        Try

            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            dtgCombos.Rows.Clear()
            Dim llc As Boolean = True
            If MyData.Rows.Count > 0 Then
                For i As Integer = 0 To MyData.Rows.Count - 1 Step 1
                    ' These assignments convert the cell text to Double implicitly using the
                    ' current culture. A blank or non-numeric cporc1, ccosto or cventa1 throws,
                    ' and the Catch returns 3.
                    Dim CanP As Double = MyData.Rows(i).Item("cporc1").ToString
                    Dim elCosto As Double = MyData.Rows(i).Item("ccosto").ToString
                    Dim Precio As Double = MyData.Rows(i).Item("cventa1").ToString
                    dtgCombos.Rows.Add(CanP, MyData.Rows(i).Item("ccode2").ToString, elCosto, Precio, MyData.Rows(i).Item("pdepaid").ToString)
                Next
            End If
            ' The connection is closed here, before the stock loop; each
            ' Set_RellenarExistenciasLocales call below opens and closes it again through
            ' ConectaLe.
            CN_Close(CoN)

        Catch ex As Exception
            CN_Close(CoN)
            Return 3
        End Try

        Dim cantidadvar As Double = 0
        Dim toTalR As Integer = 0
        Dim sinStock As Integer = 0
        For i As Integer = 0 To dtgCombos.RowCount - 1 Step 1
            ' Worked number: a component with cporc1 2.5, in a request for 4 combos, needs 10
            ' units at the chosen site.
            cantidadvar = dtgCombos.Item(0, i).Value * Lacantidad

            Dim newe As Integer = 1
            ' Loading a component replaces the cache, so the comparison below sees only that
            ' component's counts. A row that cannot be loaded sets newe to 3 and counts toward
            ' neither tally.
            If Set_RellenarExistenciasLocales(dtgCombos.Item(1, i).Value) Then


                ' Unlike Get_ExisteProducts, "EX" selects the general count explicitly. Any site
                ' code other than "EX" and "D1" to "D10" leaves newe at 1, so the component is
                ' treated as covered.
                If mSitio = "EX" Then
                    If cantidadvar > Lexist Then
                        newe = 2
                    End If
                ElseIf mSitio = "D1" Then
                    If cantidadvar > Ldep1 Then
                        newe = 2
                    End If
                ElseIf mSitio = "D2" Then
                    If cantidadvar > Ldep2 Then
                        newe = 2
                    End If
                ElseIf mSitio = "D3" Then
                    If cantidadvar > Ldep3 Then
                        newe = 2
                    End If
                ElseIf mSitio = "D4" Then
                    If cantidadvar > Ldep4 Then
                        newe = 2
                    End If
                ElseIf mSitio = "D5" Then
                    If cantidadvar > Ldep5 Then
                        newe = 2
                    End If
                ElseIf mSitio = "D6" Then
                    If cantidadvar > Ldep6 Then
                        newe = 2
                    End If
                ElseIf mSitio = "D7" Then
                    If cantidadvar > Ldep7 Then
                        newe = 2
                    End If
                ElseIf mSitio = "D8" Then
                    If cantidadvar > Ldep8 Then
                        newe = 2
                    End If
                ElseIf mSitio = "D9" Then
                    If cantidadvar > Ldep9 Then
                        newe = 2
                    End If
                ElseIf mSitio = "D10" Then
                    If cantidadvar > Ldep10 Then
                        newe = 2
                    End If
                End If
            Else
                newe = 3
            End If

            If newe = 1 Then
                toTalR += 1
            ElseIf newe = 2 Then
                sinStock += 1
            End If
        Next

        ' Example with three components: two covered and one short give toTalR 2 and sinStock 1,
        ' whose sum equals RowCount, so the result is 2. If one of the three failed to load, the
        ' sum is 2 and the result is 3. A combo with no component rows has RowCount 0, which
        ' equals toTalR 0, so it returns 1.
        If toTalR = dtgCombos.RowCount Then
            Return 1
        ElseIf toTalR + sinStock = dtgCombos.RowCount Then
            Return 2
        Else
            Return 3
        End If

    End Function
    ''' <summary>
    ''' Adds the general count and all ten locations of the freshly loaded product; committed,
    ''' reserved and in-production amounts are left out. A product that cannot be loaded gives 0.
    ''' Example: pexiste 4, pdeposito1 3 and the rest 0 returns 7.
    ''' </summary>
    Friend Function Get_ExistenceTotal(ByVal laIdenti As String) As Double
        Dim TotalExist As Double = 0
        If Set_RellenarExistenciasLocales(laIdenti) Then
            TotalExist = Lexist + Ldep1 + Ldep2 + Ldep3 + Ldep4 + Ldep5 + Ldep6 + Ldep7 + Ldep8 + Ldep9 + Ldep10
        End If
        Return TotalExist

    End Function
    ''' <summary>
    ''' Returns 1 when a servicios row has scode equal to laIdenti, and 0 otherwise, including when
    ''' the connection or query fails. HistoricoMovimientosServicioDiarioLocaL uses this as its
    ''' gate.
    ''' </summary>
    Friend Function Get_ExisteServicio(ByVal laIdenti As String) As Integer

        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return 0
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select scode FROM servicios where scode='" & laIdenti & "'"

        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                CN_Close(CoN)
                Return 1
            End If
            CN_Close(CoN)
            Return 0
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Returns True when lotes holds at least one row for product bfind and, if other is not empty,
    ''' for lot label other as well; with other empty, any lot of the product counts. A connection
    ''' or query failure also gives False, which SET_Add_lotes reads as no such lot and answers with
    ''' an INSERT.
    ''' </summary>
    Friend Function Get_SearchLote(ByVal bfind As String, ByVal other As String) As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return False
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim dbltxt As String = ""
        If other <> "" Then
            dbltxt = " and lpcombo='" & other & "'"
        End If
        ' Only whether a row exists matters; lexiste is selected but its value is never read.
        Dim sinPcode = "select lexiste from Lotes where lpcode='" & bfind & "'" & dbltxt
        MyCommand.CommandText = sinPcode
        Try

            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim Lexiste As Boolean = False
            If MyData.Rows.Count > 0 Then
                Lexiste = True
            End If
            CN_Close(CoN)
            Return Lexiste
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Sums one quantity column over each lotes row that matches bfind and, when other is not
    ''' empty, the lot label. nubica 1 to 10 picks lexiste1 to lexiste10; 0 or any other value sums
    ''' lexiste. Example: two lots holding 4 and 6 in lexiste3, with nubica 3 and other empty,
    ''' return 10. Any failure returns 0.
    ''' </summary>
    Friend Function GET_TotalExisteLotes(ByVal bfind As String, ByVal other As String, ByVal nubica As Short) As Double

        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return 0
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim dbltxt As String = ""
        If other <> "" Then
            dbltxt = " and lpcombo='" & other & "'"
        End If
        Dim sexist As String = "lexiste"
        If nubica = 1 Then
            sexist = "lexiste1"
        ElseIf nubica = 2 Then
            sexist = "lexiste2"
        ElseIf nubica = 3 Then
            sexist = "lexiste3"
        ElseIf nubica = 4 Then
            sexist = "lexiste4"
        ElseIf nubica = 5 Then
            sexist = "lexiste5"
        ElseIf nubica = 6 Then
            sexist = "lexiste6"
        ElseIf nubica = 7 Then
            sexist = "lexiste7"
        ElseIf nubica = 8 Then
            sexist = "lexiste8"
        ElseIf nubica = 9 Then
            sexist = "lexiste9"
        ElseIf nubica = 10 Then
            sexist = "lexiste10"
        End If

        Dim sinPcode As String = "select " & sexist & " from Lotes where lpcode='" & bfind & "'" & dbltxt & ""
        MyCommand.CommandText = sinPcode
        Try

            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            Dim totalExit As Double = 0
            If MyData.Rows.Count > 0 Then
                Dim eLexis As Double = 0
                For i As Integer = 0 To MyData.Rows.Count - 1 Step 1
                    ' The cell is converted from its text form. A NULL cell gives an empty string,
                    ' the conversion throws, and the whole method returns 0 instead of a partial
                    ' sum.
                    eLexis = MyData.Rows(i).Item(sexist).ToString
                    totalExit += eLexis
                Next
            End If
            CN_Close(CoN)
            Return totalExit

        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Adds quanty to one quantity column of a lot, inserting the lot row the first time and
    ''' incrementing it afterwards. The label is upper-cased and cut to 20 characters before the
    ''' lookup, so the search, INSERT and UPDATE all use the same lpcombo value. The expiry date is
    ''' written only on INSERT, so an existing lot keeps its lpvence. lpprecio is set on either path
    ''' only when Cambiaprecio is True.
    ''' </summary>
    Friend Function SET_Add_lotes(ByVal bfind As String, ByVal other As String, ByVal fechvence As String, ByVal quanty As Double, ByVal Cambiaprecio As Boolean, ByVal PrecioLote As Double, ByVal nubica As Short) As Boolean

        Dim sexist As String = "lexiste"
        Dim seleX As Double = 0
        Dim sele1 As Double = 0
        Dim sele2 As Double = 0
        Dim sele3 As Double = 0
        Dim sele4 As Double = 0
        Dim sele5 As Double = 0
        Dim sele6 As Double = 0
        Dim sele7 As Double = 0
        Dim sele8 As Double = 0
        Dim sele9 As Double = 0
        Dim sele10 As Double = 0
        ' Exactly one of the eleven sele values receives quanty and the rest stay 0, so a new row
        ' starts with stock in a single column. Example: nubica 4 sets sexist to lexiste4 and
        ' sele4 to quanty; 0 or any value outside 1 to 10 uses lexiste and seleX.
        If nubica = 1 Then
            sexist = "lexiste1" : sele1 = quanty
        ElseIf nubica = 2 Then
            sexist = "lexiste2" : sele2 = quanty
        ElseIf nubica = 3 Then
            sexist = "lexiste3" : sele3 = quanty
        ElseIf nubica = 4 Then
            sexist = "lexiste4" : sele4 = quanty
        ElseIf nubica = 5 Then
            sexist = "lexiste5" : sele5 = quanty
        ElseIf nubica = 6 Then
            sexist = "lexiste6" : sele6 = quanty
        ElseIf nubica = 7 Then
            sexist = "lexiste7" : sele7 = quanty
        ElseIf nubica = 8 Then
            sexist = "lexiste8" : sele8 = quanty
        ElseIf nubica = 9 Then
            sexist = "lexiste9" : sele9 = quanty
        ElseIf nubica = 10 Then
            sexist = "lexiste10" : sele10 = quanty
        Else
            sexist = "lexiste" : seleX = quanty
        End If

        '------------------------debo modificar el estado de las unidades------------------- solo etiqueta
        other = Left(other.ToUpper, 20)
        ' This lookup decides between INSERT and UPDATE. Get_SearchLote also returns False on
        ' errors, so a failed lookup leads to an INSERT attempt rather than an UPDATE.
        If Get_SearchLote(bfind, other) = False Then
            Dim cambold As String = ""
            Dim cambnew As String = ""
            If Cambiaprecio Then
                cambold = ",lpprecio"
                cambnew = "," & PrepararMontosDBLparaDB(PrecioLote)
            End If

            ' The INSERT lists lpprecio only when cambold and cambnew are filled, which keeps the
            ' column and value counts equal. The expiry date passes through FechaFormatedYMD and
            ' is cut to 10 characters.
            If CrearVarios("INSERT INTO lotes (lpcode,lpcombo,lpvence,lexiste,lexiste1,lexiste2,lexiste3,lexiste4,lexiste5,lexiste6,lexiste7,lexiste8,lexiste9,lexiste10" & cambold & ") VALUES('" & bfind & "','" & Left(other.ToUpper, 20) & "','" & Left(FechaFormatedYMD(fechvence), 10) & "'," & PrepararMontosDBLparaDB(seleX) & "," & PrepararMontosDBLparaDB(sele1) & "," & PrepararMontosDBLparaDB(sele2) & "," & PrepararMontosDBLparaDB(sele3) & "," & PrepararMontosDBLparaDB(sele4) & "," & PrepararMontosDBLparaDB(sele5) & "," & PrepararMontosDBLparaDB(sele6) & "," & PrepararMontosDBLparaDB(sele7) & "," & PrepararMontosDBLparaDB(sele8) & "," & PrepararMontosDBLparaDB(sele9) & "," & PrepararMontosDBLparaDB(sele10) & cambnew & ")", 0) Then
                Return True
            Else
                Return False
            End If
        Else
            Dim cambnew As String = ""
            If Cambiaprecio Then
                cambnew = ",lpprecio=" & PrepararMontosDBLparaDB(PrecioLote)
            End If
            ' The increment is applied in SQL to the stored value, so no earlier read of the lot's
            ' count is needed. Replace turns the Double into text and swaps any comma for a dot,
            ' so SQL can read the number when the current culture uses a decimal comma.
            If CrearVarios("UPDATE lotes SET " & sexist & "=" & sexist & "+" & Replace(quanty, ",", ".") & cambnew & " WHERE lpcode='" & bfind & "' and lpcombo='" & other & "'", 0) Then
                Return True
            Else
                Return False
            End If
        End If

    End Function

    ''' <summary>
    ''' Subtracts quanty from one quantity column of an existing lot, chosen from nubica as in
    ''' SET_Add_lotes. The subtraction happens in SQL without comparing against the stored amount.
    ''' The label other is used as given, not upper-cased or cut, so it has to match the stored
    ''' lpcombo exactly. When the lot is not found, no Return runs and the function yields the
    ''' Boolean default, False.
    ''' </summary>
    Friend Function SET_Remover_lote(ByVal bfind As String, ByVal other As String, ByVal quanty As Double, ByVal nubica As Integer) As Boolean

        If Get_SearchLote(bfind, other) Then
            Dim sexist As String = "lexiste"
            If nubica = 1 Then
                sexist = "lexiste1"
            ElseIf nubica = 2 Then
                sexist = "lexiste2"
            ElseIf nubica = 3 Then
                sexist = "lexiste3"
            ElseIf nubica = 4 Then
                sexist = "lexiste4"
            ElseIf nubica = 5 Then
                sexist = "lexiste5"
            ElseIf nubica = 6 Then
                sexist = "lexiste6"
            ElseIf nubica = 7 Then
                sexist = "lexiste7"
            ElseIf nubica = 8 Then
                sexist = "lexiste8"
            ElseIf nubica = 9 Then
                sexist = "lexiste9"
            ElseIf nubica = 10 Then
                sexist = "lexiste10"
            Else
                sexist = "lexiste"
            End If
            If CrearVarios("UPDATE lotes SET " & sexist & "=" & sexist & "-" & PrepararMontosDBLparaDB(quanty) & " WHERE lpcode='" & bfind & "' and lpcombo='" & other & "'", 0) Then
                Return True
            Else
                Return False
            End If
        End If
    End Function
    ''' <summary>
    ''' Spreads one lot's received quantity over the general count and up to ten locations. It calls
    ''' SET_Add_lotes once per positive amount, with that amount times qtyEmpaque. The first
    ''' successful call may create the lot row, and later calls then find it and increment it; each
    ''' call sets lpprecio to PrecioLote. Returns True if at least one call succeeded. Example:
    ''' exlocal 2 and dep3 1, with qtyEmpaque 12, add 24 to lexiste and 12 to lexiste3.
    ''' </summary>
    Friend Function Set_AddIrrlevantLotes(ByVal laIdenti As String, ByVal nLote As String, ByVal Nfecha As String, ByVal qtyEmpaque As Double, ByVal PrecioLote As Double, ByVal exlocal As Double, ByVal dep1 As Double, ByVal dep2 As Double, ByVal dep3 As Double, ByVal dep4 As Double, ByVal dep5 As Double, ByVal dep6 As Double, ByVal dep7 As Double, ByVal dep8 As Double, ByVal dep9 As Double, ByVal dep10 As Double) As Boolean

        ' At least one of lot label and expiry date must be non-empty; with both empty, nothing is
        ' written.
        If nLote = "" And Nfecha = "" Then
            Return False
        End If
        Dim cantos As Double
        ' A pack size of 0 is treated as 1, so a positive amount never multiplies to zero.
        If qtyEmpaque = 0 Then qtyEmpaque = 1
        Dim todobien As Short = "0"

        If exlocal > 0 Then
            cantos = exlocal * qtyEmpaque
            If SET_Add_lotes(laIdenti, nLote, Nfecha, cantos, True, PrecioLote, 0) Then todobien += 1
        End If

        If dep1 > 0 Then
            cantos = dep1 * qtyEmpaque
            If SET_Add_lotes(laIdenti, nLote, Nfecha, cantos, True, PrecioLote, 1) Then todobien += 1
        End If
        If dep2 > 0 Then
            cantos = dep2 * qtyEmpaque
            If SET_Add_lotes(laIdenti, nLote, Nfecha, cantos, True, PrecioLote, 2) Then todobien += 1
        End If
        If dep3 > 0 Then
            cantos = dep3 * qtyEmpaque
            If SET_Add_lotes(laIdenti, nLote, Nfecha, cantos, True, PrecioLote, 3) Then todobien += 1
        End If
        If dep4 > 0 Then
            cantos = dep4 * qtyEmpaque
            If SET_Add_lotes(laIdenti, nLote, Nfecha, cantos, True, PrecioLote, 4) Then todobien += 1
        End If
        If dep5 > 0 Then
            cantos = dep5 * qtyEmpaque
            If SET_Add_lotes(laIdenti, nLote, Nfecha, cantos, True, PrecioLote, 5) Then todobien += 1
        End If
        If dep6 > 0 Then
            cantos = dep6 * qtyEmpaque
            If SET_Add_lotes(laIdenti, nLote, Nfecha, cantos, True, PrecioLote, 6) Then todobien += 1
        End If
        If dep7 > 0 Then
            cantos = dep7 * qtyEmpaque
            If SET_Add_lotes(laIdenti, nLote, Nfecha, cantos, True, PrecioLote, 7) Then todobien += 1
        End If
        If dep8 > 0 Then
            cantos = dep8 * qtyEmpaque
            If SET_Add_lotes(laIdenti, nLote, Nfecha, cantos, True, PrecioLote, 8) Then todobien += 1
        End If
        If dep9 > 0 Then
            cantos = dep9 * qtyEmpaque
            If SET_Add_lotes(laIdenti, nLote, Nfecha, cantos, True, PrecioLote, 9) Then todobien += 1
        End If
        If dep10 > 0 Then
            cantos = dep10 * qtyEmpaque
            If SET_Add_lotes(laIdenti, nLote, Nfecha, cantos, True, PrecioLote, 10) Then todobien += 1
        End If
        If todobien > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Mirror of Set_AddIrrlevantLotes that subtracts each positive amount times qtyEmpaque from
    ''' the matching lot column through SET_Remover_lote. nLote is passed on unchanged as the lot
    ''' label, so it must already be in the stored form. Returns True when at least one subtraction
    ''' succeeded; amounts of 0 or less are skipped.
    ''' </summary>
    Friend Function Set_RemoveIrrlevantLotes(ByVal laIdenti As String, ByVal nLote As String, ByVal Nfecha As String, ByVal qtyEmpaque As Double, ByVal PrecioLote As Double, ByVal exlocal As Double, ByVal dep1 As Double, ByVal dep2 As Double, ByVal dep3 As Double, ByVal dep4 As Double, ByVal dep5 As Double, ByVal dep6 As Double, ByVal dep7 As Double, ByVal dep8 As Double, ByVal dep9 As Double, ByVal dep10 As Double) As Boolean

        If nLote = "" And Nfecha = "" Then
            Return False
        End If
        Dim cantos As Double
        If qtyEmpaque = 0 Then qtyEmpaque = 1
        Dim todobien As Short = "0"

        If exlocal > 0 Then
            cantos = exlocal * qtyEmpaque
            If SET_Remover_lote(laIdenti, nLote, cantos, 0) Then todobien += 1
        End If

        If dep1 > 0 Then
            cantos = dep1 * qtyEmpaque
            If SET_Remover_lote(laIdenti, nLote, cantos, 1) Then todobien += 1
        End If
        If dep2 > 0 Then
            cantos = dep2 * qtyEmpaque
            If SET_Remover_lote(laIdenti, nLote, cantos, 2) Then todobien += 1
        End If
        If dep3 > 0 Then
            cantos = dep3 * qtyEmpaque
            If SET_Remover_lote(laIdenti, nLote, cantos, 3) Then todobien += 1
        End If
        If dep4 > 0 Then
            cantos = dep4 * qtyEmpaque
            If SET_Remover_lote(laIdenti, nLote, cantos, 4) Then todobien += 1
        End If
        If dep5 > 0 Then
            cantos = dep5 * qtyEmpaque
            If SET_Remover_lote(laIdenti, nLote, cantos, 5) Then todobien += 1
        End If
        If dep6 > 0 Then
            cantos = dep6 * qtyEmpaque
            If SET_Remover_lote(laIdenti, nLote, cantos, 6) Then todobien += 1
        End If
        If dep7 > 0 Then
            cantos = dep7 * qtyEmpaque
            If SET_Remover_lote(laIdenti, nLote, cantos, 7) Then todobien += 1
        End If
        If dep8 > 0 Then
            cantos = dep8 * qtyEmpaque
            If SET_Remover_lote(laIdenti, nLote, cantos, 8) Then todobien += 1
        End If
        If dep9 > 0 Then
            cantos = dep9 * qtyEmpaque
            If SET_Remover_lote(laIdenti, nLote, cantos, 9) Then todobien += 1
        End If
        If dep10 > 0 Then
            cantos = dep10 * qtyEmpaque
            If SET_Remover_lote(laIdenti, nLote, cantos, 10) Then todobien += 1
        End If
        If todobien > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns True when tycolorfull has a row for product bfind with the given size and colour.
    ''' When size and colour are both 0, the filter is dropped and any row of the product counts.
    ''' Any failure gives False, which SET_Add_TallaColor treats as a missing row.
    ''' </summary>
    Friend Function Get_SearchTallaColor(ByVal bfind As String, ByVal latalla As Integer, ByVal elcolor As Integer) As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return False
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN

        Dim tallaCOlr As String = " and tcftalla=" & latalla & " and tfccolor=" & elcolor & ""
        If elcolor = 0 And latalla = 0 Then
            tallaCOlr = ""
        End If
        Dim sinPcode = "select tfexiste from tycolorfull where tcfcod='" & bfind & "'" & tallaCOlr & ""
        MyCommand.CommandText = sinPcode
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            Dim Lexiste As Boolean = False
            If MyData.Rows.Count > 0 Then
                Lexiste = True
            End If
            CN_Close(CoN)
            Return Lexiste

        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Sums one quantity column of tycolorfull for product bfind. With solocuenta True, size and
    ''' colour are ignored and every row of the product is added; otherwise only rows with that size
    ''' and colour are added. nubica 1 to 10 picks tfexiste1 to tfexiste10, and anything else picks
    ''' tfexiste. As with the lot total, a NULL cell or any failure makes the result 0.
    ''' </summary>
    Friend Function GET_TotalExisteTallaColor(ByVal bfind As String, ByVal latalla As Integer, ByVal elcolor As Integer, ByVal solocuenta As Boolean, ByVal nubica As Short) As Double
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return 0
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN

        Dim tallaCOlr As String = ""
        If Not solocuenta Then
            tallaCOlr = " and tcftalla=" & latalla & " and tfccolor=" & elcolor & ""
        End If
        Dim sexist As String = "tfexiste"
        If nubica = 1 Then
            sexist = "tfexiste1"
        ElseIf nubica = 2 Then
            sexist = "tfexiste2"
        ElseIf nubica = 3 Then
            sexist = "tfexiste3"
        ElseIf nubica = 4 Then
            sexist = "tfexiste4"
        ElseIf nubica = 5 Then
            sexist = "tfexiste5"
        ElseIf nubica = 6 Then
            sexist = "tfexiste6"
        ElseIf nubica = 7 Then
            sexist = "tfexiste7"
        ElseIf nubica = 8 Then
            sexist = "tfexiste8"
        ElseIf nubica = 9 Then
            sexist = "tfexiste9"
        ElseIf nubica = 10 Then
            sexist = "tfexiste10"
        End If
        Dim sinPcode = "select " & sexist & " from tycolorfull where tcfcod='" & bfind & "'" & tallaCOlr & ""
        MyCommand.CommandText = sinPcode

        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            Dim totalExist As Double = 0
            If MyData.Rows.Count > 0 Then
                Dim eLexist As Double = 0
                For i As Integer = 0 To MyData.Rows.Count - 1 Step 1
                    eLexist = MyData.Rows(i).Item(sexist).ToString
                    totalExist += eLexist
                Next
            End If
            CN_Close(CoN)
            Return totalExist

        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' Adds stock to one size/colour row, inserting the row when it is missing. The quantity is
    ''' multiplied by the pack size only when that size is above 1, so sizes of 0, 1, or between 0
    ''' and 1 leave quanty unchanged; 3 packs of 6 become 18 units. A new row gets laprice in
    ''' tfprecio, while an existing row keeps its price.
    ''' </summary>
    Friend Function SET_Add_TallaColor(ByVal bfind As String, ByVal latalla As Integer, ByVal elcolor As Integer, ByVal quanty As Double, ByVal laprice As Double, ByVal Quantyempaque As Double, ByVal nubica As Short) As Boolean
        If Quantyempaque = 0 Then Quantyempaque = 1
        If Quantyempaque > 1 Then quanty = quanty * Quantyempaque
        Dim sexist As String = "tfexiste"
        Dim seleX As Double = 0
        Dim sele1 As Double = 0
        Dim sele2 As Double = 0
        Dim sele3 As Double = 0
        Dim sele4 As Double = 0
        Dim sele5 As Double = 0
        Dim sele6 As Double = 0
        Dim sele7 As Double = 0
        Dim sele8 As Double = 0
        Dim sele9 As Double = 0
        Dim sele10 As Double = 0
        ' Same single-column pattern as for lots: only the chosen sele value is non-zero. For
        ' nubica outside 1 to 10, sexist keeps its initial tfexiste and seleX gets the amount.
        If nubica = 1 Then
            sexist = "tfexiste1" : sele1 = quanty
        ElseIf nubica = 2 Then
            sexist = "tfexiste2" : sele2 = quanty
        ElseIf nubica = 3 Then
            sexist = "tfexiste3" : sele3 = quanty
        ElseIf nubica = 4 Then
            sexist = "tfexiste4" : sele4 = quanty
        ElseIf nubica = 5 Then
            sexist = "tfexiste5" : sele5 = quanty
        ElseIf nubica = 6 Then
            sexist = "tfexiste6" : sele6 = quanty
        ElseIf nubica = 7 Then
            sexist = "tfexiste7" : sele7 = quanty
        ElseIf nubica = 8 Then
            sexist = "tfexiste8" : sele8 = quanty
        ElseIf nubica = 9 Then
            sele9 = quanty : sexist = "tfexiste9"
        ElseIf nubica = 10 Then
            sexist = "tfexiste10" : sele10 = quanty
        Else
            seleX = quanty
        End If

        ' Get_SearchTallaColor drops its filter when size and colour are both 0;
        ' Set_AddIrrlevantTallaColor returns False before reaching this method in that case.
        If Get_SearchTallaColor(bfind, latalla, elcolor) = False Then
            If CrearVarios("INSERT INTO tycolorfull (tcfcod,tcftalla,tfccolor,tfexiste,tfexiste1,tfexiste2,tfexiste3,tfexiste4,tfexiste5,tfexiste6,tfexiste7,tfexiste8,tfexiste9,tfexiste10,tfprecio) values('" & bfind & "'," & latalla & "," & elcolor & "," & PrepararMontosDBLparaDB(seleX) & "," & PrepararMontosDBLparaDB(sele1) & "," & PrepararMontosDBLparaDB(sele2) & "," & PrepararMontosDBLparaDB(sele3) & "," & PrepararMontosDBLparaDB(sele4) & "," & PrepararMontosDBLparaDB(sele5) & "," & PrepararMontosDBLparaDB(sele6) & "," & PrepararMontosDBLparaDB(sele7) & "," & PrepararMontosDBLparaDB(sele8) & "," & PrepararMontosDBLparaDB(sele9) & "," & PrepararMontosDBLparaDB(sele10) & "," & Replace(laprice, ",", ".") & ")", 0) Then
                Return True
            Else
                Return False
            End If
        Else
            ' The UPDATE targets the exact size and colour pair, and Replace converts the amount
            ' so that a decimal comma becomes a dot.
            If CrearVarios("UPDATE tycolorfull SET " & sexist & "=" & sexist & "+" & Replace(quanty, ",", ".") & " where tcfcod='" & bfind & "' and tcftalla=" & latalla & " and tfccolor=" & elcolor & "", 0) Then

                Return True
            Else
                Return False
            End If
        End If
    End Function
    ''' <summary>
    ''' Subtracts quanty from one column of an existing size/colour row. Returns False when the row
    ''' is not found or the update fails. Unlike the add method, no pack multiplication happens
    ''' here; Set_RemoveIrrlevanTallaColor multiplies before calling.
    ''' </summary>
    Friend Function SET_Remove_TallaColor(ByVal bfind As String, ByVal latalla As Integer, ByVal elcolor As Integer, ByVal quanty As Double, ByVal nubica As Short) As Boolean

        If Get_SearchTallaColor(bfind, latalla, elcolor) Then
            Dim sexist As String = "tfexiste"
            If nubica = 1 Then
                sexist = "tfexiste1"
            ElseIf nubica = 2 Then
                sexist = "tfexiste2"
            ElseIf nubica = 3 Then
                sexist = "tfexiste3"
            ElseIf nubica = 4 Then
                sexist = "tfexiste4"
            ElseIf nubica = 5 Then
                sexist = "tfexiste5"
            ElseIf nubica = 6 Then
                sexist = "tfexiste6"
            ElseIf nubica = 7 Then
                sexist = "tfexiste7"
            ElseIf nubica = 8 Then
                sexist = "tfexiste8"
            ElseIf nubica = 9 Then
                sexist = "tfexiste9"
            ElseIf nubica = 10 Then
                sexist = "tfexiste10"
            End If

            If CrearVarios("UPDATE tycolorfull SET " & sexist & "=" & sexist & "-" & Replace(quanty, ",", ".") & " where tcfcod='" & bfind & "' and tcftalla=" & latalla & " and tfccolor=" & elcolor & "", 0) Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Adds per-location amounts to one size/colour row through SET_Add_TallaColor, one call per
    ''' positive amount. The raw amounts and qtyempaque are passed through, and the pack
    ''' multiplication happens inside SET_Add_TallaColor, so dep2 4 with qtyempaque 3 adds 12 to
    ''' tfexiste2. The first call may insert the row with laPrice, and the rest update it. Returns
    ''' True when at least one call succeeded.
    ''' </summary>
    Friend Function Set_AddIrrlevantTallaColor(ByVal laIdenti As String, ByVal laTalla As Integer, ByVal elColor As Integer, ByVal laPrice As Double, ByVal qtyempaque As Double, ByVal exlocal As Double, ByVal dep1 As Double, ByVal dep2 As Double, ByVal dep3 As Double, ByVal dep4 As Double, ByVal dep5 As Double, ByVal dep6 As Double, ByVal dep7 As Double, ByVal dep8 As Double, ByVal dep9 As Double, ByVal dep10 As Double) As Boolean

        ' With both values 0, the existence check in Get_SearchTallaColor would match any row of
        ' the product; this guard returns False first.
        If laTalla = 0 And elColor = 0 Then
            Return False
        End If
        Dim cantos As Double
        Dim todobien As Short = "0"

        If exlocal > 0 Then
            cantos = exlocal
            If SET_Add_TallaColor(laIdenti, laTalla, elColor, cantos, laPrice, qtyempaque, 0) Then todobien += 1
        End If
        If dep1 > 0 Then
            cantos = dep1
            If SET_Add_TallaColor(laIdenti, laTalla, elColor, cantos, laPrice, qtyempaque, 1) Then todobien += 1
        End If
        If dep2 > 0 Then
            cantos = dep2
            If SET_Add_TallaColor(laIdenti, laTalla, elColor, cantos, laPrice, qtyempaque, 2) Then todobien += 1
        End If
        If dep3 > 0 Then
            cantos = dep3
            If SET_Add_TallaColor(laIdenti, laTalla, elColor, cantos, laPrice, qtyempaque, 3) Then todobien += 1
        End If
        If dep4 > 0 Then
            cantos = dep4
            If SET_Add_TallaColor(laIdenti, laTalla, elColor, cantos, laPrice, qtyempaque, 4) Then todobien += 1
        End If
        If dep5 > 0 Then
            cantos = dep5
            If SET_Add_TallaColor(laIdenti, laTalla, elColor, cantos, laPrice, qtyempaque, 5) Then todobien += 1
        End If
        If dep6 > 0 Then
            cantos = dep6
            If SET_Add_TallaColor(laIdenti, laTalla, elColor, cantos, laPrice, qtyempaque, 6) Then todobien += 1
        End If
        If dep7 > 0 Then
            cantos = dep7
            If SET_Add_TallaColor(laIdenti, laTalla, elColor, cantos, laPrice, qtyempaque, 7) Then todobien += 1
        End If
        If dep8 > 0 Then
            cantos = dep8
            If SET_Add_TallaColor(laIdenti, laTalla, elColor, cantos, laPrice, qtyempaque, 8) Then todobien += 1
        End If
        If dep9 > 0 Then
            cantos = dep9
            If SET_Add_TallaColor(laIdenti, laTalla, elColor, cantos, laPrice, qtyempaque, 9) Then todobien += 1
        End If
        If dep10 > 0 Then
            cantos = dep10
            If SET_Add_TallaColor(laIdenti, laTalla, elColor, cantos, laPrice, qtyempaque, 10) Then todobien += 1
        End If
        If todobien > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Removes per-location amounts from one size/colour row. Here the caller multiplies by the
    ''' pack size, and any non-zero size applies, including sizes below 1: exlocal 4 with qtyEmpaque
    ''' 0.5 removes 2. A pack size of 0 becomes 1. Returns True when at least one removal succeeded.
    ''' </summary>
    Friend Function Set_RemoveIrrlevanTallaColor(ByVal laIdenti As String, ByVal laTalla As Integer, ByVal elColor As Integer, ByVal laPrice As Double, ByVal qtyEmpaque As Double, ByVal exlocal As Double, ByVal dep1 As Double, ByVal dep2 As Double, ByVal dep3 As Double, ByVal dep4 As Double, ByVal dep5 As Double, ByVal dep6 As Double, ByVal dep7 As Double, ByVal dep8 As Double, ByVal dep9 As Double, ByVal dep10 As Double) As Boolean

        If laTalla = 0 And elColor = 0 Then
            Return False
        End If
        If qtyEmpaque = 0 Then qtyEmpaque = 1
        Dim cantos As Double
        Dim todobien As Short = "0"

        If exlocal > 0 Then
            cantos = exlocal * qtyEmpaque
            If SET_Remove_TallaColor(laIdenti, laTalla, elColor, cantos, 0) Then todobien += 1
        End If
        If dep1 > 0 Then
            cantos = dep1 * qtyEmpaque
            If SET_Remove_TallaColor(laIdenti, laTalla, elColor, cantos, 1) Then todobien += 1
        End If
        If dep2 > 0 Then
            cantos = dep2 * qtyEmpaque
            If SET_Remove_TallaColor(laIdenti, laTalla, elColor, cantos, 2) Then todobien += 1
        End If
        If dep3 > 0 Then
            cantos = dep3 * qtyEmpaque
            If SET_Remove_TallaColor(laIdenti, laTalla, elColor, cantos, 3) Then todobien += 1
        End If
        If dep4 > 0 Then
            cantos = dep4 * qtyEmpaque
            If SET_Remove_TallaColor(laIdenti, laTalla, elColor, cantos, 4) Then todobien += 1
        End If
        If dep5 > 0 Then
            cantos = dep5 * qtyEmpaque
            If SET_Remove_TallaColor(laIdenti, laTalla, elColor, cantos, 5) Then todobien += 1
        End If
        If dep6 > 0 Then
            cantos = dep6 * qtyEmpaque
            If SET_Remove_TallaColor(laIdenti, laTalla, elColor, cantos, 6) Then todobien += 1
        End If
        If dep7 > 0 Then
            cantos = dep7 * qtyEmpaque
            If SET_Remove_TallaColor(laIdenti, laTalla, elColor, cantos, 7) Then todobien += 1
        End If
        If dep8 > 0 Then
            cantos = dep8 * qtyEmpaque
            If SET_Remove_TallaColor(laIdenti, laTalla, elColor, cantos, 8) Then todobien += 1
        End If
        If dep9 > 0 Then
            cantos = dep9 * qtyEmpaque
            If SET_Remove_TallaColor(laIdenti, laTalla, elColor, cantos, 9) Then todobien += 1
        End If
        If dep10 > 0 Then
            cantos = dep10 * qtyEmpaque
            If SET_Remove_TallaColor(laIdenti, laTalla, elColor, cantos, 10) Then todobien += 1
        End If
        If todobien > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Starts production of Lacantidad units of one product by moving them from a location into
    ''' pproduce. The cache load only confirms that the product exists, returning 3 otherwise; the
    ''' stock figure checked comes from GET_ExistenceInUbicaTry. Unless the global VenderSinExiste
    ''' is True, asking for more than is there returns 2 without writing. Returns 1 when the update
    ''' succeeds.
    ''' </summary>
    Friend Function Set_ProducirINI(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal FromWhere As Integer) As Integer
        If Set_RellenarExistenciasLocales(laIdenti) = False Then
            Return 3
        End If

        ' The assignment prefix is completed by appending an operator and an amount. FromWhere 2
        ' with 5 units builds pdeposito2=pdeposito2-5,pproduce=pproduce+5, and FromWhere 0 or less
        ' uses pexiste.
        Dim wherruta As String = "pexiste=pexiste"
        If FromWhere > 0 Then
            wherruta = "pdeposito" & FromWhere & "=pdeposito" & FromWhere
        End If

        Dim thehava As Double = GET_ExistenceInUbicaTry(laIdenti, FromWhere)
        If VenderSinExiste = False Then
            If Lacantidad > thehava Then
                Return 2
            End If
        End If

        ' Both amounts go through My_Formati with 3 and then PrepararMontosDBLparaDB, so the
        ' location and pproduce change by the same rounded figure.
        If CrearVarios("UPDATE productos SET " & wherruta & "-" & PrepararMontosDBLparaDB(My_Formati(Lacantidad, 3, 0)) & ",pproduce=pproduce+" & PrepararMontosDBLparaDB(My_Formati(Lacantidad, 3, 0)) & " WHERE pcode='" & laIdenti & "'", 0) Then
            Return 1
        Else
            Return 3
        End If
    End Function
    ''' <summary>
    ''' Reverses Set_ProducirINI: the amount goes back to the location and is taken off pproduce,
    ''' with no stock check. Returns 1 on success and 3 otherwise.
    ''' </summary>
    Friend Function Des_ProducirINI(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal FromWhere As Integer) As Integer

        Dim wherruta As String = "pexiste=pexiste"
        If FromWhere > 0 Then
            wherruta = "pdeposito" & FromWhere & "=pdeposito" & FromWhere
        End If

        If CrearVarios("UPDATE productos SET " & wherruta & "+" & PrepararMontosDBLparaDB(My_Formati(Lacantidad, 3, 0)) & ",pproduce=pproduce-" & PrepararMontosDBLparaDB(My_Formati(Lacantidad, 3, 0)) & " WHERE pcode='" & laIdenti & "'", 0) Then
            Return 1
        Else
            Return 3
        End If
    End Function

    ''' <summary>
    ''' Starts production of Lacantidad combos by moving each component's share from location
    ''' FromWhere into that component's pproduce. A first pass checks stock and stops at the first
    ''' shortfall, returning 2 with nothing written. Only after it passes does a second pass update
    ''' each component. Rows whose pdepaid is 4 are neither checked nor updated but count as done,
    ''' and the parent product itself is not changed.
    ''' </summary>
    Friend Function Set_ComBO_ProducirINI(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal FromWhere As Integer) As Integer

        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return 3
        End If

        Dim dtgCombos As New DataGridView
        dtgCombos.AllowUserToAddRows = False
        dtgCombos.Columns.Clear()
        dtgCombos.Rows.Clear()

        dtgCombos.Columns.Add(0, "Cantidad")
        dtgCombos.Columns.Add(1, "Codigo")
        dtgCombos.Columns.Add(2, "Costo")
        dtgCombos.Columns.Add(3, "s total")
        dtgCombos.Columns.Add(4, "Tipo")


        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select ccode2,ccosto,cventa1,cporc1,pdepaid FROM combosS where ccode1='" & laIdenti & "' order by ccode2 asc"
        Try

            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            dtgCombos.Rows.Clear()
            Dim llc As Boolean = False
            If MyData.Rows.Count > 0 Then
                For i As Integer = 0 To MyData.Rows.Count - 1 Step 1
                    Dim qty As Double = MyData.Rows(i).Item("cporc1").ToString
                    Dim elCosto As Double = MyData.Rows(i).Item("ccosto").ToString
                    Dim Precio As Double = MyData.Rows(i).Item("cventa1").ToString
                    ' pdepaid is stored here through Val, as a number, while the other combo
                    ' methods store its text. Reading column 4 back through Val gives the same
                    ' result either way.
                    dtgCombos.Rows.Add(qty, MyData.Rows(i).Item("ccode2").ToString, elCosto, Precio, Val(MyData.Rows(i).Item("pdepaid").ToString))
                Next
                llc = True
            End If
            CN_Close(CoN)
            ' A combo with no components returns 3 here, unlike Get_ExisteCombos, which returns 1
            ' for the same case.
            If llc = False Then
                Return 3
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Return 3
        End Try


        Dim controlIrr As Boolean = False
        For i As Integer = 0 To dtgCombos.RowCount - 1 Step 1
            Dim valque As Double = Val(dtgCombos.Item(4, i).Value)
            If valque <> 4 Then
                ' The cache load only gates the check: a component that cannot be loaded skips the
                ' stock test here but is still updated in the second pass. The amount compared
                ' comes from GET_ExistenceInUbicaTry at FromWhere.
                If Set_RellenarExistenciasLocales(dtgCombos.Item(1, i).Value) Then
                    Dim wherruta As String = "pexiste=pexiste"
                    If FromWhere > 0 Then
                        wherruta = "pdeposito" & FromWhere & "=pdeposito" & FromWhere
                    End If
                    Dim thehava As Double = GET_ExistenceInUbicaTry(dtgCombos.Item(1, i).Value, FromWhere)
                    Dim quanitems As Double = dtgCombos.Item(0, i).Value
                    If VenderSinExiste = False Then
                        ' Example: a component with cporc1 2, for 3 combos, needs 6. If its
                        ' location holds 5, the loop exits and the method returns 2 before any
                        ' update.
                        If quanitems * Lacantidad > thehava Then
                            controlIrr = True
                            Exit For
                        End If
                    End If
                End If
            End If
        Next
        If controlIrr = True Then
            Return 2
        Else
            ' contdor counts rows that are done. An update failure leaves earlier component
            ' updates in place and makes the final count fall short, which returns 3.
            Dim contdor As Integer = 0
            For i As Integer = 0 To dtgCombos.RowCount - 1 Step 1
                Dim valque As Double = Val(dtgCombos.Item(4, i).Value)
                If valque = 4 Then
                    contdor += 1
                Else
                    Dim wherruta As String = "pexiste=pexiste"
                    If FromWhere > 0 Then
                        wherruta = "pdeposito" & FromWhere & "=pdeposito" & FromWhere
                    End If
                    Dim itemvalnw As Double = dtgCombos.Item(0, i).Value
                    If CrearVarios("UPDATE productos SET " & wherruta & "-" & PrepararMontosDBLparaDB(My_Formati(itemvalnw * Lacantidad, 3, 0)) & ",pproduce=pproduce+" & PrepararMontosDBLparaDB(My_Formati(itemvalnw * Lacantidad, 3, 0)) & " WHERE pcode='" & dtgCombos.Item(1, i).Value & "'", 0) Then
                        contdor += 1
                    End If
                End If
            Next

            If contdor = dtgCombos.RowCount Then
                dtgCombos.Dispose()
                Return 1
            Else
                dtgCombos.Dispose()
                Return 3
            End If
        End If
    End Function

    ''' <summary>
    ''' Reverses Set_ComBO_ProducirINI for Lacantidad combos. Each component other than pdepaid 4
    ''' gets its share added back to the location and removed from pproduce, with no stock check.
    ''' Returns 3 when the combo has no components, the query fails or any update fails, and 1 when
    ''' every row is done.
    ''' </summary>
    Friend Function Des_ComBO_ProducirINI(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal FromWhere As Integer, Optional SinExistencia As Boolean = False) As Integer

        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return 3
        End If

        Dim dtgCombos As New DataGridView
        dtgCombos.AllowUserToAddRows = False
        dtgCombos.Columns.Clear()
        dtgCombos.Rows.Clear()

        dtgCombos.Columns.Add(0, "Cantidad")
        dtgCombos.Columns.Add(1, "Codigo")
        dtgCombos.Columns.Add(2, "Costo")
        dtgCombos.Columns.Add(3, "s total")
        dtgCombos.Columns.Add(4, "Tipo")


        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select ccode2,ccosto,cventa1,cporc1,pdepaid FROM combosS where ccode1='" & laIdenti & "' order by ccode2 asc"
        Try

            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            dtgCombos.Rows.Clear()
            If MyData.Rows.Count > 0 Then
                For i As Integer = 0 To MyData.Rows.Count - 1 Step 1
                    Dim qty As Double = MyData.Rows(i).Item("cporc1").ToString
                    Dim elCosto As Double = MyData.Rows(i).Item("ccosto").ToString
                    Dim Precio As Double = MyData.Rows(i).Item("cventa1").ToString
                    dtgCombos.Rows.Add(qty, MyData.Rows(i).Item("ccode2").ToString, elCosto, Precio, MyData.Rows(i).Item("pdepaid").ToString)
                Next
                CN_Close(CoN)
            Else
                CN_Close(CoN)
                Return 3
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Return 3
        End Try


        Dim contdor As Integer = 0
        For i As Integer = 0 To dtgCombos.RowCount - 1 Step 1
            Dim valque As Double = Val(dtgCombos.Item(4, i).Value)
            If valque = 4 Then
                contdor += 1
            Else
                Dim wherruta As String = "pexiste=pexiste"
                If FromWhere > 0 Then
                    wherruta = "pdeposito" & FromWhere & "=pdeposito" & FromWhere
                End If
                ' Here the amount is rounded with My_Formati and its comma replaced directly,
                ' rather than going through PrepararMontosDBLparaDB as in Set_ComBO_ProducirINI.
                If CrearVarios("UPDATE productos SET " & wherruta & "+" & Replace(My_Formati(dtgCombos.Item(0, i).Value * Lacantidad, 3, 0), ",", ".") & ",pproduce=pproduce-" & Replace(My_Formati(dtgCombos.Item(0, i).Value * Lacantidad, 3, 0), ",", ".") & " WHERE pcode='" & dtgCombos.Item(1, i).Value & "'", 0) Then
                    contdor += 1
                End If
            End If
        Next

        If contdor = dtgCombos.RowCount Then
            dtgCombos.Dispose()
            Return 1
        Else
            dtgCombos.Dispose()
            Return 3
        End If

    End Function

    ''' <summary>
    ''' Finishes production. It moves Lacantidad from pproduce to pproducido and adds the cost (unit
    ''' cost times quantity, rounded to DecTot) to ptotalproducido, then writes a history row.
    ''' Example: 4 units at 2.5 add 10 to ptotalproducido. When the product cannot be loaded, no
    ''' Return runs and the Integer default 0 comes back; a failed update gives 3.
    ''' </summary>
    Friend Function Set_ProducirFIN(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal lacostouni As Double, ByVal ldetproduce As String) As Integer
        If Set_RellenarExistenciasLocales(laIdenti) Then
            If CrearVarios("UPDATE productos SET pproduce=pproduce-" & PrepararMontosDBLparaDB(Lacantidad) & ",pproducido=pproducido+" & PrepararMontosDBLparaDB(Lacantidad) & ",ptotalproducido=ptotalproducido+" & Replace(My_Formati(lacostouni * Lacantidad, DecTot, 0), ",", ".") & " WHERE pcode='" & laIdenti & "'", 0) Then
                HistoricoMovimientosProductosDiarioLocaL(Main.LblFecaja.Text, laIdenti, "Uso en producción " & ldetproduce, "", My_Formati(Lacantidad, 3, 0), My_Formati(lacostouni * Lacantidad, DecTot, 0), 1, 0)
                Return 1
            Else
                Return 3
            End If
        End If
    End Function
    ''' <summary>
    ''' Finishes production for Lacantidad combos. For each component not marked with pdepaid 4, the
    ''' share is cporc1 times Lacantidad, rounded to 3 places. That share moves from pproduce to
    ''' pproducido, and ccosto times the share is added to ptotalproducido. Each history row is
    ''' written under the combo code laIdenti rather than the component code, so its closing
    ''' existence is the combo's. Returns 1 only when every row is done.
    ''' </summary>
    Friend Function Set_ComBO_ProducirFIN(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal ldetproduce As String) As Integer

        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return 3
        End If

        Dim dtgCombos As New DataGridView
        dtgCombos.AllowUserToAddRows = False
        dtgCombos.Columns.Clear()
        dtgCombos.Rows.Clear()

        dtgCombos.Columns.Add(0, "Cantidad")
        dtgCombos.Columns.Add(1, "Codigo")
        dtgCombos.Columns.Add(2, "Costo")
        dtgCombos.Columns.Add(3, "s total")
        dtgCombos.Columns.Add(4, "Tipo")


        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select ccode2,ccosto,cventa1,cporc1,pdepaid FROM combosS where ccode1='" & laIdenti & "' order by ccode2 asc"
        Try

            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            dtgCombos.Rows.Clear()
            If MyData.Rows.Count > 0 Then
                For i As Integer = 0 To MyData.Rows.Count - 1 Step 1
                    Dim qty As Double = MyData.Rows(i).Item("cporc1").ToString
                    Dim elCosto As Double = MyData.Rows(i).Item("ccosto").ToString
                    Dim Precio As Double = MyData.Rows(i).Item("cventa1").ToString
                    dtgCombos.Rows.Add(qty, MyData.Rows(i).Item("ccode2").ToString, elCosto, Precio, MyData.Rows(i).Item("pdepaid").ToString)
                Next
                CN_Close(CoN)
            Else
                CN_Close(CoN)
                Return 3
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Return 3
        End Try


        Dim contdor As Integer = 0
        For i As Integer = 0 To dtgCombos.RowCount - 1 Step 1
            Dim valque As Double = Val(dtgCombos.Item(4, i).Value)
            If valque = 4 Then
                contdor += 1
            Else
                ' Example: cporc1 0.25 for 10 combos gives Lequai 2.5; with ccosto 4, the
                ' component's ptotalproducido grows by 10.
                Dim Lequai As Double = My_Formati(dtgCombos.Item(0, i).Value * Lacantidad, 3, 0)
                If CrearVarios("UPDATE productos SET pproduce=pproduce-" & Replace(Lequai, ",", ".") & ",pproducido=pproducido+" & Replace(Lequai, ",", ".") & ",ptotalproducido=ptotalproducido+" & Replace(My_Formati(dtgCombos.Item(2, i).Value * Lequai, DecTot, 0), ",", ".") & " WHERE pcode='" & dtgCombos.Item(1, i).Value & "'", 0) Then
                    HistoricoMovimientosProductosDiarioLocaL(Main.LblFecaja.Text, laIdenti, "Uso en producción " & ldetproduce, "", Lequai, My_Formati(dtgCombos.Item(2, i).Value * Lequai, DecTot, 0), 1, 0)
                    contdor += 1
                End If
            End If
        Next

        If contdor = dtgCombos.RowCount Then
            dtgCombos.Dispose()
            Return 1
        Else
            dtgCombos.Dispose()
            Return 3
        End If
    End Function

    ''' <summary>
    ''' Moves Lacantidad from location FromWhere into pcomprometido. If the location looks short, it
    ''' is read a second time. If it is still short and neither Nsines nor VenderSinExiste is True,
    ''' the method returns 2 without writing. Otherwise the update runs even past zero: with 3 on
    ''' hand, 5 requested and Nsines True, the location ends at -2. The code is upper-cased in the
    ''' WHERE clause.
    ''' </summary>
    Friend Function Set_ComprometeProducts(ByVal LaIdenti As String, ByVal Lacantidad As Double, ByVal FromWhere As Integer, ByVal Nsines As Boolean) As Integer

        Dim thehava As Double = GET_ExistenceInUbicaTry(LaIdenti, FromWhere)
        If Lacantidad > thehava Then
            thehava = GET_ExistenceInUbicaTry(LaIdenti, FromWhere)
            If Lacantidad > thehava Then
                Dim tbien As Boolean = True
                If Nsines Or VenderSinExiste Then tbien = False
                If tbien Then
                    Return 2
                End If
            End If
        End If

        Dim wherruta As String = "pexiste=pexiste"
        If FromWhere > 0 Then
            wherruta = "pdeposito" & FromWhere & "=pdeposito" & FromWhere
        End If

        If CrearVarios("UPDATE productos SET " & wherruta & "-" & PrepararMontosDBLparaDB(Lacantidad) & ",pcomprometido=pcomprometido+" & PrepararMontosDBLparaDB(Lacantidad) & " WHERE pcode='" & LaIdenti.ToUpper & "'", 0) Then
            Return 1
        Else
            Return 3
        End If

    End Function
    ''' <summary>
    ''' Reverses Set_ComprometeProducts: Lacantidad goes back to the location and leaves
    ''' pcomprometido, with no check. Returns 1 on success and 3 on failure.
    ''' </summary>
    Friend Function Des_ComprometeProducts(ByVal LaIdenti As String, ByVal Lacantidad As Double, ByVal FromWhere As Integer) As Integer

        Dim thehava As Double = GET_ExistenceInUbicaTry(LaIdenti, FromWhere)

        Dim wherruta As String = "pexiste=pexiste"
        If FromWhere > 0 Then
            wherruta = "pdeposito" & FromWhere & "=pdeposito" & FromWhere
        End If

        If CrearVarios("UPDATE productos SET " & wherruta & "+" & PrepararMontosDBLparaDB(Lacantidad) & ",pcomprometido=pcomprometido-" & PrepararMontosDBLparaDB(Lacantidad) & " WHERE pcode='" & LaIdenti.ToUpper & "'", 0) Then
            Return 1
        Else
            Return 3
        End If
    End Function

    ''' <summary>
    ''' Commits Lacantidad combos using its own connection and a parameterised query, reading the
    ''' components twice. The first pass only counts short components and returns 2 if there are
    ''' any; the second commits each component through Set_ComprometeProducts. After all components
    ''' succeed, the parent's pcomprometido grows by Lacantidad, and the parent's location is not
    ''' reduced. Rows with pdepaid 4 are skipped in both passes.
    ''' </summary>
    Friend Function Set_Combos_Compromete(ByVal LaIdenti As String, ByVal Lacantidad As Double, ByVal FromWhere As Integer, ByVal Nsines As Boolean) As Integer
        ' The connection string uses the same server, database and credentials that the ConectaLe
        ' calls pass, plus a 240-second connection timeout.
        Dim dbbuilder As New MySql.Data.MySqlClient.MySqlConnectionStringBuilder()
        dbbuilder.Server = Ser_localHost
        dbbuilder.Database = DBGlobal
        dbbuilder.UserID = UserDordaBexRoot
        dbbuilder.Password = PassDordaBexRoot
        dbbuilder.ConnectionTimeout = 240
        With dbbuilder
            Try
                Dim onallbien As Integer = 0
                Using connection As New MySql.Data.MySqlClient.MySqlConnection(dbbuilder.ToString)
                    connection.Open()
                    Dim str As String = "select ccode2,ccosto,cventa1,cporc1,pdepaid FROM CombosS where ccode1=@ccode1 order by ccode2 asc"
                    Dim command As New MySql.Data.MySqlClient.MySqlCommand(str, connection)
                    command.Parameters.AddWithValue("@ccode1", LaIdenti)
                    ' The nested GET_ExistenceInUbicaTry and Set_ComprometeProducts calls run on
                    ' the shared CoN connection, so this reader, on its own connection, stays open
                    ' while they work.
                    Using reader As MySql.Data.MySqlClient.MySqlDataReader = command.ExecuteReader()
                        While reader.Read
                            Dim itemscode As String = reader.GetString("ccode2")
                            Dim itemsqtyDet As Double = reader.GetDouble("cporc1")
                            Dim theCosto As Double = reader.GetDouble("ccosto")
                            Dim thePrice As Double = reader.GetDouble("cventa1")
                            Dim elDepaid As Integer = reader.GetInt32("pdepaid")
                            ' Example: cporc1 3 for 2 combos needs 6 units of that component.
                            Dim Cantidadvar As Double = itemsqtyDet * Lacantidad
                            Dim CostoTotal As Double = My_Formati(theCosto * Lacantidad, DecTot, 0)
                            If elDepaid <> 4 Then
                                ' A short first reading is retried once before it counts, the same
                                ' double read that Set_ComprometeProducts makes.
                                Dim haypero As Double = GET_ExistenceInUbicaTry(itemscode, FromWhere)
                                If Cantidadvar > haypero Then
                                    haypero = GET_ExistenceInUbicaTry(itemscode, FromWhere)
                                    If Cantidadvar > haypero Then
                                        Dim tbien As Boolean = True
                                        If Nsines Or VenderSinExiste Then tbien = False
                                        If tbien Then
                                            onallbien += 1
                                        End If
                                    End If
                                End If
                            End If
                        End While
                        connection.Close()
                    End Using
                End Using

                ' Any shortfall stops the method here, before a single row has been changed.
                If onallbien > 0 Then
                    Return 2
                End If
            Catch ex As Exception
                Return 3
            End Try

            Try
                Dim elloop As Integer = 0
                Using connection As New MySql.Data.MySqlClient.MySqlConnection(dbbuilder.ToString)
                    connection.Open()
                    Dim str As String = "select ccode2,ccosto,cventa1,cporc1,pdepaid FROM CombosS where ccode1=@ccode1 order by ccode2 asc"
                    Dim command As New MySql.Data.MySqlClient.MySqlCommand(str, connection)
                    command.Parameters.AddWithValue("@ccode1", LaIdenti)
                    Using reader As MySql.Data.MySqlClient.MySqlDataReader = command.ExecuteReader()
                        While reader.Read
                            Dim itscode As String = reader.GetString("ccode2")
                            Dim itsqty As Double = reader.GetDouble("cporc1")
                            Dim theCosto As Double = reader.GetDouble("ccosto")
                            Dim thePrice As Double = reader.GetDouble("cventa1")
                            Dim elDepaid As Integer = reader.GetInt32("pdepaid")
                            Dim Cantidadvar As Double = itsqty * Lacantidad
                            Dim CostoTotal As Double = My_Formati(theCosto * Lacantidad, DecTot, 0)
                            If elDepaid <> 4 Then
                                ' Set_ComprometeProducts repeats the stock test, so a component
                                ' that became short after the first pass returns 2 here and counts
                                ' as a failure. Components committed earlier in the loop stay
                                ' committed.
                                Dim Resho As Integer = Set_ComprometeProducts(itscode, Cantidadvar, FromWhere, Nsines)
                                If Resho <> 1 Then
                                    elloop += 1
                                End If
                            End If
                        End While
                        connection.Close()
                    End Using
                End Using

                If elloop > 0 Then
                    Return 3
                End If
                CrearVarios("UPDATE productos SET pcomprometido=pcomprometido+" & PrepararMontosDBLparaDB(Lacantidad) & " WHERE pcode='" & LaIdenti.ToUpper & "'", 0)
                Return 1

            Catch ex As Exception
                Return 3
            End Try
        End With

    End Function
    ''' <summary>
    ''' Reverses Set_Combos_Compromete in one pass. Each component other than pdepaid 4 goes back to
    ''' location FromWhere through Des_ComprometeProducts, then the parent's pcomprometido drops by
    ''' Lacantidad. Any component failure returns 3 before the parent is touched, and earlier
    ''' components stay returned.
    ''' </summary>
    Friend Function Des_Combos_Compromete(ByVal LaIdenti As String, ByVal Lacantidad As Double, ByVal FromWhere As Integer) As Integer
        Dim dbbuilder As New MySql.Data.MySqlClient.MySqlConnectionStringBuilder()
        dbbuilder.Server = Ser_localHost
        dbbuilder.Database = DBGlobal
        dbbuilder.UserID = UserDordaBexRoot
        dbbuilder.Password = PassDordaBexRoot
        dbbuilder.ConnectionTimeout = 240
        With dbbuilder
            Try
                Dim elloop As Integer = 0
                Using connection As New MySql.Data.MySqlClient.MySqlConnection(dbbuilder.ToString)
                    connection.Open()

                    Dim str As String = "select ccode2,ccosto,cventa1,cporc1,pdepaid FROM CombosS where ccode1=@ccode1 order by ccode2 asc"
                    Dim command As New MySql.Data.MySqlClient.MySqlCommand(str, connection)
                    command.Parameters.AddWithValue("@ccode1", LaIdenti)
                    Using reader As MySql.Data.MySqlClient.MySqlDataReader = command.ExecuteReader()
                        While reader.Read
                            Dim itscode As String = reader.GetString("ccode2")
                            Dim itsqty As Double = reader.GetDouble("cporc1")
                            Dim theCosto As Double = reader.GetDouble("ccosto")
                            Dim thePrice As Double = reader.GetDouble("cventa1")
                            Dim elDepaid As Integer = reader.GetInt32("pdepaid")
                            Dim Cantidadvar As Double = itsqty * Lacantidad
                            Dim CostoTotal As Double = My_Formati(theCosto * Lacantidad, DecTot, 0)
                            If elDepaid <> 4 Then
                                Dim Resho As Integer = Des_ComprometeProducts(itscode, Cantidadvar, FromWhere)
                                If Resho <> 1 Then
                                    elloop += 1
                                End If
                            End If
                        End While
                        connection.Close()
                    End Using
                End Using

                If elloop > 0 Then
                    Return 3
                End If
                CrearVarios("UPDATE productos SET pcomprometido=pcomprometido-" & PrepararMontosDBLparaDB(Lacantidad) & " WHERE pcode='" & LaIdenti.ToUpper & "'", 0)
                Return 1

            Catch ex As Exception
                Return 3
            End Try
        End With

    End Function

    ''' <summary>
    ''' Moves Lacantidad from pcomprometido to papartado after checking it against the cached
    ''' general count Lexist; there is no location parameter. Returns 2 when the amount is larger, 1
    ''' on success and 3 on update failure. When the product cannot be loaded, no Return runs and 0
    ''' comes back.
    ''' </summary>
    Friend Function Set_Apartar(ByVal laIdenti As String, ByVal Lacantidad As Double) As Integer
        If Set_RellenarExistenciasLocales(laIdenti) Then
            If Lacantidad > Lexist Then
                Return 2
            Else
                If CrearVarios("UPDATE productos SET papartado=papartado+" & PrepararMontosDBLparaDB(Lacantidad) & ",pcomprometido=pcomprometido-" & PrepararMontosDBLparaDB(Lacantidad) & " WHERE pcode='" & laIdenti & "'", 0) Then
                    Return 1
                Else
                    Return 3
                End If

            End If
        End If

    End Function
    ''' <summary>
    ''' Undoes a reservation by taking Lacantidad off papartado and adding it to location FromWhere,
    ''' rather than back to pcomprometido. Returns 1 on success and 3 on failure.
    ''' </summary>
    Friend Function Des_Apartar(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal FromWhere As Integer) As Integer
        Dim wherruta As String = "pexiste=pexiste"
        If FromWhere > 0 Then
            wherruta = "pdeposito" & FromWhere & "=pdeposito" & FromWhere
        End If
        If CrearVarios("UPDATE productos SET " & wherruta & "+" & PrepararMontosDBLparaDB(Lacantidad) & ",papartado=papartado-" & PrepararMontosDBLparaDB(Lacantidad) & " WHERE pcode='" & laIdenti & "'", 0) Then
            Return 1
        Else
            Return 3
        End If
    End Function

    ''' <summary>
    ''' Reserves Lacantidad combos in two passes over the components. The first pass loads each
    ''' component other than pdepaid 4 and compares its need with the cached count at FromWhere; 1
    ''' to 10 pick a location and anything else the general count. Any shortfall returns 2. The
    ''' second pass moves each component's share from pcomprometido to papartado, then the parent
    ''' does the same by Lacantidad.
    ''' </summary>
    Friend Function Set_Combo_Apartar(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal FromWhere As Integer) As Integer

        Dim dbbuilder As New MySql.Data.MySqlClient.MySqlConnectionStringBuilder()
        dbbuilder.Server = Ser_localHost
        dbbuilder.Database = DBGlobal
        dbbuilder.UserID = UserDordaBexRoot
        dbbuilder.Password = PassDordaBexRoot
        dbbuilder.ConnectionTimeout = 240
        With dbbuilder
            Try
                Dim elloop As Integer = 0
                Dim hayque As Double
                Using connection As New MySql.Data.MySqlClient.MySqlConnection(dbbuilder.ToString)
                    connection.Open()

                    Dim str As String = "select ccode2,ccosto,cventa1,cporc1,pdepaid FROM CombosS where ccode1=@ccode1 order by ccode2 asc"
                    Dim command As New MySql.Data.MySqlClient.MySqlCommand(str, connection)
                    command.Parameters.AddWithValue("@ccode1", laIdenti)
                    Using reader As MySql.Data.MySqlClient.MySqlDataReader = command.ExecuteReader()
                        While reader.Read
                            Dim itscode As String = reader.GetString("ccode2")
                            Dim itsqty As Double = reader.GetDouble("cporc1")
                            Dim theCosto As Double = reader.GetDouble("ccosto")
                            Dim thePrice As Double = reader.GetDouble("cventa1")
                            Dim elDepaid As Integer = reader.GetInt32("pdepaid")
                            Dim Cantidadvar As Double = itsqty * Lacantidad
                            Dim CostoTotal As Double = My_Formati(theCosto * Lacantidad, DecTot, 0)
                            ' AndAlso skips the database for pdepaid 4 rows. hayque is still
                            ' assigned from the cache, which then holds the previous component's
                            ' counts, but it is only compared when cargado is True.
                            Dim cargado As Boolean = elDepaid <> 4 AndAlso Set_RellenarExistenciasLocales(itscode)
                            hayque = Lexist
                            If FromWhere = 1 Then
                                hayque = Ldep1
                            ElseIf FromWhere = 2 Then
                                hayque = Ldep2
                            ElseIf FromWhere = 3 Then
                                hayque = Ldep3
                            ElseIf FromWhere = 4 Then
                                hayque = Ldep4
                            ElseIf FromWhere = 5 Then
                                hayque = Ldep5
                            ElseIf FromWhere = 6 Then
                                hayque = Ldep6
                            ElseIf FromWhere = 7 Then
                                hayque = Ldep7
                            ElseIf FromWhere = 8 Then
                                hayque = Ldep8
                            ElseIf FromWhere = 9 Then
                                hayque = Ldep9
                            ElseIf FromWhere = 10 Then
                                hayque = Ldep10
                            End If
                            ' Components with pdepaid 4, or that fail to load, are never compared,
                            ' so they never cause a 2.
                            If cargado Then
                                If Cantidadvar > hayque Then
                                    elloop += 1
                                End If
                            End If
                        End While
                        connection.Close()
                    End Using
                End Using

                If elloop > 0 Then
                    Return 2
                End If
            Catch ex As Exception
                Return 3
            End Try
            '--------------------------------------------------

            Try
                Dim elloop As Integer = 0
                Using connection As New MySql.Data.MySqlClient.MySqlConnection(dbbuilder.ToString)
                    connection.Open()

                    Dim str As String = "select ccode2,ccosto,cventa1,cporc1,pdepaid FROM CombosS where ccode1=@ccode1 order by ccode2 asc"
                    Dim command As New MySql.Data.MySqlClient.MySqlCommand(str, connection)
                    command.Parameters.AddWithValue("@ccode1", laIdenti)
                    Using reader As MySql.Data.MySqlClient.MySqlDataReader = command.ExecuteReader()
                        While reader.Read
                            Dim itscode As String = reader.GetString("ccode2")
                            Dim itsqty As Double = reader.GetDouble("cporc1")
                            Dim theCosto As Double = reader.GetDouble("ccosto")
                            Dim thePrice As Double = reader.GetDouble("cventa1")
                            Dim elDepaid As Integer = reader.GetInt32("pdepaid")
                            Dim Cantidadvar As Double = itsqty * Lacantidad
                            Dim CostoTotal As Double = My_Formati(theCosto * Lacantidad, DecTot, 0)
                            If elDepaid <> 4 Then
                                ' Any failed component update is counted and makes the method
                                ' return 3, but updates already run for earlier components remain.
                                Dim Resho As Boolean = CrearVarios("UPDATE productos SET papartado=papartado+" & PrepararMontosDBLparaDB(Cantidadvar) & ",pcomprometido=pcomprometido-" & PrepararMontosDBLparaDB(Cantidadvar) & " WHERE pcode='" & itscode & "'", 0)
                                If Resho = False Then
                                    elloop += 1
                                End If
                            End If
                        End While
                        connection.Close()
                    End Using
                End Using

                If elloop > 0 Then
                    Return 3
                End If
                CrearVarios("UPDATE productos SET papartado=papartado+" & PrepararMontosDBLparaDB(Lacantidad) & ",pcomprometido=pcomprometido-" & PrepararMontosDBLparaDB(Lacantidad) & " WHERE pcode='" & laIdenti & "'", 0)
                Return 1
            Catch ex As Exception
                Return 3
            End Try
        End With

    End Function
    ''' <summary>
    ''' Undoes a combo reservation. Each component other than pdepaid 4 leaves papartado and returns
    ''' to location FromWhere, then the parent's papartado drops by Lacantidad with no location
    ''' change for the parent. Returns 3 before the parent update if any component fails.
    ''' </summary>
    Friend Function Des_Combo_Apartar(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal FromWhere As Integer) As Integer

        Dim dbbuilder As New MySql.Data.MySqlClient.MySqlConnectionStringBuilder()
        dbbuilder.Server = Ser_localHost
        dbbuilder.Database = DBGlobal
        dbbuilder.UserID = UserDordaBexRoot
        dbbuilder.Password = PassDordaBexRoot
        dbbuilder.ConnectionTimeout = 240
        With dbbuilder
            Try
                Dim elloop As Integer = 0
                Using connection As New MySql.Data.MySqlClient.MySqlConnection(dbbuilder.ToString)
                    connection.Open()
                    Dim str As String = "select ccode2,ccosto,cventa1,cporc1,pdepaid FROM CombosS where ccode1=@ccode1 order by ccode2 asc"
                    Dim command As New MySql.Data.MySqlClient.MySqlCommand(str, connection)
                    command.Parameters.AddWithValue("@ccode1", laIdenti)
                    Using reader As MySql.Data.MySqlClient.MySqlDataReader = command.ExecuteReader()
                        While reader.Read
                            Dim itscode As String = reader.GetString("ccode2")
                            Dim itsqty As Double = reader.GetDouble("cporc1")
                            Dim theCosto As Double = reader.GetDouble("ccosto")
                            Dim thePrice As Double = reader.GetDouble("cventa1")
                            Dim elDepaid As Integer = reader.GetInt32("pdepaid")
                            Dim Cantidadvar As Double = itsqty * Lacantidad
                            Dim CostoTotal As Double = My_Formati(theCosto * Lacantidad, DecTot, 0)
                            If elDepaid <> 4 Then
                                Dim wherruta As String = "pexiste=pexiste"
                                If FromWhere > 0 Then
                                    wherruta = "pdeposito" & FromWhere & "=pdeposito" & FromWhere
                                End If
                                Dim Resho As Boolean = CrearVarios("UPDATE productos SET " & wherruta & "+" & PrepararMontosDBLparaDB(Cantidadvar) & ",papartado=papartado-" & PrepararMontosDBLparaDB(Cantidadvar) & " WHERE pcode='" & itscode & "'", 0)
                                If Resho = False Then
                                    elloop += 1
                                End If
                            End If

                        End While
                        connection.Close()
                    End Using
                End Using
                If elloop > 0 Then
                    Return 3
                End If

                CrearVarios("UPDATE productos SET papartado=papartado-" & PrepararMontosDBLparaDB(Lacantidad) & " WHERE pcode='" & laIdenti & "'", 0)
                Return 1
            Catch ex As Exception
                Return 3
            End Try
        End With

    End Function

    ''' <summary>
    ''' Records a sale of committed stock. The units leave pcomprometido and are added to psalidasx
    ''' and the daily phoy, the amount goes to ptotalsalidas and ptotalhoy, and pfechav takes the
    ''' date shown in Main.LblFecaja. Location counts are not touched; units reach pcomprometido
    ''' through Set_ComprometeProducts, which takes them from a location. Example: 2 packs of 6
    ''' record 12 units. The code "SERVICIO" returns 1 with no change.
    ''' </summary>
    Friend Function Set_Vender(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal VendidoEnBs As Double, ByVal ndoc1 As String, ByVal Quantyempaque As Double, ByVal Npedido As Integer) As Integer
        If Quantyempaque = 0 Then Quantyempaque = 1
        ' Pack sizes of 0, 1 or below 1 leave Lacantidad as given; only sizes above 1 multiply.
        If Quantyempaque > 1 Then Lacantidad = Lacantidad * Quantyempaque
        If laIdenti = "SERVICIO" Then Return 1
        ' ptotalhoy takes the amount rounded to 2 places while ptotalsalidas uses DecTot, so the
        ' two can differ in the last digits.
        If CrearVarios("UPDATE productos SET pcomprometido=pcomprometido-" & PrepararMontosDBLparaDB(Lacantidad) & ",psalidasx=psalidasx+" & PrepararMontosDBLparaDB(Lacantidad) & ",ptotalsalidas=ptotalsalidas+" & PrepararMontosDBLparaDB(My_Formati(VendidoEnBs, DecTot, 0)) & ",pfechav='" & FechaFormatedYMD(Main.LblFecaja.Text) & "',phoy=phoy+" & PrepararMontosDBLparaDB(Lacantidad) & ",ptotalhoy=ptotalhoy+" & Replace(My_Formati(VendidoEnBs, 2, 0), ",", ".") & " WHERE pcode='" & laIdenti.ToUpper & "'", 0) Then
            HistoricoMovimientosProductosDiarioLocaL(Main.LblFecaja.Text, laIdenti, "Venta en Documento", ndoc1, My_Formati(Lacantidad, 3, 0), My_Formati(VendidoEnBs, DecTot, 0), 1, Npedido)
            Return 1
        Else
            Return 3
        End If

    End Function

    ''' <summary>
    ''' Reverses a sale. The units go back to location FromWhere, psalidasx and ptotalsalidas are
    ''' reduced, and the separate daily return counters pehoy and petotalhoy grow. The history row
    ''' uses tipo1 as its description and 0 as EntraSaleInt. "SERVICIO" returns 1 with no change.
    ''' </summary>
    Friend Function Des_Vender(ByVal LaIdenti As String, ByVal Lacantidad As Double, ByVal VendidoEnBs As Double, ByVal FromWhere As Integer, ByVal tipo1 As String, ByVal ndoc1 As String, ByVal Quantyempaque As Double, ByVal Npedido As Integer) As Integer
        If Quantyempaque = 0 Then Quantyempaque = 1
        If Quantyempaque > 1 Then Lacantidad = Lacantidad * Quantyempaque
        If LaIdenti = "SERVICIO" Then Return 1
        Dim wherruta As String = "pexiste=pexiste"
        If FromWhere > 0 Then
            wherruta = "pdeposito" & FromWhere & "=pdeposito" & FromWhere
        End If
        If CrearVarios("UPDATE productos SET " & wherruta & "+" & PrepararMontosDBLparaDB(Lacantidad) & ",psalidasx=psalidasx-" & Replace(Lacantidad, ",", ".") & ",ptotalsalidas=ptotalsalidas-" & PrepararMontosDBLparaDB(My_Formati(VendidoEnBs, DecTot, 0)) & ",pfechav='" & FechaFormatedYMD(Main.LblFecaja.Text) & "',pehoy=pehoy +" & PrepararMontosDBLparaDB(Lacantidad) & ",petotalhoy=petotalhoy+" & PrepararMontosDBLparaDB(My_Formati(VendidoEnBs, DecTot, 0)) & " WHERE pcode='" & LaIdenti.ToUpper & "'", 0) Then
            HistoricoMovimientosProductosDiarioLocaL(Main.LblFecaja.Text, LaIdenti, tipo1, ndoc1, My_Formati(Lacantidad, 3, 0), My_Formati(VendidoEnBs, DecTot, 0), 0, Npedido)
            Return 1
        Else
            Return 3
        End If
    End Function

    ''' <summary>
    ''' Sells reserved stock, like Set_Vender but with three differences: the units come out of
    ''' papartado instead of pcomprometido, the code is matched as given rather than upper-cased,
    ''' and ptotalhoy uses DecTot.
    ''' </summary>
    Friend Function Set_VenderDEaPART(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal VendidoEnBs As Double, ByVal ndoc1 As String, ByVal Quantyempaque As Double, ByVal Npedido As Integer) As Integer
        If Quantyempaque = 0 Then Quantyempaque = 1
        If Quantyempaque > 1 Then Lacantidad = Lacantidad * Quantyempaque
        If laIdenti = "SERVICIO" Then Return 1
        If CrearVarios("UPDATE productos SET papartado=papartado-" & PrepararMontosDBLparaDB(Lacantidad) & ",psalidasx=psalidasx+" & PrepararMontosDBLparaDB(Lacantidad) & ",ptotalsalidas=ptotalsalidas+" & PrepararMontosDBLparaDB(My_Formati(VendidoEnBs, DecTot, 0)) & ",pfechav='" & FechaFormatedYMD(Main.LblFecaja.Text) & "',phoy=phoy+" & PrepararMontosDBLparaDB(Lacantidad) & ",ptotalhoy=ptotalhoy+" & PrepararMontosDBLparaDB(My_Formati(VendidoEnBs, DecTot, 0)) & " WHERE pcode='" & laIdenti & "'", 0) Then
            HistoricoMovimientosProductosDiarioLocaL(Main.LblFecaja.Text, laIdenti, "Venta por apartados", ndoc1, My_Formati(Lacantidad, 3, 0), My_Formati(VendidoEnBs, DecTot, 0), 1, Npedido)
            Return 1
        Else
            Return 3
        End If

    End Function

    ''' <summary>
    ''' Sells Lacantidad reserved combos in one pass over the components. Rows with pdepaid 4 are
    ''' recorded as service exits in servicios; other rows leave papartado and go to psalidasx and
    ''' phoy. Component history rows carry a cost of 0, and the sale amount is recorded only on the
    ''' parent, whose update and history run after all components succeed. A failed component
    ''' returns 3, with earlier components already recorded.
    ''' </summary>
    Friend Function Set_Combo_VenderDEaPART(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal VendidoEnBs As Double, ByVal ndoc1 As String, ByVal Quantyempaque As Double, ByVal Npedido As Integer) As Integer

        Dim dbbuilder As New MySql.Data.MySqlClient.MySqlConnectionStringBuilder()
        dbbuilder.Server = Ser_localHost
        dbbuilder.Database = DBGlobal
        dbbuilder.UserID = UserDordaBexRoot
        dbbuilder.Password = PassDordaBexRoot
        dbbuilder.ConnectionTimeout = 240
        With dbbuilder
            Try
                If Quantyempaque = 0 Then Quantyempaque = 1
                If Quantyempaque > 1 Then Lacantidad = Lacantidad * Quantyempaque

                Dim elloop As Integer = 0
                Using connection As New MySql.Data.MySqlClient.MySqlConnection(dbbuilder.ToString)
                    connection.Open()
                    Dim str As String = "select ccode2,cporc1,pdepaid FROM CombosS where ccode1=@ccode1 order by ccode2 asc"
                    Dim command As New MySql.Data.MySqlClient.MySqlCommand(str, connection)
                    command.Parameters.AddWithValue("@ccode1", laIdenti)
                    Using reader As MySql.Data.MySqlClient.MySqlDataReader = command.ExecuteReader()
                        While reader.Read
                            Dim itscode As String = reader.GetString("ccode2")
                            Dim itsqty As Double = reader.GetDouble("cporc1")
                            Dim elDepaid As Integer = reader.GetInt32("pdepaid")
                            Dim Cantidadvar As Double = itsqty * Lacantidad
                            Dim elcontrol As Boolean = False
                            ' pdepaid 4 routes the component to servicios, by scode, and to the
                            ' service history writer; any other value goes to productos.
                            If elDepaid = 4 Then
                                If CrearVarios("UPDATE servicios SET ssalidasx=ssalidasx+" & PrepararMontosDBLparaDB(Cantidadvar) & ",sfechav='" & FechaFormatedYMD(Main.LblFecaja.Text) & "',shoy=shoy+" & PrepararMontosDBLparaDB(Cantidadvar) & " WHERE scode='" & itscode & "'", 0) Then
                                    HistoricoMovimientosServicioDiarioLocaL(Main.LblFecaja.Text, itscode, "Venta en Documento (Compuesto)", ndoc1, My_Formati(Cantidadvar, 3, 0), My_Formati(0, DecTot, 0), 1, Npedido)
                                    elcontrol = True
                                End If
                            Else
                                If CrearVarios("UPDATE productos SET papartado=papartado-" & PrepararMontosDBLparaDB(Cantidadvar) & ",psalidasx=psalidasx+" & PrepararMontosDBLparaDB(Cantidadvar) & ",pfechav='" & FechaFormatedYMD(Main.LblFecaja.Text) & "',phoy=phoy+" & PrepararMontosDBLparaDB(Cantidadvar) & " WHERE pcode='" & itscode & "'", 0) Then
                                    HistoricoMovimientosProductosDiarioLocaL(Main.LblFecaja.Text, itscode, "Venta en Documento (Compuesto)", ndoc1, My_Formati(Cantidadvar, 3, 0), 0, 1, Npedido)
                                    elcontrol = True
                                End If
                            End If

                            If elcontrol = False Then
                                elloop += 1
                            End If
                        End While
                        connection.Close()
                    End Using
                End Using

                If elloop > 0 Then
                    Return 3
                End If
                ' The parent is adjusted as in Set_VenderDEaPART, with the sale amount added to
                ' both ptotalsalidas and ptotalhoy.
                CrearVarios("UPDATE productos SET papartado=papartado-" & PrepararMontosDBLparaDB(Lacantidad) & ",psalidasx=psalidasx+" & PrepararMontosDBLparaDB(Lacantidad) & ",ptotalsalidas=ptotalsalidas+" & PrepararMontosDBLparaDB(My_Formati(VendidoEnBs, DecTot, 0)) & ",pfechav='" & FechaFormatedYMD(Main.LblFecaja.Text) & "',phoy=phoy+" & PrepararMontosDBLparaDB(Lacantidad) & ",ptotalhoy=ptotalhoy+" & PrepararMontosDBLparaDB(My_Formati(VendidoEnBs, DecTot, 0)) & " WHERE pcode='" & laIdenti & "'", 0)
                HistoricoMovimientosProductosDiarioLocaL(Main.LblFecaja.Text, laIdenti, "Venta en Factura", ndoc1, My_Formati(Lacantidad, 3, 0), My_Formati(VendidoEnBs, DecTot, 0), 1, Npedido)
                Return 1
            Catch ex As Exception
                Return 3
            End Try
        End With
    End Function

    ''' <summary>
    ''' Same flow as Set_Combo_VenderDEaPART, but product components and the parent leave
    ''' pcomprometido rather than papartado. The parent's ptotalsalidas and ptotalhoy receive
    ''' VendidoEnBs as passed, without My_Formati rounding.
    ''' </summary>
    Friend Function Set_Combo_Vender(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal VendidoEnBs As Double, ByVal ndoc1 As String, ByVal Quantyempaque As Double, ByVal Npedido As Integer) As Integer

        Dim dbbuilder As New MySql.Data.MySqlClient.MySqlConnectionStringBuilder()
        dbbuilder.Server = Ser_localHost
        dbbuilder.Database = DBGlobal
        dbbuilder.UserID = UserDordaBexRoot
        dbbuilder.Password = PassDordaBexRoot
        dbbuilder.ConnectionTimeout = 240
        With dbbuilder
            Try
                If Quantyempaque = 0 Then Quantyempaque = 1
                If Quantyempaque > 1 Then Lacantidad = Lacantidad * Quantyempaque

                Dim elloop As Integer = 0
                Using connection As New MySql.Data.MySqlClient.MySqlConnection(dbbuilder.ToString)
                    connection.Open()
                    Dim str As String = "select ccode2,cporc1,pdepaid FROM CombosS where ccode1=@ccode1 order by ccode2 asc"
                    Dim command As New MySql.Data.MySqlClient.MySqlCommand(str, connection)
                    command.Parameters.AddWithValue("@ccode1", laIdenti)
                    Using reader As MySql.Data.MySqlClient.MySqlDataReader = command.ExecuteReader()
                        While reader.Read
                            Dim itscode As String = reader.GetString("ccode2")
                            Dim itsqty As Double = reader.GetDouble("cporc1")
                            Dim elDepaid As Integer = reader.GetInt32("pdepaid")
                            Dim Cantidadvar As Double = itsqty * Lacantidad
                            Dim elcontrol As Boolean = False
                            If elDepaid = 4 Then
                                If CrearVarios("UPDATE servicios SET ssalidasx=ssalidasx+" & PrepararMontosDBLparaDB(Cantidadvar) & ",sfechav='" & FechaFormatedYMD(Main.LblFecaja.Text) & "',shoy=shoy+" & PrepararMontosDBLparaDB(Cantidadvar) & " WHERE scode='" & itscode & "'", 0) Then
                                    HistoricoMovimientosServicioDiarioLocaL(Main.LblFecaja.Text, itscode, "Venta en Documento (Compuesto)", ndoc1, My_Formati(Cantidadvar, 3, 0), My_Formati(0, DecTot, 0), 1, Npedido)
                                    elcontrol = True
                                End If
                            Else
                                If CrearVarios("UPDATE productos SET pcomprometido=pcomprometido-" & PrepararMontosDBLparaDB(Cantidadvar) & ",psalidasx=psalidasx+" & PrepararMontosDBLparaDB(Cantidadvar) & ",pfechav='" & FechaFormatedYMD(Main.LblFecaja.Text) & "',phoy=phoy+" & PrepararMontosDBLparaDB(Cantidadvar) & " WHERE pcode='" & itscode & "'", 0) Then
                                    HistoricoMovimientosProductosDiarioLocaL(Main.LblFecaja.Text, itscode, "Venta en Documento (Compuesto)", ndoc1, My_Formati(Cantidadvar, 3, 0), 0, 1, Npedido)
                                    elcontrol = True
                                End If
                            End If

                            If elcontrol = False Then
                                elloop += 1
                            End If
                        End While
                        connection.Close()
                    End Using
                End Using

                If elloop > 0 Then
                    Return 3
                End If
                CrearVarios("UPDATE productos SET pcomprometido=pcomprometido-" & PrepararMontosDBLparaDB(Lacantidad) & ",psalidasx=psalidasx+" & PrepararMontosDBLparaDB(Lacantidad) & ",ptotalsalidas=ptotalsalidas+" & PrepararMontosDBLparaDB(VendidoEnBs) & ",pfechav='" & FechaFormatedYMD(Main.LblFecaja.Text) & "',phoy=phoy+" & PrepararMontosDBLparaDB(Lacantidad) & ",ptotalhoy=ptotalhoy+" & PrepararMontosDBLparaDB(VendidoEnBs) & " WHERE pcode='" & laIdenti & "'", 0)
                HistoricoMovimientosProductosDiarioLocaL(Main.LblFecaja.Text, laIdenti, "Venta en Documento", ndoc1, My_Formati(Lacantidad, 3, 0), My_Formati(VendidoEnBs, DecTot, 0), 1, Npedido)
                Return 1
            Catch ex As Exception
                Return 3
            End Try
        End With
    End Function

    ''' <summary>
    ''' Reverses a combo sale. Service components reduce ssalidasx and grow sehoy. Product
    ''' components are always credited to pexiste, since there is no location parameter, and they
    ''' reduce psalidasx while growing pehoy. The parent's psalidasx and ptotalsalidas drop and its
    ''' pehoy and petotalhoy grow, with no stock credit for the parent. Component history rows use
    ''' EntraSaleInt 1 and the parent's row uses 0.
    ''' </summary>
    Friend Function Des_Combo_Vender(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal VendidoEnBs As Double, ByVal tipo1 As String, ByVal ndoc1 As String, ByVal Quantyempaque As Double, ByVal Npedido As Integer) As Integer

        Dim dbbuilder As New MySql.Data.MySqlClient.MySqlConnectionStringBuilder()
        dbbuilder.Server = Ser_localHost
        dbbuilder.Database = DBGlobal
        dbbuilder.UserID = UserDordaBexRoot
        dbbuilder.Password = PassDordaBexRoot
        dbbuilder.ConnectionTimeout = 240
        With dbbuilder
            Try
                If Quantyempaque = 0 Then Quantyempaque = 1
                If Quantyempaque > 1 Then Lacantidad = Lacantidad * Quantyempaque

                Dim elloop As Integer = 0
                Using connection As New MySql.Data.MySqlClient.MySqlConnection(dbbuilder.ToString)
                    connection.Open()
                    Dim str As String = "select ccode2,cporc1,pdepaid FROM CombosS where ccode1=@ccode1 order by ccode2 asc"
                    Dim command As New MySql.Data.MySqlClient.MySqlCommand(str, connection)
                    command.Parameters.AddWithValue("@ccode1", laIdenti)
                    Using reader As MySql.Data.MySqlClient.MySqlDataReader = command.ExecuteReader()
                        While reader.Read
                            Dim itscode As String = reader.GetString("ccode2")
                            Dim itsqty As Double = reader.GetDouble("cporc1")
                            Dim elDepaid As Integer = reader.GetInt32("pdepaid")
                            Dim Cantidadvar As Double = itsqty * Lacantidad
                            Dim elcontrol As Boolean = False

                            If elDepaid = 4 Then
                                If CrearVarios("UPDATE servicios SET ssalidasx=ssalidasx-" & PrepararMontosDBLparaDB(Cantidadvar) & ",sfechav='" & FechaFormatedYMD(Main.LblFecaja.Text) & "',sehoy=sehoy+" & PrepararMontosDBLparaDB(Cantidadvar) & " WHERE scode='" & itscode & "'", 0) Then
                                    HistoricoMovimientosServicioDiarioLocaL(Main.LblFecaja.Text, itscode, tipo1, ndoc1, My_Formati(Cantidadvar, 3, 0), My_Formati(0, DecTot, 0), 1, Npedido)
                                    elcontrol = True
                                End If
                            Else
                                ' Product components always go back to pexiste and their pehoy
                                ' grows, while psalidasx drops by the same share.
                                If CrearVarios("UPDATE productos SET pexiste=pexiste+" & PrepararMontosDBLparaDB(Cantidadvar) & ",psalidasx=psalidasx-" & PrepararMontosDBLparaDB(Cantidadvar) & ",pfechav='" & FechaFormatedYMD(Main.LblFecaja.Text) & "',pehoy=pehoy+" & PrepararMontosDBLparaDB(Cantidadvar) & " WHERE pcode='" & itscode & "'", 0) Then
                                    HistoricoMovimientosProductosDiarioLocaL(Main.LblFecaja.Text, itscode, tipo1, ndoc1, My_Formati(Cantidadvar, 3, 0), 0, 1, Npedido)
                                    elcontrol = True
                                End If
                            End If

                            If elcontrol = False Then
                                elloop += 1
                            End If
                        End While
                        connection.Close()
                    End Using
                End Using

                If elloop > 0 Then
                    Return 3
                End If

                CrearVarios("UPDATE productos SET psalidasx=psalidasx-" & PrepararMontosDBLparaDB(Lacantidad) & ",ptotalsalidas=ptotalsalidas-" & PrepararMontosDBLparaDB(My_Formati(VendidoEnBs, DecTot, 0)) & ",pfechav='" & FechaFormatedYMD(Main.LblFecaja.Text) & "',pehoy=pehoy+" & PrepararMontosDBLparaDB(Lacantidad) & ",petotalhoy=petotalhoy+" & PrepararMontosDBLparaDB(My_Formati(VendidoEnBs, DecTot, 0)) & " WHERE pcode='" & laIdenti & "'", 0)
                HistoricoMovimientosProductosDiarioLocaL(Main.LblFecaja.Text, laIdenti, tipo1, ndoc1, My_Formati(Lacantidad, 3, 0), My_Formati(VendidoEnBs, DecTot, 0), 0, Npedido)
                Return 1

            Catch ex As Exception
                Return 3
            End Try
        End With
    End Function

    ''' <summary>
    ''' Records a service sale: the quantity goes into ssalidasx and shoy, the amount rounded to
    ''' DecTot into stotalsalidas and stotalhoy, and then a service history row is written. Returns
    ''' 1 on success and 3 otherwise.
    ''' </summary>
    Friend Function Set_VenderIServicios(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal ndoc1 As String, ByVal VendidoEnBs As Double, ByVal Npedido As Integer) As Integer
        If CrearVarios("UPDATE servicios SET ssalidasx=ssalidasx +" & PrepararMontosDBLparaDB(Lacantidad) & ",stotalsalidas=stotalsalidas+" & PrepararMontosDBLparaDB(My_Formati(VendidoEnBs, DecTot, 0)) & ",shoy=shoy+" & PrepararMontosDBLparaDB(Lacantidad) & ",stotalhoy=stotalhoy+" & PrepararMontosDBLparaDB(My_Formati(VendidoEnBs, DecTot, 0)) & " WHERE scode='" & laIdenti & "'", 0) Then
            HistoricoMovimientosServicioDiarioLocaL(Main.LblFecaja.Text, laIdenti, "Venta en Documento", ndoc1, My_Formati(Lacantidad, 3, 0), My_Formati(VendidoEnBs, DecTot, 0), 1, Npedido)
            Return 1
        Else
            Return 3
        End If
    End Function

    ''' <summary>
    ''' Reverses a service sale: ssalidasx and stotalsalidas drop while the return counters sehoy
    ''' and setotalhoy grow. The history row uses tipo1 and EntraSaleInt 0.
    ''' </summary>
    Friend Function Des_VenderIServicios(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal VendidoEnBs As Double, ByVal CostoEnBs As Double, ByVal tipo1 As String, ByVal ndoc1 As String, ByVal Npedido As Integer) As Integer
        If CrearVarios("UPDATE servicios SET ssalidasx=ssalidasx-" & PrepararMontosDBLparaDB(Lacantidad) & ",stotalsalidas=stotalsalidas-" & PrepararMontosDBLparaDB(My_Formati(VendidoEnBs, DecTot, 0)) & ",sehoy=sehoy+" & PrepararMontosDBLparaDB(Lacantidad) & ",setotalhoy=setotalhoy+" & PrepararMontosDBLparaDB(My_Formati(VendidoEnBs, DecTot, 0)) & " WHERE scode='" & laIdenti & "'", 0) Then
            HistoricoMovimientosServicioDiarioLocaL(Main.LblFecaja.Text, laIdenti, tipo1, ndoc1, My_Formati(Lacantidad, 3, 0), My_Formati(VendidoEnBs, DecTot, 0), 0, Npedido)
            Return 1
        Else
            Return 3
        End If
    End Function

    ''' <summary>
    ''' Writes off Lacantidad from one site as own use or adjustment. The site count drops,
    ''' pajustadox grows by the units and ptotalajustado by lAtotal. "D1" to "D10" choose a location
    ''' and any other text the general count. Example: "D4" with 3 units builds
    ''' pdeposito4=pdeposito4-3,pajustadox=pajustadox+3 followed by the total. ptotalajustado gets
    ''' lAtotal rounded to 2 places, while the history row uses DecTot.
    ''' </summary>
    Friend Function Set_AutoconsumoProducts(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal lAtotal As Double, ByVal mSitio As String, Optional ByVal dnumero As String = "0") As Integer
        Dim selactualizar As String = "pexiste=pexiste"
        Dim seleQty As String = "-" & PrepararMontosDBLparaDB(Lacantidad) & ",pajustadox=pajustadox+" & PrepararMontosDBLparaDB(Lacantidad) & ",ptotalajustado=ptotalajustado+" & Replace(My_Formati(lAtotal, 2, 0), ",", ".")
        If mSitio = "D1" Then
            selactualizar = "pdeposito1=pdeposito1"
        ElseIf mSitio = "D2" Then
            selactualizar = "pdeposito2=pdeposito2"
        ElseIf mSitio = "D3" Then
            selactualizar = "pdeposito3=pdeposito3"
        ElseIf mSitio = "D4" Then
            selactualizar = "pdeposito4=pdeposito4"
        ElseIf mSitio = "D5" Then
            selactualizar = "pdeposito5=pdeposito5"
        ElseIf mSitio = "D6" Then
            selactualizar = "pdeposito6=pdeposito6"
        ElseIf mSitio = "D7" Then
            selactualizar = "pdeposito7=pdeposito7"
        ElseIf mSitio = "D8" Then
            selactualizar = "pdeposito8=pdeposito8"
        ElseIf mSitio = "D9" Then
            selactualizar = "pdeposito9=pdeposito9"
        ElseIf mSitio = "D10" Then
            selactualizar = "pdeposito10=pdeposito10"
        End If
        Dim totalsite As String = selactualizar & seleQty
        If CrearVarios("UPDATE productos SET " & totalsite & " WHERE pcode='" & laIdenti & "'", 0) Then
            HistoricoMovimientosProductosDiarioLocaL(Main.LblFecaja.Text, laIdenti, "Autoconsumo o Ajuste", dnumero, My_Formati(Lacantidad, 3, 0), My_Formati(lAtotal, DecTot, 0), 1, 0)
            Return 1
        Else
            Return 3
        End If
    End Function
    ''' <summary>
    ''' Adjusts each component row of combo laIdenti, taking cporc1 times Lacantidad from the site
    ''' and recording the cost as ccosto times Lacantidad. Each row read gets the same update, with
    ''' no pdepaid filter, and the parent is left unchanged. Example: cporc1 2, ccosto 1.5 and 4
    ''' combos remove 8 units and add 6 to ptotalajustado. Returns 3 if any update fails.
    ''' </summary>
    Friend Function Set_AutoconsumoCombos(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal lAtotal As Double, ByVal mSitio As String, Optional ByVal dnumero As String = "0") As Integer

        Dim dbbuilder As New MySql.Data.MySqlClient.MySqlConnectionStringBuilder()
        dbbuilder.Server = Ser_localHost
        dbbuilder.Database = DBGlobal
        dbbuilder.UserID = UserDordaBexRoot
        dbbuilder.Password = PassDordaBexRoot
        dbbuilder.ConnectionTimeout = 240
        With dbbuilder
            Try
                Dim elloop As Integer = 0
                Using connection As New MySql.Data.MySqlClient.MySqlConnection(dbbuilder.ToString)
                    connection.Open()
                    Dim str As String = "select ccode2,ccosto,cventa1,cporc1,pdepaid FROM CombosS where ccode1=@ccode1 order by ccode2 asc"
                    Dim command As New MySql.Data.MySqlClient.MySqlCommand(str, connection)
                    command.Parameters.AddWithValue("@ccode1", laIdenti)
                    Using reader As MySql.Data.MySqlClient.MySqlDataReader = command.ExecuteReader()
                        While reader.Read
                            Dim itscode As String = reader.GetString("ccode2")
                            Dim itsqty As Double = reader.GetDouble("cporc1")
                            Dim theCosto As Double = reader.GetDouble("ccosto")
                            Dim thePrice As Double = reader.GetDouble("cventa1")
                            Dim elDepaid As Integer = reader.GetInt32("pdepaid")
                            Dim Cantidadvar As Double = itsqty * Lacantidad
                            Dim CostoTotal As Double = My_Formati(theCosto * Lacantidad, DecTot, 0)

                            Dim selactualizar As String = "pexiste=pexiste"
                            Dim seleQty As String = "-" & PrepararMontosDBLparaDB(Cantidadvar) & ",pajustadox=pajustadox+" & PrepararMontosDBLparaDB(Cantidadvar) & ",ptotalajustado=ptotalajustado+" & PrepararMontosDBLparaDB(CostoTotal)
                            If mSitio <> "EX" Then
                                ' Sites other than "EX" are parsed by dropping the first character
                                ' and taking Val of the rest, so "D10" gives 10 and pdeposito10.
                                ' An empty mSitio makes Remove throw, which the Catch turns into
                                ' 3.
                                Dim lug As Integer = Val(mSitio.Remove(0, 1))
                                Dim namel As String = "pdeposito" & lug
                                selactualizar = namel & "=" & namel
                            End If
                            Dim totalsite As String = selactualizar & seleQty
                            Dim yescrear As Boolean = CrearVarios("UPDATE productos SET " & totalsite & " WHERE pcode='" & itscode & "'", 0)
                            If yescrear Then
                                ' Each adjusted component writes its own history row; a failed
                                ' update is counted instead and reported as 3 after the loop.
                                HistoricoMovimientosProductosDiarioLocaL(Main.LblFecaja.Text, itscode, "Autoconsumo o Ajuste por Combos", dnumero, My_Formati(Cantidadvar, 3, 0), My_Formati(CostoTotal, DecTot, 0), 1, 0)
                            Else
                                elloop += 1
                            End If

                        End While
                        connection.Close()
                    End Using
                End Using

                If elloop > 0 Then
                    Return 3
                End If
                Return 1
            Catch ex As Exception
                Return 3
            End Try
        End With

    End Function
    ''' <summary>
    ''' Recomputes one product's outgoing unit cost as a weighted average: (pcostoinventi +
    ''' ptotalentradas) divided by (pinventarioinicial + pentradasx), rounded to DecTot. The result
    ''' is written to pcostosalen only when both sums are positive. Example: 100 + 500 over 10 + 40
    ''' gives 12. A missing product, a sum of zero or less, or any exception (including GetDouble on
    ''' a NULL column) leaves pcostosalen unchanged, with nothing reported.
    ''' </summary>
    Private Sub SetCostoSalidaPonderado(ByVal ncodel As String)
        Dim dbbuilder As New MySql.Data.MySqlClient.MySqlConnectionStringBuilder()
        dbbuilder.Server = Ser_localHost
        dbbuilder.Database = DBGlobal
        dbbuilder.UserID = UserDordaBexRoot
        dbbuilder.Password = PassDordaBexRoot
        dbbuilder.ConnectionTimeout = 240
        With dbbuilder
            Try
                Dim elPrecio As Double = 0
                Using connection As New MySql.Data.MySqlClient.MySqlConnection(dbbuilder.ToString)
                    connection.Open()
                    Dim str As String = "select pcostoinventi,ptotalentradas,pinventarioinicial,pentradasx from productos where pcode=@pcode"
                    Dim command As New MySql.Data.MySqlClient.MySqlCommand(str, connection)
                    command.Parameters.AddWithValue("@pcode", ncodel)
                    Using reader As MySql.Data.MySqlClient.MySqlDataReader = command.ExecuteReader()
                        While reader.Read
                            Dim pcostoinvent As Double = reader.GetDouble("pcostoinventi")
                            Dim ptotalentradas As Double = reader.GetDouble("ptotalentradas")
                            Dim pinventarioinicial As Double = reader.GetDouble("pinventarioinicial")
                            Dim pentradasx As Double = reader.GetDouble("pentradasx")
                            Dim elsuper As Double = pcostoinvent + ptotalentradas
                            Dim realcantidad As Double = pinventarioinicial + pentradasx
                            If elsuper > 0 And realcantidad > 0 Then
                                elPrecio = My_Formati(elsuper / realcantidad, DecTot, 0)
                            End If
                        End While
                        connection.Close()
                    End Using
                End Using
                If elPrecio > 0 Then
                    CrearVarios("UPDATE productos SET pcostosalen=" & PrepararMontosDBLparaDB(elPrecio) & " WHERE pcode='" & ncodel & "'", 0)
                End If
            Catch ex As Exception

            End Try
        End With
    End Sub

    ''' <summary>
    ''' Adds Lacantidad units and lAtotal value to a site and to the entry totals pentradasx and
    ''' ptotalentradas, writes an entry history row, then recomputes the weighted cost. The
    ''' recompute comes after the update because it reads the new entry totals. Sites are parsed as
    ''' in Set_AutoconsumoCombos: "EX" is the general count and "D7" becomes pdeposito7.
    ''' </summary>
    Friend Function Set_IngresoExistenciasProducts(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal lAtotal As Double, ByVal mSitio As String, ByVal dnumero As String) As Integer
        Dim selactualizar As String = "pexiste=pexiste"
        Dim seleQty As String = "+" & PrepararMontosDBLparaDB(My_Formati(Lacantidad, 3, 0)) & ",pentradasx=pentradasx+" & PrepararMontosDBLparaDB(My_Formati(Lacantidad, 3, 0)) & ",ptotalentradas=ptotalentradas+" & PrepararMontosDBLparaDB(My_Formati(lAtotal, DecTot, 0))
        If mSitio <> "EX" Then
            Dim lug As Integer = Val(mSitio.Remove(0, 1))
            Dim namel As String = "pdeposito" & lug
            selactualizar = namel & "=" & namel
        End If
        Dim totalsite As String = selactualizar & seleQty
        If CrearVarios("UPDATE productos SET " & totalsite & " WHERE pcode='" & laIdenti & "'", 0) Then
            HistoricoMovimientosProductosDiarioLocaL(Main.LblFecaja.Text, laIdenti, "Ingreso por Ajuste", dnumero, My_Formati(Lacantidad, 3, 0), My_Formati(lAtotal, DecTot, 0), 0, 0)

            'actualizar costo
            SetCostoSalidaPonderado(laIdenti)
            Return 1
        Else
            Return 3
        End If
    End Function
    ''' <summary>
    ''' Receives Lacantidad combos by calling Set_IngresoExistenciasProducts for each component,
    ''' with cporc1 times Lacantidad units and ccosto times Lacantidad value. Each component
    ''' therefore gets its own history row and cost recompute, and the parent is not changed.
    ''' Returns 3 if any component fails, with earlier components already received.
    ''' </summary>
    Friend Function Set_IngresoExistenciasCombos(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal lAtotal As Double, ByVal mSitio As String, ByVal dnumero As String) As Integer

        Dim dbbuilder As New MySql.Data.MySqlClient.MySqlConnectionStringBuilder()
        dbbuilder.Server = Ser_localHost
        dbbuilder.Database = DBGlobal
        dbbuilder.UserID = UserDordaBexRoot
        dbbuilder.Password = PassDordaBexRoot
        dbbuilder.ConnectionTimeout = 240
        With dbbuilder
            Try
                Dim elloop As Integer = 0
                Using connection As New MySql.Data.MySqlClient.MySqlConnection(dbbuilder.ToString)
                    connection.Open()
                    Dim str As String = "select ccode2,ccosto,cventa1,cporc1,pdepaid FROM CombosS where ccode1=@ccode1 order by ccode2 asc"
                    Dim command As New MySql.Data.MySqlClient.MySqlCommand(str, connection)
                    command.Parameters.AddWithValue("@ccode1", laIdenti)
                    Using reader As MySql.Data.MySqlClient.MySqlDataReader = command.ExecuteReader()
                        While reader.Read
                            Dim itscode As String = reader.GetString("ccode2")
                            Dim itsqty As Double = reader.GetDouble("cporc1")
                            Dim theCosto As Double = reader.GetDouble("ccosto")
                            Dim thePrice As Double = reader.GetDouble("cventa1")
                            Dim elDepaid As Integer = reader.GetInt32("pdepaid")
                            ' CostoTotal is left unrounded here; Set_IngresoExistenciasProducts
                            ' rounds it to DecTot before writing.
                            Dim Cantidadvar As Double = itsqty * Lacantidad
                            Dim CostoTotal As Double = theCosto * Lacantidad
                            Dim yescrear As Integer = Set_IngresoExistenciasProducts(itscode, Cantidadvar, CostoTotal, mSitio, dnumero)
                            If yescrear <> 1 Then
                                elloop += 1
                            End If
                        End While
                        connection.Close()
                    End Using
                End Using
                If elloop > 0 Then
                    Return 3
                End If
                Return 1
            Catch ex As Exception
                Return 3
            End Try
        End With

    End Function

    ''' <summary>
    ''' Applies one stock entry or exit to a product in a single UPDATE. EntraOSale 1 subtracts and
    ''' any other value adds, both for each positive location amount times qtyEmpaque and for the
    ''' entry totals. The location amounts and qtyTotalCant are applied independently, and nothing
    ''' here checks that they agree. Example: an entry with exlocal 2, dep1 1, qtyEmpaque 10,
    ''' qtyTotalCant 3 and CostoXUni 1.5 builds pexiste+20, pdeposito1+10, pentradasx+30 and
    ''' ptotalentradas+45. Exits reduce pentradasx, not psalidasx.
    ''' </summary>
    Friend Function Set_IncluirExcluirExistProducts(ByVal laIdenti As String, ByVal qtyTotalCant As Double, ByVal qtyEmpaque As Double, ByVal CostoXUni As Double, ByVal exlocal As Double, ByVal dep1 As Double, ByVal dep2 As Double, ByVal dep3 As Double, ByVal dep4 As Double, ByVal dep5 As Double, ByVal dep6 As Double, ByVal dep7 As Double, ByVal dep8 As Double, ByVal dep9 As Double, ByVal dep10 As Double, ByVal Ndetalle As String, ByVal nrdoc As String, ByVal EntraOSale As Byte, ByVal npedido As Integer) As Boolean
        Dim theopc As String = "+"
        If qtyEmpaque = 0 Then qtyEmpaque = 1
        If EntraOSale = 1 Then
            theopc = "-"
        End If
        Dim yescrea As Boolean = False
        Dim eluposoy As String = "UPDATE productos Set "
        ' eluHay records whether a SET item has already been written, so a comma goes before every
        ' item except the first.
        Dim eluHay As Boolean = False
        Dim selActulizar As String = ""
        If exlocal > 0 Then
            Dim newqty As Double = exlocal * qtyEmpaque
            If eluHay Then
                eluposoy = eluposoy & ","
            End If
            eluposoy = eluposoy & "pexiste=pexiste" & theopc & PrepararMontosDBLparaDB(newqty)
            eluHay = True
        End If
        If dep1 > 0 Then
            Dim newqty As Double = dep1 * qtyEmpaque
            If eluHay Then
                eluposoy = eluposoy & ","
            End If
            eluposoy = eluposoy & "pdeposito1=pdeposito1" & theopc & PrepararMontosDBLparaDB(newqty)
            eluHay = True
        End If
        If dep2 > 0 Then
            Dim newqty As Double = dep2 * qtyEmpaque
            If eluHay Then
                eluposoy = eluposoy & ","
            End If
            eluposoy = eluposoy & "pdeposito2=pdeposito2" & theopc & PrepararMontosDBLparaDB(newqty)
            eluHay = True
        End If
        If dep3 > 0 Then
            Dim newqty As Double = dep3 * qtyEmpaque
            If eluHay Then
                eluposoy = eluposoy & ","
            End If
            eluposoy = eluposoy & "pdeposito3=pdeposito3" & theopc & PrepararMontosDBLparaDB(newqty)
            eluHay = True
        End If
        If dep4 > 0 Then
            Dim newqty As Double = dep4 * qtyEmpaque
            If eluHay Then
                eluposoy = eluposoy & ","
            End If
            eluposoy = eluposoy & "pdeposito4=pdeposito4" & theopc & PrepararMontosDBLparaDB(newqty)
            eluHay = True
        End If
        If dep5 > 0 Then
            Dim newqty As Double = dep5 * qtyEmpaque
            If eluHay Then
                eluposoy = eluposoy & ","
            End If
            eluposoy = eluposoy & "pdeposito5=pdeposito5" & theopc & PrepararMontosDBLparaDB(newqty)
            eluHay = True
        End If
        If dep6 > 0 Then
            Dim newqty As Double = dep6 * qtyEmpaque
            If eluHay Then
                eluposoy = eluposoy & ","
            End If
            eluposoy = eluposoy & "pdeposito6=pdeposito6" & theopc & PrepararMontosDBLparaDB(newqty)
            eluHay = True
        End If
        If dep7 > 0 Then
            Dim newqty As Double = dep7 * qtyEmpaque
            If eluHay Then
                eluposoy = eluposoy & ","
            End If
            eluposoy = eluposoy & "pdeposito7=pdeposito7" & theopc & PrepararMontosDBLparaDB(newqty)
            eluHay = True
        End If
        If dep8 > 0 Then
            Dim newqty As Double = dep8 * qtyEmpaque
            If eluHay Then
                eluposoy = eluposoy & ","
            End If
            eluposoy = eluposoy & "pdeposito8=pdeposito8" & theopc & PrepararMontosDBLparaDB(newqty)
            eluHay = True
        End If
        If dep9 > 0 Then
            Dim newqty As Double = dep9 * qtyEmpaque
            If eluHay Then
                eluposoy = eluposoy & ","
            End If
            eluposoy = eluposoy & "pdeposito9=pdeposito9" & theopc & PrepararMontosDBLparaDB(newqty)
            eluHay = True
        End If
        If dep10 > 0 Then
            Dim newqty As Double = dep10 * qtyEmpaque
            If eluHay Then
                eluposoy = eluposoy & ","
            End If
            eluposoy = eluposoy & "pdeposito10=pdeposito10" & theopc & PrepararMontosDBLparaDB(newqty)
            eluHay = True
        End If
        ' The entry totals are always appended, so a comma is added when any location item exists;
        ' with none, the SET starts directly with pentradasx.
        If eluHay Then
            eluposoy = eluposoy & ","
        End If
        Dim thetotal As Double = qtyTotalCant * qtyEmpaque
        Dim totapngo As Double = CostoXUni * thetotal
        eluposoy = eluposoy & "pentradasx=pentradasx" & theopc & PrepararMontosDBLparaDB(thetotal) & ",ptotalentradas=ptotalentradas" & theopc & PrepararMontosDBLparaDB(totapngo) & " WHERE pcode='" & laIdenti & "'"
        ' After a successful update, the weighted cost is recomputed from the new totals, and the
        ' history row records thetotal with the unit cost rather than the total value. Only
        ' entries (EntraOSale 0) also go to Inst_Ingresso_itemsINOut.
        If CrearVarios(eluposoy, 0) Then
            'actualizar costo
            SetCostoSalidaPonderado(laIdenti)
            HistoricoMovimientosProductosDiarioLocaL(Main.LblFecaja.Text, laIdenti, Ndetalle, nrdoc, thetotal, My_Formati(CostoXUni, DecTot, 1), EntraOSale, 0)
            If EntraOSale = 0 Then    'ingresos
                Inst_Ingresso_itemsINOut(laIdenti, Main.LblFecaja.Text, Ndetalle, thetotal, npedido)
            End If
            yescrea = True
        End If
        Return yescrea

    End Function
    ''' <summary>
    ''' Takes Lacantidad from the sending site for an outgoing transfer; "D1" to "D10" choose a
    ''' location and anything else the general count. No history row is written. Returns 1 or 3.
    ''' </summary>
    Friend Function Set_TRasladosEnviadosLocal(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal mSitio As String) As Integer
        Dim selactualizar As String = "pexiste=pexiste"
        Dim seleQty As String = "-" & PrepararMontosDBLparaDB(Lacantidad)
        If mSitio = "D1" Then
            selactualizar = "pdeposito1=pdeposito1"
        ElseIf mSitio = "D2" Then
            selactualizar = "pdeposito2=pdeposito2"
        ElseIf mSitio = "D3" Then
            selactualizar = "pdeposito3=pdeposito3"
        ElseIf mSitio = "D4" Then
            selactualizar = "pdeposito4=pdeposito4"
        ElseIf mSitio = "D5" Then
            selactualizar = "pdeposito5=pdeposito5"
        ElseIf mSitio = "D6" Then
            selactualizar = "pdeposito6=pdeposito6"
        ElseIf mSitio = "D7" Then
            selactualizar = "pdeposito7=pdeposito7"
        ElseIf mSitio = "D8" Then
            selactualizar = "pdeposito8=pdeposito8"
        ElseIf mSitio = "D9" Then
            selactualizar = "pdeposito9=pdeposito9"
        ElseIf mSitio = "D10" Then
            selactualizar = "pdeposito10=pdeposito10"
        End If
        Dim totalsite As String = selactualizar & seleQty
        If CrearVarios("UPDATE productos SET " & totalsite & " WHERE pcode='" & laIdenti & "'", 0) Then
            Return 1
        Else
            Return 3
        End If
    End Function

    ''' <summary>
    ''' Outgoing transfer of Lacantidad combos. Each component row, including pdepaid 4 rows, loses
    ''' cporc1 times Lacantidad at the site, with components read through the scratch DataGridView
    ''' as in Get_ExisteCombos. No components, a query failure or any failed update gives 3, and
    ''' earlier updates remain.
    ''' </summary>
    Friend Function Set_TRasladosEnviados_CombosLocal(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal mSitio As String) As Integer

        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return 3
        End If

        Dim dtgCombos As New DataGridView
        dtgCombos.AllowUserToAddRows = False
        dtgCombos.Columns.Clear()
        dtgCombos.Rows.Clear()

        dtgCombos.Columns.Add(0, "Cantidad")
        dtgCombos.Columns.Add(1, "Codigo")
        dtgCombos.Columns.Add(2, "Costo")
        dtgCombos.Columns.Add(3, "venta")
        dtgCombos.Columns.Add(4, "Tipo")

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select ccode2,ccosto,cventa1,cporc1,pdepaid FROM combosS where ccode1='" & laIdenti & "' order by ccode2 asc"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            dtgCombos.Rows.Clear()
            If MyData.Rows.Count > 0 Then
                For i As Integer = 0 To MyData.Rows.Count - 1 Step 1
                    Dim qty As Double = MyData.Rows(i).Item("cporc1").ToString
                    Dim elCosto As Double = MyData.Rows(i).Item("ccosto").ToString
                    Dim Precio As Double = MyData.Rows(i).Item("cventa1").ToString
                    dtgCombos.Rows.Add(qty, MyData.Rows(i).Item("ccode2").ToString, elCosto, Precio, MyData.Rows(i).Item("pdepaid").ToString)
                Next
                CN_Close(CoN)
            Else
                CN_Close(CoN)
                Return 3
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Return 3
        End Try

        Dim contdor As Integer = 0
        Dim cantidadvar As Double = 0
        For i As Integer = 0 To dtgCombos.RowCount - 1 Step 1
            ' Example: cporc1 0.5 for 6 combos sent from "D2" builds pdeposito2=pdeposito2-3.
            cantidadvar = dtgCombos.Item(0, i).Value * Lacantidad
            Dim selactualizar As String = "pexiste=pexiste"
            Dim seleQty As String = "-" & PrepararMontosDBLparaDB(cantidadvar)
            If mSitio = "D1" Then
                selactualizar = "pdeposito1=pdeposito1"
            ElseIf mSitio = "D2" Then
                selactualizar = "pdeposito2=pdeposito2"
            ElseIf mSitio = "D3" Then
                selactualizar = "pdeposito3=pdeposito3"
            ElseIf mSitio = "D4" Then
                selactualizar = "pdeposito4=pdeposito4"
            ElseIf mSitio = "D5" Then
                selactualizar = "pdeposito5=pdeposito5"
            ElseIf mSitio = "D6" Then
                selactualizar = "pdeposito6=pdeposito6"
            ElseIf mSitio = "D7" Then
                selactualizar = "pdeposito7=pdeposito7"
            ElseIf mSitio = "D8" Then
                selactualizar = "pdeposito8=pdeposito8"
            ElseIf mSitio = "D9" Then
                selactualizar = "pdeposito9=pdeposito9"
            ElseIf mSitio = "D10" Then
                selactualizar = "pdeposito10=pdeposito10"
            End If
            Dim totalsite As String = selactualizar & seleQty
            If CrearVarios("UPDATE productos SET " & totalsite & " WHERE pcode='" & dtgCombos.Item(1, i).Value & "'", 0) Then
                contdor += 1
            End If
        Next

        If contdor = dtgCombos.RowCount Then
            dtgCombos.Dispose()
            Return 1
        Else
            dtgCombos.Dispose()
            Return 3
        End If
    End Function

    ''' <summary>
    ''' Adds Lacantidad to the receiving site for an incoming transfer, with site codes as in
    ''' Set_TRasladosEnviadosLocal. No history row is written. Returns 1 or 3.
    ''' </summary>
    Friend Function Set_TRasladosRecibidos(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal mSitio As String) As Integer
        Dim selactualizar As String = "pexiste=pexiste"
        Dim seleQty As String = "+" & PrepararMontosDBLparaDB(Lacantidad)
        If mSitio = "D1" Then
            selactualizar = "pdeposito1=pdeposito1"
        ElseIf mSitio = "D2" Then
            selactualizar = "pdeposito2=pdeposito2"
        ElseIf mSitio = "D3" Then
            selactualizar = "pdeposito3=pdeposito3"
        ElseIf mSitio = "D4" Then
            selactualizar = "pdeposito4=pdeposito4"
        ElseIf mSitio = "D5" Then
            selactualizar = "pdeposito5=pdeposito5"
        ElseIf mSitio = "D6" Then
            selactualizar = "pdeposito6=pdeposito6"
        ElseIf mSitio = "D7" Then
            selactualizar = "pdeposito7=pdeposito7"
        ElseIf mSitio = "D8" Then
            selactualizar = "pdeposito8=pdeposito8"
        ElseIf mSitio = "D9" Then
            selactualizar = "pdeposito9=pdeposito9"
        ElseIf mSitio = "D10" Then
            selactualizar = "pdeposito10=pdeposito10"
        End If
        Dim totalsite As String = selactualizar & seleQty
        If CrearVarios("UPDATE productos SET " & totalsite & " WHERE pcode='" & laIdenti & "'", 0) Then
            Return 1
        Else
            Return 3
        End If
    End Function

    ''' <summary>
    ''' Incoming transfer of Lacantidad combos: each component row gets cporc1 times Lacantidad
    ''' added at the site, through a reader on its own connection. The parent is not changed. A
    ''' combo with no components returns 1.
    ''' </summary>
    Friend Function Set_TRasladosRecibidos_Combos(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal mSitio As String) As Integer

        Dim dbbuilder As New MySql.Data.MySqlClient.MySqlConnectionStringBuilder()
        dbbuilder.Server = Ser_localHost
        dbbuilder.Database = DBGlobal
        dbbuilder.UserID = UserDordaBexRoot
        dbbuilder.Password = PassDordaBexRoot
        dbbuilder.ConnectionTimeout = 240
        With dbbuilder
            Try
                Dim elloop As Integer = 0
                Using connection As New MySql.Data.MySqlClient.MySqlConnection(dbbuilder.ToString)
                    connection.Open()
                    Dim str As String = "select ccode2,ccosto,cventa1,cporc1,pdepaid FROM CombosS where ccode1=@ccode1 order by ccode2 asc"
                    Dim command As New MySql.Data.MySqlClient.MySqlCommand(str, connection)
                    command.Parameters.AddWithValue("@ccode1", laIdenti)
                    Using reader As MySql.Data.MySqlClient.MySqlDataReader = command.ExecuteReader()
                        While reader.Read
                            Dim itscode As String = reader.GetString("ccode2")
                            Dim itsqty As Double = reader.GetDouble("cporc1")
                            Dim theCosto As Double = reader.GetDouble("ccosto")
                            Dim thePrice As Double = reader.GetDouble("cventa1")
                            Dim elDepaid As Integer = reader.GetInt32("pdepaid")
                            Dim Cantidadvar As Double = itsqty * Lacantidad

                            Dim selactualizar As String = "pexiste=pexiste"
                            Dim seleQty As String = "+" & PrepararMontosDBLparaDB(Cantidadvar)
                            If mSitio = "D1" Then
                                selactualizar = "pdeposito1=pdeposito1"
                            ElseIf mSitio = "D2" Then
                                selactualizar = "pdeposito2=pdeposito2"
                            ElseIf mSitio = "D3" Then
                                selactualizar = "pdeposito3=pdeposito3"
                            ElseIf mSitio = "D4" Then
                                selactualizar = "pdeposito4=pdeposito4"
                            ElseIf mSitio = "D5" Then
                                selactualizar = "pdeposito5=pdeposito5"
                            ElseIf mSitio = "D6" Then
                                selactualizar = "pdeposito6=pdeposito6"
                            ElseIf mSitio = "D7" Then
                                selactualizar = "pdeposito7=pdeposito7"
                            ElseIf mSitio = "D8" Then
                                selactualizar = "pdeposito8=pdeposito8"
                            ElseIf mSitio = "D9" Then
                                selactualizar = "pdeposito9=pdeposito9"
                            ElseIf mSitio = "D10" Then
                                selactualizar = "pdeposito10=pdeposito10"
                            End If
                            Dim totalsite As String = selactualizar & seleQty
                            ' Failures are counted and reported as 3 after the loop; components
                            ' updated before a failure keep their new counts.
                            If Not CrearVarios("UPDATE productos SET " & totalsite & " WHERE pcode='" & itscode & "'", 0) Then
                                elloop += 1
                            End If
                        End While
                        connection.Close()
                    End Using
                End Using
                If elloop > 0 Then
                    Return 3
                End If
                Return 1
            Catch ex As Exception
                Return 3
            End Try
        End With
    End Function

    ''' <summary>
    ''' Loads a product's counts from the branch database into the same cache fields, through
    ''' ConectaLe3 with CoNsus and MyCommandsUS. pmedida is not selected, so every value is rounded
    ''' to 3 places instead of by unit. The shared MyAdapter gets MyCommandsUS as its SelectCommand,
    ''' and the next local load sets it back. Returns True only when a row was found.
    ''' </summary>
    Private Function Set_RellenarExistenciasRemotas(ByVal laidenti As String) As Boolean

        ' As with the local loader, a failed connection returns before the fields are zeroed, so
        ' they keep the previous product's values.
        If Not ConectaLe3(Suc_localHost.ToString, UserDordaBexRoot, PassDordaBexRoot, Suc_Global.ToString) Then
            Return False
        End If

        MyCommandsUS.Connection = CoNsus
        Dim aPartacad As String = ""
        Dim existe As Boolean
        MyData = New DataTable
        Dim willpartacad As Boolean = True
        '-----------------------traigo las existencias y demas-----------------
        aPartacad = ",papartado"
        MyCommandsUS.CommandText = "select pexiste,pdeposito1,pdeposito2,pdeposito3,pdeposito4,pdeposito5,pdeposito6,pdeposito7,pdeposito8,pdeposito9,pdeposito10,pcomprometido" & aPartacad & ",pproduce,pmoneydif FROM productos where pcode='" & laidenti & "'"

        Lexist = 0 : Ldep1 = 0 : Ldep2 = 0 : Ldep3 = 0 : Ldep4 = 0 : Ldep5 = 0 : Ldep6 = 0 : Ldep7 = 0 : Ldep8 = 0 : Ldep9 = 0 : Ldep10 = 0 : Lcomprmtd = 0 : Lapart = 0 : Lprduc = 0 : Lvmoney = 0
        existe = False
        Try
            MyAdapter.SelectCommand = MyCommandsUS
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                Lexist = My_Formati(MyData.Rows(0).Item("pexiste").ToString, 3, 0)
                Ldep1 = My_Formati(MyData.Rows(0).Item("pdeposito1").ToString, 3, 0)
                Ldep2 = My_Formati(MyData.Rows(0).Item("pdeposito2").ToString, 3, 0)
                Ldep3 = My_Formati(MyData.Rows(0).Item("pdeposito3").ToString, 3, 0)
                Ldep4 = My_Formati(MyData.Rows(0).Item("pdeposito4").ToString, 3, 0)
                Ldep5 = My_Formati(MyData.Rows(0).Item("pdeposito5").ToString, 3, 0)
                Ldep6 = My_Formati(MyData.Rows(0).Item("pdeposito6").ToString, 3, 0)
                Ldep7 = My_Formati(MyData.Rows(0).Item("pdeposito7").ToString, 3, 0)
                Ldep8 = My_Formati(MyData.Rows(0).Item("pdeposito8").ToString, 3, 0)
                Ldep9 = My_Formati(MyData.Rows(0).Item("pdeposito9").ToString, 3, 0)
                Ldep10 = My_Formati(MyData.Rows(0).Item("pdeposito10").ToString, 3, 0)
                Lcomprmtd = My_Formati(MyData.Rows(0).Item("pcomprometido").ToString, 3, 0)
                willpartacad = True
                Lapart = My_Formati(MyData.Rows(0).Item("papartado").ToString, 3, 0)
                Lprduc = My_Formati(MyData.Rows(0).Item("pproduce").ToString, 3, 0)
                Lvmoney = Val(MyData.Rows(0).Item("pmoneydif").ToString)
                existe = True
            End If
            CN_Close(CoNsus)
            Return existe
        Catch ex As Exception
            CN_Close(CoNsus)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends one transfer line to the branch by inserting a trasladomain row there through
    ''' CrearVariosSuc. Text fields are cut to 100 characters for the description and 50 for the
    ''' user and machine names. Returns 1 when the branch insert succeeds and 3 otherwise.
    ''' </summary>
    Friend Function Set_TrasladarProductoToMainEnSuc(ByVal ts_idorder As Integer, ByVal ts_dateorder As String, ByVal ts_tipotras As Byte, ByVal ts_code As String, ByVal ts_describe As String, ByVal ts_quanty As Double, ByVal ts_costoFCT As Double, ByVal ts_costodirecto As Double, ByVal ts_costoIndirecto As Double, ByVal ts_costofull As Double, ByVal ts_costototalPor As Double, ByVal ts_ubicfrom As Integer, ByVal ts_ubiclocal As Integer, ByVal ts_lotes As String, ByVal ts_fechalote As String, ByVal ts_talla As Integer, ByVal ts_color As Integer, ByVal ts_tipodoc As Integer, ByVal ts_userfrom As String, ByVal ts_pcfrom As String, ByVal ts_userlocal As String, ByVal ts_pclocal As String, ByVal ts_dateprocess As String, ByVal ts_pv1 As Double, ByVal ts_pr1 As Double, ByVal ts_pv2 As Double, ByVal ts_pr2 As Double, ByVal ts_pv3 As Double, ByVal ts_pr3 As Double, ByVal ts_pv4 As Double, ByVal ts_pr4 As Double, ByVal ts_pv5 As Double, ByVal ts_pr5 As Double, ByVal ts_moneda As Byte, ByVal ts_d0 As Double, ByVal ts_d1 As Double, ByVal ts_d2 As Double, ByVal ts_d3 As Double, ByVal ts_d4 As Double, ByVal ts_d5 As Double, ByVal ts_d6 As Double, ByVal ts_d7 As Double, ByVal ts_d8 As Double, ByVal ts_d9 As Double, ByVal ts_d10 As Double, ByVal ts_fail As Double) As Integer

        If ts_fechalote = "" Then
            ts_fechalote = "1999-01-01"
        End If
        Dim tql As String = "INSERT INTO trasladomain(ts_idorder,ts_dateorder,ts_tipotras,ts_code,ts_describe,ts_quanty,ts_costofct,ts_costodirecto,ts_costoindirecto,ts_costofull,ts_ubicfrom,ts_ubiclocal,ts_lotes,ts_fechalote,ts_talla,ts_color,ts_tipodoc,ts_userfrom,ts_pcfrom,ts_userlocal,ts_pclocal,ts_dateprocess,ts_pv1,ts_pr1,ts_pv2,ts_pr2,ts_pv3,ts_pr3,ts_pv4,ts_pr4,ts_pv5,ts_pr5,ts_moneda,ts_d0,ts_d1,ts_d2,ts_d3,ts_d4,ts_d5,ts_d6,ts_d7,ts_d8,ts_d9,ts_d10,ts_fail) VALUES(" & ts_idorder & ",'" & FechaFormatedYMD(ts_dateorder) & "'," & ts_tipotras & ",'" & ts_code & "','" & Left(ts_describe, 100) & "'," & PrepararMontosDBLparaDB(ts_quanty) & "," & PrepararMontosDBLparaDB(ts_costoFCT) & "," & PrepararMontosDBLparaDB(ts_costodirecto) & "," & PrepararMontosDBLparaDB(ts_costoIndirecto) & "," & PrepararMontosDBLparaDB(ts_costofull) & "," & ts_ubicfrom & "," & ts_ubiclocal & ",'" & ts_lotes & "','" & FechaFormatedYMD(ts_fechalote) & "'," & ts_talla & "," & ts_color & "," & ts_tipodoc & ",'" & Left(ts_userfrom, 50) & "','" & Left(ts_pcfrom, 50) & "','" & Left(ts_userlocal, 50) & "','" & Left(ts_pclocal, 50) & "','" & FechaFormatedYMD(ts_dateprocess) & "'," & PrepararMontosDBLparaDB(ts_pv1) & "," & PrepararMontosDBLparaDB(ts_pr1) & "," & PrepararMontosDBLparaDB(ts_pv2) & "," & PrepararMontosDBLparaDB(ts_pr2) & "," & PrepararMontosDBLparaDB(ts_pv3) & "," & PrepararMontosDBLparaDB(ts_pr3) & "," & PrepararMontosDBLparaDB(ts_pv4) & "," & PrepararMontosDBLparaDB(ts_pr4) & "," & PrepararMontosDBLparaDB(ts_pv5) & "," & PrepararMontosDBLparaDB(ts_pr5) & "," & ts_moneda & "," & PrepararMontosDBLparaDB(ts_d0) & "," & PrepararMontosDBLparaDB(ts_d1) & "," & PrepararMontosDBLparaDB(ts_d2) & "," & PrepararMontosDBLparaDB(ts_d3) & "," & PrepararMontosDBLparaDB(ts_d4) & "," & PrepararMontosDBLparaDB(ts_d5) & "," & PrepararMontosDBLparaDB(ts_d6) & "," & PrepararMontosDBLparaDB(ts_d7) & "," & PrepararMontosDBLparaDB(ts_d8) & "," & PrepararMontosDBLparaDB(ts_d9) & "," & PrepararMontosDBLparaDB(ts_d10) & "," & PrepararMontosDBLparaDB(ts_fail) & ")"
        If CrearVariosSuc(Suc_localHost.ToString, UserDordaBexRoot, PassDordaBexRoot, Suc_Global.ToString, tql, 1) Then
            ' The local ptrasladoenviado grows only after the branch insert succeeds; this
            ' update's own result does not change the return value.
            CrearVarios("UPDATE productos SET ptrasladoenviado=ptrasladoenviado+" & PrepararMontosDBLparaDB(ts_quanty) & " WHERE pcode='" & ts_code & "'", 0)
            Return 1
        Else
            Return 3
        End If
    End Function

    ''' <summary>
    ''' Marks a trasladomain row as processed by setting ts_tipotras to Nopcion and writing the
    ''' local user and machine, the process date and the per-location received amounts. The row is
    ''' found by order id, code and ts_quanty, so ts_quant must format to the same value that was
    ''' stored when the row was inserted. The update runs through CrearVarios, while the insert in
    ''' Set_TrasladarProductoToMainEnSuc goes through CrearVariosSuc.
    ''' </summary>
    Friend Function Set_MarcarTrasladadoRecibidoFromMain(ByVal ts_idorder As Integer, ByVal Nopcion As Short, ByVal ts_dateprocess As String, ByVal ts_userlocal As String, ByVal ts_pclocal As String, ByVal ts_code As String, ByVal ts_quant As Double, ByVal ts_d0 As Double, ByVal ts_d1 As Double, ByVal ts_d2 As Double, ByVal ts_d3 As Double, ByVal ts_d4 As Double, ByVal ts_d5 As Double, ByVal ts_d6 As Double, ByVal ts_d7 As Double, ByVal ts_d8 As Double, ByVal ts_d9 As Double, ByVal ts_d10 As Double, ByVal ts_fail As Double) As Boolean

        If ts_dateprocess = "" Then
            ts_dateprocess = "1999-01-01"
        End If


        Dim tql As String = "Update trasladomain set ts_tipotras=" & Nopcion & ",ts_userlocal='" & ts_userlocal & "',ts_pclocal='" & ts_pclocal & "',ts_dateprocess='" & FechaFormatedYMD(ts_dateprocess) & "',ts_d0=" & PrepararMontosDBLparaDB(ts_d0) & ",ts_d1=" & PrepararMontosDBLparaDB(ts_d1) & ",ts_d2=" & PrepararMontosDBLparaDB(ts_d2) & ",ts_d3=" & PrepararMontosDBLparaDB(ts_d3) & ",ts_d4=" & PrepararMontosDBLparaDB(ts_d4) & ",ts_d5=" & PrepararMontosDBLparaDB(ts_d5) & ",ts_d6=" & PrepararMontosDBLparaDB(ts_d6) & ",ts_d7=" & PrepararMontosDBLparaDB(ts_d7) & ",ts_d8=" & PrepararMontosDBLparaDB(ts_d8) & ",ts_d9=" & PrepararMontosDBLparaDB(ts_d9) & ",ts_fail=" & PrepararMontosDBLparaDB(ts_fail) & ",ts_d10=" & PrepararMontosDBLparaDB(ts_d10) & " where ts_idorder=" & ts_idorder & " and ts_code='" & ts_code & "' and ts_quanty=" & PrepararMontosDBLparaDB(ts_quant)
        If CrearVarios(tql, 1) Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Applies a received transfer to the local product. It overwrites pcosto, pcostoreal, pgastos
    ''' and the five price and percentage pairs with the sender's values, adds ts_quanty to
    ''' ptrasladorecibido, and adds each positive per-location amount to its column. pgastos and
    ''' pdesc1 both receive ts_costodirecto. Returns 1 when the product update succeeds and 3
    ''' otherwise.
    ''' </summary>
    Friend Function Set_TrasladoRecibidoAplicadoFromMain(ByVal ts_idorder As Integer, ByVal ts_tipotras As Integer, ByVal ts_code As String, ByVal ts_describe As String, ByVal ts_quanty As Double, ByVal ts_costoFCT As Double, ByVal ts_costodirecto As Double, ByVal ts_costoIndirecto As Double, ByVal ts_costofull As Double, ByVal ts_costototalPor As Double, ByVal ts_ubicfrom As Integer, ByVal ts_ubiclocal As Integer, ByVal ts_lotes As String, ByVal ts_fechalote As String, ByVal ts_talla As Integer, ByVal ts_color As Integer, ByVal ts_tipodoc As Integer, ByVal ts_userlocal As String, ByVal ts_pclocal As String, ByVal ts_dateprocess As String, ByVal ts_pv1 As Double, ByVal ts_pr1 As Double, ByVal ts_pv2 As Double, ByVal ts_pr2 As Double, ByVal ts_pv3 As Double, ByVal ts_pr3 As Double, ByVal ts_pv4 As Double, ByVal ts_pr4 As Double, ByVal ts_pv5 As Double, ByVal ts_pr5 As Double, ByVal ts_moneda As Short, ByVal ts_d0 As Double, ByVal ts_d1 As Double, ByVal ts_d2 As Double, ByVal ts_d3 As Double, ByVal ts_d4 As Double, ByVal ts_d5 As Double, ByVal ts_d6 As Double, ByVal ts_d7 As Double, ByVal ts_d8 As Double, ByVal ts_d9 As Double, ByVal ts_d10 As Double, ByVal ts_fail As Double) As Short

        If ts_fechalote = "" Then
            ts_fechalote = "1999-01-01"
        End If

        '-------------------------------------seran actualizados en la Brancha------------------------

        Dim actual As String = ""
        ' Each item begins with a comma because it follows the ptrasladorecibido term. Example:
        ' ts_d0 5 and ts_d3 2 give ,pexiste=pexiste+5,pdeposito3=pdeposito3+2; amounts of 0 or
        ' less add nothing.
        If ts_d0 > 0 Then
            actual = actual & ",pexiste=pexiste+" & PrepararMontosDBLparaDB(ts_d0)
        End If
        If ts_d1 > 0 Then
            actual = actual & ",pdeposito1=pdeposito1+" & PrepararMontosDBLparaDB(ts_d1)
        End If
        If ts_d2 > 0 Then
            actual = actual & ",pdeposito2=pdeposito2+" & PrepararMontosDBLparaDB(ts_d2)
        End If
        If ts_d3 > 0 Then
            actual = actual & ",pdeposito3=pdeposito3+" & PrepararMontosDBLparaDB(ts_d3)
        End If
        If ts_d4 > 0 Then
            actual = actual & ",pdeposito4=pdeposito4+" & PrepararMontosDBLparaDB(ts_d4)
        End If
        If ts_d5 > 0 Then
            actual = actual & ",pdeposito5=pdeposito5+" & PrepararMontosDBLparaDB(ts_d5)
        End If
        If ts_d6 > 0 Then
            actual = actual & ",pdeposito6=pdeposito6+" & PrepararMontosDBLparaDB(ts_d6)
        End If
        If ts_d7 > 0 Then
            actual = actual & ",pdeposito7=pdeposito7+" & PrepararMontosDBLparaDB(ts_d7)
        End If
        If ts_d8 > 0 Then
            actual = actual & ",pdeposito8=pdeposito8+" & PrepararMontosDBLparaDB(ts_d8)
        End If
        If ts_d9 > 0 Then
            actual = actual & ",pdeposito9=pdeposito9+" & PrepararMontosDBLparaDB(ts_d9)
        End If
        If ts_d10 > 0 Then
            actual = actual & ",pdeposito10=pdeposito10+" & PrepararMontosDBLparaDB(ts_d10)
        End If

        '------------------------------------Fin actual----------------------------------------------
        Dim tql As String = "UPDATE productos SET pcosto=" & PrepararMontosDBLparaDB(ts_costofull) & ",pcostoreal=" & PrepararMontosDBLparaDB(ts_costoFCT) & ",pgastos=" & PrepararMontosDBLparaDB(ts_costodirecto) & ",pdesc1=" & PrepararMontosDBLparaDB(ts_costodirecto) & ",pventa1=" & PrepararMontosDBLparaDB(ts_pv1) & ",pporc1=" & PrepararMontosDBLparaDB(ts_pr1) & ",pventa2=" & PrepararMontosDBLparaDB(ts_pv2) & ",pporc2=" & PrepararMontosDBLparaDB(ts_pr2) & ",pventa3=" & PrepararMontosDBLparaDB(ts_pv3) & ",pporc3=" & PrepararMontosDBLparaDB(ts_pr3) & ",pventa4=" & PrepararMontosDBLparaDB(ts_pv4) & ",pporc4=" & PrepararMontosDBLparaDB(ts_pr4) & ",pventa5=" & PrepararMontosDBLparaDB(ts_pv5) & ",pporc5=" & PrepararMontosDBLparaDB(ts_pr5) & ",ptrasladorecibido=ptrasladorecibido+" & PrepararMontosDBLparaDB(ts_quanty) & actual & " WHERE pcode='" & ts_code & "';"
        If CrearVarios(tql, 1) Then
            ' The transfer row is marked with option 1 and the date shown in Main.LblFecaja rather
            ' than ts_dateprocess; the marking's result does not affect the return value.
            Set_MarcarTrasladadoRecibidoFromMain(ts_idorder, 1, Main.LblFecaja.Text, ts_userlocal, ts_pclocal, ts_code, ts_quanty, ts_d0, ts_d1, ts_d2, ts_d3, ts_d4, ts_d5, ts_d6, ts_d7, ts_d8, ts_d9, ts_d10, ts_fail)
            Return 1
        Else
            Return 3
        End If

    End Function
    ''' <summary>
    ''' Writes a movement row to the branch moveproducts table after loading the product from the
    ''' branch. The closing existence adds the general count, the ten locations and the committed,
    ''' reserved and in-production totals, rounded to 3 places. If the branch product cannot be
    ''' loaded, no row is written and False comes back.
    ''' </summary>
    Friend Function HistoricoMovimientosProductosDiarioSucursal(ByVal lafecha1 As String, ByVal elcodigo As String, ByVal descrip As String, ByVal NroDoc As String, ByVal SuCantidad As Double, ByVal SuPrecio As Double, ByVal EntraSaleInt As Short, ByVal InternalCode As Integer) As Boolean
        Dim yescrear As Boolean = False
        If Set_RellenarExistenciasRemotas(elcodigo) Then
            Dim existoest As Double = My_Formati(Lexist + Ldep1 + Ldep2 + Ldep3 + Ldep4 + Ldep5 + Ldep6 + Ldep7 + Ldep8 + Ldep9 + Ldep10 + Lcomprmtd + Lapart + Lprduc, 3, 0)
            ' Replace swaps commas for dots in the quantity, price and existence so they read as
            ' SQL numbers under a decimal-comma culture, and apostrophes are stripped from the
            ' description only.
            If CrearVariosSuc(Suc_localHost.ToString, UserDordaBexRoot, PassDordaBexRoot, Suc_Global.ToString, "INSERT INTO moveproducts(mcode,mdate,mdescribe,mdoc,mcantidad,mcosto,mmoney,mlink,mprser,mexistefinal,mdocinternal) VALUES('" & elcodigo & "','" & FechaFormatedYMD(lafecha1) & "','" & Replace(descrip, "'", "") & "','" & NroDoc & "'," & Replace(SuCantidad, ",", ".") & "," & Replace(SuPrecio, ",", ".") & "," & Lvmoney & "," & EntraSaleInt & "," & 0 & "," & Replace(existoest, ",", ".") & "," & InternalCode & ")", 0) Then
                yescrear = True
            End If
        End If
        Return yescrear

    End Function

    ''' <summary>
    ''' Local counterpart of the branch history writer. It reloads the product locally, sums the
    ''' same totals into mexistefinal and inserts into Moveproducts with mprser 0. Example: pexiste
    ''' 5, pcomprometido 2 and papartado 1 give 8. Because it reloads the cache, a caller must read
    ''' any cached counts it needs before calling it.
    ''' </summary>
    Friend Function HistoricoMovimientosProductosDiarioLocaL(ByVal lafecha1 As String, ByVal elcodigo As String, ByVal descrip As String, ByVal NroDoc As String, ByVal SuCantidad As Double, ByVal SuPrecio As Double, ByVal EntraSaleInt As Short, ByVal InternalCode As Integer) As Boolean
        Dim yescrear As Boolean = False
        If Set_RellenarExistenciasLocales(elcodigo) Then
            Dim existoest As Double = My_Formati(Lexist + Ldep1 + Ldep2 + Ldep3 + Ldep4 + Ldep5 + Ldep6 + Ldep7 + Ldep8 + Ldep9 + Ldep10 + Lcomprmtd + Lapart + Lprduc, 3, 0)
            If CrearVarios("INSERT INTO Moveproducts(mcode,mdate,mdescribe,mdoc,mcantidad,mcosto,mmoney,mlink,mprser,mexistefinal,mdocinternal) VALUES('" & elcodigo & "','" & FechaFormatedYMD(lafecha1) & "','" & Replace(descrip, "'", "") & "','" & NroDoc & "'," & Replace(SuCantidad, ",", ".") & "," & Replace(SuPrecio, ",", ".") & "," & Lvmoney & "," & EntraSaleInt & "," & 0 & "," & Replace(existoest, ",", ".") & "," & InternalCode & ")", 0) Then
                yescrear = True
            End If
        End If
        Return yescrear
    End Function
    ''' <summary>
    ''' Writes a service history row, only when the service exists, with mexistefinal 0 and mprser
    ''' 1. No product is loaded here, so mmoney takes Lvmoney from whichever product was last loaded
    ''' into the cache.
    ''' </summary>
    Friend Function HistoricoMovimientosServicioDiarioLocaL(ByVal lafecha1 As String, ByVal elcodigo As String, ByVal descrip As String, ByVal NroDoc As String, ByVal SuCantidad As Double, ByVal SuPrecio As Double, ByVal EntraSaleInt As Short, ByVal InternalCode As Integer) As Boolean
        Dim yescrear As Boolean = False
        If Get_ExisteServicio(elcodigo) <> 0 Then
            Dim existoest As Double = 0
            If CrearVarios("INSERT INTO Moveproducts(mcode,mdate,mdescribe,mdoc,mcantidad,mcosto,mmoney,mlink,mprser,mexistefinal,mdocinternal) VALUES('" & elcodigo & "','" & FechaFormatedYMD(lafecha1) & "','" & Replace(descrip, "'", "") & "','" & NroDoc & "'," & Replace(SuCantidad, ",", ".") & "," & Replace(SuPrecio, ",", ".") & "," & Lvmoney & "," & EntraSaleInt & "," & 1 & "," & Replace(existoest, ",", ".") & "," & InternalCode & ")", 0) Then
                yescrear = True
            End If
        End If
        Return yescrear
    End Function
    ''' <summary>
    ''' Appends one tab-separated line to a monthly file under RutaMain and EmpFolder and returns 1,
    ''' or 0 on any error. The month tag is the two-digit month, a dash and the year taken from
    ''' lafecha1 through CDate, so parsing follows the current culture. File number 1 is fixed, so
    ''' it must not be open elsewhere at the time; FileOpen would then throw and the method would
    ''' return 0.
    ''' </summary>
    Friend Function Reportar_ServiciosCtrls(ByVal lafecha1 As String, ByVal elcodigo As String, ByVal descrip As String, ByVal conceptol As String, ByVal NroDoc As String, ByVal SuCantidad As Double, ByVal subTotal As Double, ByVal EntraSaleInt As Short, ByVal tottaxall As Double) As Integer
        Try
            Dim newfecha As Date = CDate(lafecha1)
            Dim mfolder As String = Format$(newfecha.Month, "00") & "-" & newfecha.Year
            Dim miruta As String = RutaMain.ToString & EmpFolder & "Data\fSCTRLS-IN" & mfolder & ".Res"
            ' OpenMode.Append creates the file when it does not exist and otherwise adds to its
            ' end.
            FileOpen(1, miruta, OpenMode.Append)
            Dim miregistr As String = lafecha1 & vbTab & elcodigo & vbTab & descrip & vbTab & conceptol & vbTab & NroDoc & vbTab & SuCantidad & vbTab & subTotal & vbTab & tottaxall & vbTab & EntraSaleInt
            PrintLine(1, miregistr)
            FileClose(1)
            Return 1
        Catch ex As Exception
            FileClose(1)
            Return 0
        End Try
    End Function
End Class
