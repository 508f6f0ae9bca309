' Builds a read-only inventory statistics grid from values the form already shows in its labels
' and text boxes, and switches the product entry controls between viewing and editing.
' IEstadistica always resets the grid through CleanEstaiscuica first, which also rebuilds the four
' columns that every later row fills in order: description, quantity, average and total. It then
' adds stock over the main existence box and ten deposit boxes, and appends sectioned rows for
' initial stock, entries, exits, balances and today's figures. CrearFromCompras prepares a new
' product by loading combo defaults, unlocking controls through Inv_bloqCotroles and then
' re-locking stock, cost and price fields unless lblcrearaqui reads zero. The remaining handlers
' open the department dialogs, move focus on Enter and filter typed characters.
Imports System.ComponentModel
Imports System.Data.SqlClient

Partial Public Class invent
    Inherits Form

#Disable Warning BC42105, BC42106 ' Función no hace que todas las rutas de acceso devuelvan un valor
    ''' <summary>
    ''' Rebuilds the statistics grid from the form's current labels. The grid is cleared before
    ''' replyd is checked, so a call with False leaves only the empty column headers. Unguarded CDbl
    ''' calls on lblcostoponderado and the today labels throw on non-numeric text. The Catch then
    ''' clears the grid again, so either every row is shown or none is, never a partial table.
    ''' </summary>
    Private Sub IEstadistica(ByVal replyd As Boolean)
        CleanEstaiscuica() ' Actualizar Estadisticas
        If replyd = False Then : Exit Sub : End If
        Try
            '@@ -- Calculo de acumulacion en general ---
            Dim SumDepo As Double = 0
            ' SumDepo holds total stock over all locations; SumExistencia is a scratch value reset
            ' to 0 before each box. Without that reset, a non-numeric box would add the previous
            ' box's value a second time.
            Dim SumExistencia As Double = 0

            ' @ EXISTENCIAS
            SumExistencia = 0
            ' A box counts only if IsNumeric accepts its text; otherwise it adds 0. Example:
            ' existence "5", deposit 1 "abc", deposit 2 "3" and the rest empty gives SumDepo = 8.
            If IsNumeric(Me.txtexistencia.Text) Then
                SumExistencia = Me.txtexistencia.Text
            End If
            SumDepo = SumDepo + SumExistencia
            ' @ DEPOSITOS
            SumExistencia = 0
            If IsNumeric(Me.txtdeposito1.Text) Then
                SumExistencia = Me.txtdeposito1.Text
            End If
            SumDepo = SumDepo + SumExistencia
            SumExistencia = 0
            If IsNumeric(Me.txtdeposito2.Text) Then
                SumExistencia = Me.txtdeposito2.Text
            End If
            SumDepo = SumDepo + SumExistencia
            SumExistencia = 0
            If IsNumeric(Me.txtdeposito3.Text) Then
                SumExistencia = Me.txtdeposito3.Text
            End If
            SumDepo = SumDepo + SumExistencia
            SumExistencia = 0
            If IsNumeric(Me.txtdeposito4.Text) Then
                SumExistencia = Me.txtdeposito4.Text
            End If
            SumDepo = SumDepo + SumExistencia
            SumExistencia = 0
            If IsNumeric(Me.txtdeposito5.Text) Then
                SumExistencia = Me.txtdeposito5.Text
            End If
            SumDepo = SumDepo + SumExistencia
            SumExistencia = 0
            If IsNumeric(Me.txtdeposito6.Text) Then
                SumExistencia = Me.txtdeposito6.Text
            End If
            SumDepo = SumDepo + SumExistencia
            SumExistencia = 0
            If IsNumeric(Me.txtdeposito7.Text) Then
                SumExistencia = Me.txtdeposito7.Text
            End If
            SumDepo = SumDepo + SumExistencia
            SumExistencia = 0
            If IsNumeric(Me.txtdeposito8.Text) Then
                SumExistencia = Me.txtdeposito8.Text
            End If
            SumDepo = SumDepo + SumExistencia
            SumExistencia = 0
            If IsNumeric(Me.txtdeposito9.Text) Then
                SumExistencia = Me.txtdeposito9.Text
            End If
            SumDepo = SumDepo + SumExistencia
            SumExistencia = 0
            If IsNumeric(Me.txtdeposito10.Text) Then
                SumExistencia = Me.txtdeposito10.Text
            End If
            SumDepo = SumDepo + SumExistencia

            SumExistencia = 0
            ' The total available stock is formatted with the format that DevFormatoUnidadINT
            ' returns for the unit selected in cmbuni.
            lblmaxexisteavailable.Text = My_Formati(SumDepo, DevFormatoUnidadINT(cmbuni.Text), 1)

            ' A section header row fills only the description cell. The next three lines style the
            ' last row through RowCount - 1, so they must come right after this Add and before any
            ' other row is added.
            DbEstadistics.Rows.Add(New Object() {"INVENTARIO INICIAL"})

            DbEstadistics.Item(0, DbEstadistics.RowCount - 1).Style.Font = New Font("Arial", 12, FontStyle.Bold)
            DbEstadistics.Item(0, DbEstadistics.RowCount - 1).Style.BackColor = Color.DarkGray
            DbEstadistics.Item(0, DbEstadistics.RowCount - 1).Style.ForeColor = Color.Yellow

            '---------- Acumula INVENTARIO INICIAL ------------
            Dim Sumtotalcos As Double = 0
            ' Running totals by block: Sumuntotal/Sumtotalcos for initial stock,
            ' Sumuntotalde/Sumtotalcosde for entries, and Sumuntotaldefi/Sumtotalcosfi for exits.
            ' Sumuntaun, Sumuntac and Sumuntacto are per-row scratch values for quantity, total
            ' cost and unit cost.
            Dim Sumuntotal As Double = 0
            Dim Sumtotalcosde As Double = 0
            Dim Sumuntotalde As Double = 0
            Dim Sumtotalcosfi As Double = 0
            Dim Sumuntotaldefi As Double = 0
            Dim Sumuntacto As Double = 0
            Dim Sumuntaun As Double = 0
            Dim Sumuntac As Double = 0

            ' --------   Costo Inicilaes preliminar para sumar al final del Calculo -----------------
            ' -Cantidades:
            If IsNumeric(Me.lblinventinicial.Text) Then
                ' CDbl runs only after IsNumeric passes, so empty or text labels leave the
                ' quantity at 0 instead of throwing.
                Sumuntaun = CDbl(Me.lblinventinicial.Text)
            End If
            'Costo:
            If IsNumeric(Me.lblcostoinicial.Text) Then
                Sumuntac = CDbl(Me.lblcostoinicial.Text)
            End If
            ' @ Costo Unitario sin analizar Decimales:
            If Sumuntaun > 0 And Sumuntac > 0 Then
                ' Unit cost is total cost divided by quantity, and only when both are positive;
                ' otherwise it stays 0. Example: 10 units costing 250 give 25. The guard also
                ' rules out division by zero.
                Sumuntacto = Sumuntac / Sumuntaun    ' @ Division
            End If
            '-------------------------------------------------------------------------------------------
            DbEstadistics.Rows.Add(New Object() {"Inicial del Mes", Sumuntaun, My_Formati(Sumuntacto, DecTot, 1), My_Formati(Sumuntac, DecTot, 1)})


            ' The initial block has a single source row, so its totals are simply that row's
            ' quantity and cost.
            Sumtotalcos = Sumuntac  ' @ Total del Costo Inicial
            Sumuntotal = Sumuntaun

            DbEstadistics.Rows.Add(New Object() {"Total Inicial", Sumuntotal, "", My_Formati(Sumtotalcos, DecTot, 1)})


            DbEstadistics.Rows.Add(New Object() {"ENTRADAS"})

            DbEstadistics.Item(0, DbEstadistics.RowCount - 1).Style.Font = New Font("Arial", 12, FontStyle.Bold)
            DbEstadistics.Item(0, DbEstadistics.RowCount - 1).Style.BackColor = Color.DarkGray
            DbEstadistics.Item(0, DbEstadistics.RowCount - 1).Style.ForeColor = Color.Yellow

            '---------- Acumula ENTRADAS POR PRODUCCION ------------
            ' --------    TOTAL por PRODUCCION ---------------------

            Sumuntaun = 0
            ' The scratch values are reset before each block so a label that fails IsNumeric shows
            ' 0 and does not carry over the previous block's figures.
            Sumuntacto = 0
            Sumuntac = 0
            ' --------   Costo Inicilaes preliminar para sumar al final del Calculo -----------------
            ' -Cantidades:
            If IsNumeric(Me.lblcantingproduce.Text) Then
                Sumuntaun = CDbl(Me.lblcantingproduce.Text)
            End If
            'Costo:
            If IsNumeric(Me.lblcostoingproduce.Text) Then
                Sumuntac = CDbl(Me.lblcostoingproduce.Text)
            End If
            ' @ Costo Unitario sin analizar Decimales:
            If Sumuntaun > 0 And Sumuntac > 0 Then
                Sumuntacto = Sumuntac / Sumuntaun    ' @ Division
            End If
            '-------------------------------------------------------------------------------------------
            'Actualizando....:
            DbEstadistics.Rows.Add(New Object() {"Por Producción", Sumuntaun, My_Formati(Sumuntacto, DecTot, 1), My_Formati(Sumuntac, DecTot, 1)})

            ' @ Compras
            ' --- Invantario General MENOS Produccion ---
            Dim ingres As Double = 0
            Dim ingrescos As Double = 0
            Dim ingresunto As Double = 0
            ' The production entry figures are kept here before the scratch variables are reused.
            ' They are needed both to split purchases out of total entries and to rebuild the
            ' entry total below.
            Dim CIngpr As Double = Sumuntaun
            Dim CCosIngpr As Double = Sumuntac

            ' --------   Costo Inicilaes preliminar para sumar al final del Calculo -----------------
            ' -Cantidades:

            If IsNumeric(Me.lblentradas.Text) Then
                ingres = CDbl(Me.lblentradas.Text)
            End If
            'Costo:
            If IsNumeric(Me.lblcostoentradas.Text) Then
                ingrescos = CDbl(Me.lblcostoentradas.Text)
            End If
            ' @ Costo Unitario sin analizar Decimales:
            ingres = ingres - CIngpr

            ' lblentradas and lblcostoentradas hold all entries, so purchases are what remains
            ' after production is removed. Example: entries 100 costing 2000 and production 30
            ' costing 450 give purchases 70 costing 1550, a unit cost of about 22.14.
            ingrescos = ingrescos - CCosIngpr

            ' If production exceeds the entries label, purchases turn negative. The guard then
            ' leaves the unit cost at 0, while the negative quantity and cost are still shown.
            If ingres > 0 And ingrescos > 0 Then
                ingresunto = ingrescos / ingres    ' @ Division
            End If
            ' @ Mostrando
            DbEstadistics.Rows.Add(New Object() {"Por Compras o Ingreso directo", ingres, My_Formati(ingresunto, DecTot, 1), My_Formati(ingrescos, DecTot, 1)})
            'Sumando Costos-------------------------------------------
            Sumtotalcosde = CCosIngpr + ingrescos
            ' Production plus purchases gives back the full entry figures from the labels, or just
            ' production when the entry labels were not numeric.
            Sumuntotalde = CIngpr + ingres
            '---------------------------------------------------------------------------------------------------------------------------------------------------
            DbEstadistics.Rows.Add(New Object() {"Total Entradas", Sumuntotalde, "", My_Formati(Sumtotalcosde, DecTot, 1)})


            DbEstadistics.Rows.Add(New Object() {"SALIDAS"})

            DbEstadistics.Item(0, DbEstadistics.RowCount - 1).Style.Font = New Font("Arial", 12, FontStyle.Bold)
            DbEstadistics.Item(0, DbEstadistics.RowCount - 1).Style.BackColor = Color.DarkGray
            DbEstadistics.Item(0, DbEstadistics.RowCount - 1).Style.ForeColor = Color.Yellow

            ' ------------------ Salidas Sumas --------------

            '---------- Acumula SALIDAS POR VENTAS ------------
            Sumuntaun = 0
            Sumuntacto = 0
            Sumuntac = 0
            ' --------   Costo Inicilaes preliminar para sumar al final del Calculo -----------------
            ' -Cantidades:
            If IsNumeric(Me.lblsalidas.Text) Then
                Sumuntaun = CDbl(Me.lblsalidas.Text)
            End If
            'Costo:
            If IsNumeric(Me.lblcostosalidas.Text) Then
                Sumuntac = CDbl(Me.lblcostosalidas.Text)
            End If
            ' @ Costo Unitario sin analizar Decimales:
            If Sumuntaun > 0 And Sumuntac > 0 Then
                Sumuntacto = Sumuntac / Sumuntaun    ' @ Division
            End If
            '-------------------------------------------------------------------------------------------
            'Actualizando....:
            DbEstadistics.Rows.Add(New Object() {"   Por Ventas", Sumuntaun, My_Formati(Sumuntacto, DecTot, 1), My_Formati(Sumuntac, DecTot, 1)})

            ' Each exit type (sales, adjustments, production) adds its quantity and cost to the
            ' exit totals before the scratch values are reset for the next type.
            Sumtotalcosfi = Sumtotalcosfi + Sumuntac
            Sumuntotaldefi = Sumuntotaldefi + Sumuntaun

            '---------- Acumula SALIDAS POR AJUSTES ------------
            Sumuntaun = 0
            Sumuntacto = 0
            Sumuntac = 0
            ' --------   Costo Inicilaes preliminar para sumar al final del Calculo -----------------
            ' -Cantidades:
            If IsNumeric(Me.lblajustado.Text) Then
                Sumuntaun = CDbl(Me.lblajustado.Text)
            End If
            'Costo:
            If IsNumeric(Me.lblcostoajustado.Text) Then
                Sumuntac = CDbl(Me.lblcostoajustado.Text)
            End If
            ' @ Costo Unitario sin analizar Decimales:
            If Sumuntaun > 0 And Sumuntac > 0 Then
                Sumuntacto = Sumuntac / Sumuntaun    ' @ Division
            End If
            '-------------------------------------------------------------------------------------------
            'Actualizando....:
            DbEstadistics.Rows.Add(New Object() {"   Por Ajustes", Sumuntaun, My_Formati(Sumuntacto, DecTot, 1), My_Formati(Sumuntac, DecTot, 1)})

            Sumtotalcosfi = Sumtotalcosfi + Sumuntac
            Sumuntotaldefi = Sumuntotaldefi + Sumuntaun

            ' -<- SALIDAS Sumas ->-

            '---------- Acumula SALIDAS POR PRODUCCION ------------
            Sumuntaun = 0
            Sumuntacto = 0
            Sumuntac = 0
            ' --------   Costo Inicilaes preliminar para sumar al final del Calculo -----------------
            ' -Cantidades:
            If IsNumeric(Me.lblcantproduce.Text) Then
                Sumuntaun = CDbl(Me.lblcantproduce.Text)
            End If
            'Costo:
            If IsNumeric(Me.lblcostoproduce.Text) Then
                Sumuntac = CDbl(Me.lblcostoproduce.Text)
            End If
            ' @ Costo Unitario sin analizar Decimales:
            If Sumuntaun > 0 And Sumuntac > 0 Then
                Sumuntacto = Sumuntac / Sumuntaun    ' @ Division
            End If
            '-------------------------------------------------------------------------------------------
            'Actualizando....:
            DbEstadistics.Rows.Add(New Object() {"   Por Producción", Sumuntaun, My_Formati(Sumuntacto, DecTot, 1), My_Formati(Sumuntac, DecTot, 1)})

            Sumtotalcosfi = Sumtotalcosfi + Sumuntac
            Sumuntotaldefi = Sumuntotaldefi + Sumuntaun

            ' [- SALIDAS Sumadas Antefiormente Sumas al Total -]
            DbEstadistics.Rows.Add(New Object() {"   Total Salidas", Sumuntotaldefi, "", My_Formati(Sumtotalcosfi, DecTot, 1)})

            ' *************************************************************************************************************************************************

            DbEstadistics.Rows.Add(New Object() {"SALDOS"})

            DbEstadistics.Item(0, DbEstadistics.RowCount - 1).Style.Font = New Font("Arial", 12, FontStyle.Bold)
            DbEstadistics.Item(0, DbEstadistics.RowCount - 1).Style.BackColor = Color.DarkGray
            DbEstadistics.Item(0, DbEstadistics.RowCount - 1).Style.ForeColor = Color.Yellow

            ' Balance is initial plus entries minus exits, worked out the same way for quantity
            ' and cost. Example: 10 initial + 100 entries - 40 exits = 70 units.
            DbEstadistics.Rows.Add(New Object() {"   Total Saldos", Sumuntotal + Sumuntotalde - Sumuntotaldefi, "", My_Formati(Sumtotalcos + Sumtotalcosde - Sumtotalcosfi, DecTot, 1)})

            ' This row passes only three values, so the total cost column stays empty. The
            ' weighted cost comes straight from its label, and non-numeric text throws into the
            ' Catch, which clears the whole grid.
            DbEstadistics.Rows.Add(New Object() {"   Costo Promedio Unitario", "", My_Formati(CDbl(Me.lblcostoponderado.Text), DecTot, 1)})


            ' An empty row separates the computed sections from the reference data below.
            DbEstadistics.Rows.Add(New Object() {""})
            DbEstadistics.Rows.Add(New Object() {"DATOS RELEVANTES"})

            DbEstadistics.Item(0, DbEstadistics.RowCount - 1).Style.Font = New Font("Arial", 12, FontStyle.Bold)
            DbEstadistics.Item(0, DbEstadistics.RowCount - 1).Style.BackColor = Color.DarkBlue
            DbEstadistics.Item(0, DbEstadistics.RowCount - 1).Style.ForeColor = Color.Wheat

            ' Today's entry and exit figures are read with unguarded CDbl, so these labels must
            ' hold numbers or the grid is cleared by the Catch.
            DbEstadistics.Rows.Add(New Object() {"   Total Entradas HOY", CDbl(Me.lblhoyentra.Text), "", My_Formati(CDbl(Me.lblhoyentratotal.Text), DecTot, 1)})
            DbEstadistics.Rows.Add(New Object() {"   Total Salidas HOY", CDbl(Me.lblhoysale.Text), "", My_Formati(CDbl(Me.lblhoytotal.Text), DecTot, 1)})
            ' The last sale date label is joined to the description as text, with no date parsing.
            DbEstadistics.Rows.Add(New Object() {"   Vendido por ultima vez el " & Me.lblutimafecha.Text})
        Catch ex As Exception
            ' Any failure above ends with an empty, freshly headed grid, never a half-filled one.
            CleanEstaiscuica() ' Actualizar Estadisticas
            Exit Sub
        End Try
    End Sub
#Enable Warning BC42105, BC42106
    ''' <summary>
    ''' Resets the summary labels to 0 and rebuilds the grid's columns from scratch. Because the
    ''' columns are recreated on each call, the header text always picks up the current value of
    ''' Mone.
    ''' </summary>
    Public Sub CleanEstaiscuica()
        lblprominvinicia.Text = 0
        lblpromentradas.Text = 0
        lblcostorealvendido.Text = 0
        lblprosalida.Text = 0
        lblproajusta.Text = 0

        lblpromproduce.Text = 0
        lblpromingproduce.Text = 0
        lblpromcostcomp.Text = 0
        lblcantcomp.Text = 0
        lblcostcomp.Text = 0

        lblmaxexisteavailable.Text = 0

        DbEstadistics.Rows.Clear()

        ' Removing the columns also drops any column settings made elsewhere. The four columns
        ' added next define the cell order that every Rows.Add in IEstadistica relies on.
        DbEstadistics.Columns.Clear()
        DbEstadistics.Columns.Add(0, "Descripción")
        DbEstadistics.Columns.Add(1, "Cantidad")
        DbEstadistics.Columns.Add(2, "Promedio " & Mone.ToString)
        DbEstadistics.Columns.Add(3, "Costo Total " & Mone.ToString)


        ' The three numeric columns are right-aligned; the description column keeps the default
        ' alignment.
        DbEstadistics.Columns.Item(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbEstadistics.Columns.Item(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbEstadistics.Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DbEstadistics.Columns.Item(0).Width = 300
        DbEstadistics.Columns.Item(1).Width = 130
        DbEstadistics.Columns.Item(2).Width = 130
        DbEstadistics.Columns.Item(3).Width = 130

    End Sub
    ''' <summary>
    ''' Turns the selected tax name into a rate and writes it to txteiva1. Names at positions 1 to 3
    ''' map to Iva1 to Iva3. Position 4, and any text matching none of these, gives 0.
    ''' </summary>
    Public Sub LlenarceldasIva()
        Dim numerox As Double = 0

        If cmbiva.Text = DevTaxNameSTR(1) Then
            numerox = Iva1
        Else
            If cmbiva.Text = DevTaxNameSTR(2) Then
                numerox = Iva2
            Else
                If cmbiva.Text = DevTaxNameSTR(3) Then
                    numerox = Iva3
                Else
                    If cmbiva.Text = DevTaxNameSTR(4) Then
                        numerox = 0
                    Else
                        numerox = 0
                    End If
                End If
            End If
        End If
        ' @ Llenando Caselllts
        txteiva1.Text = numerox
    End Sub
    ''' <summary>
    ''' Prepares the form to create a product whose code comes from the purchases flow. The code is
    ''' upper-cased, and the supplier id is copied from the Tag of txtidprovee. The supplier name is
    ''' looked up only when Val of that Tag is above 0, so an empty or non-numeric Tag skips the
    ''' lookup.
    ''' </summary>
    Public Sub CrearFromCompras(ByVal bfind As String)
        Esnuevo = 1
        Mi_carga(False)
        LlamalistaSTR()
        Button1.Enabled = False
        txtsearch.Enabled = False
        txtcode.Text = bfind.ToUpper
        ' Inv_bloqCotroles(False) makes the price and cost boxes editable and enables the buttons.
        ' The lines after it must run after this call to re-lock stock, prices and cost; run
        ' before it, the prices would be unlocked again.
        Inv_bloqCotroles(False, 1)
        txtidprovee.Text = txtidprovee.Tag
        If Val(txtidprovee.Tag) > 0 Then
            txtprovee.Text = DevolverNombreProveedorSTR(Val(txtidprovee.Tag), 0)
        End If
        pbpicture.Image = Nothing
        cmdgarantia.Enabled = True
        txtidprovee.ReadOnly = True
        txtexistencia.ReadOnly = True
        txtdeposito1.ReadOnly = True
        txtdeposito2.ReadOnly = True
        txtdeposito3.ReadOnly = True
        txtdeposito4.ReadOnly = True
        txtdeposito5.ReadOnly = True
        txtdeposito6.ReadOnly = True
        txtdeposito7.ReadOnly = True
        txtdeposito8.ReadOnly = True
        txtdeposito9.ReadOnly = True
        txtdeposito10.ReadOnly = True


        txtprecio1.ReadOnly = True
        txtprecio2.ReadOnly = True
        txtprecio3.ReadOnly = True
        txtprecio4.ReadOnly = True
        txtprecio5.ReadOnly = True

        txtcostfact.ReadOnly = True
        txtprcosto1.ReadOnly = True
        txtprcosto2.ReadOnly = True

        txtdescribe.Focus()

        ' When lblcrearaqui reads 0, stock, cost, price and supplier fields are opened for direct
        ' entry. CDbl throws if that label does not hold a number.
        If CDbl(lblcrearaqui.Text) = 0 Then

            txtexistencia.ReadOnly = False
            txtdeposito1.ReadOnly = False
            txtdeposito2.ReadOnly = False
            txtdeposito3.ReadOnly = False
            txtdeposito4.ReadOnly = False
            txtdeposito5.ReadOnly = False
            txtdeposito6.ReadOnly = False
            txtdeposito7.ReadOnly = False
            txtdeposito8.ReadOnly = False
            txtdeposito9.ReadOnly = False
            txtdeposito10.ReadOnly = False
            txtcostfact.ReadOnly = False
            txtprcosto1.ReadOnly = False
            txtprcosto2.ReadOnly = False
            txtprecio1.ReadOnly = False
            txtprecio2.ReadOnly = False
            txtprecio3.ReadOnly = False
            txtprecio4.ReadOnly = False
            txtprecio5.ReadOnly = False
            cmdgarantia.Enabled = True
            txtidprovee.ReadOnly = False
        End If
        ' Inv_bloqCotroles enabled the currency combo. This turns it off again when sale prices in
        ' another currency are not allowed.
        If PvpEnOtraMOneda = False Then
            cmbmonedappal.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Fills the tax, unit, type, packing, packing quantity and currency lists. The default tax
    ''' name is position 1 for taxpayers and position 0 otherwise, and LlenarceldasIva then runs so
    ''' txteiva1 matches that default.
    ''' </summary>
    Private Sub ListarTodas()
        Dev_Tax_ListAdd(cmbiva) '@  IVA Nombres
        If IsContribuyente = True Then
            cmbiva.Text = DevTaxNameSTR(1)
        Else
            cmbiva.Text = DevTaxNameSTR(0)
        End If
        Call LlenarceldasIva() ' @ Llenando los Iva 1 2 3 
        Dev_Medidad_ListAdd(cmbuni) ' Unidades de Medidas de Productos
        cmbtipoA.Items.Clear()
        cmbtipoA.Items.Add("Producto")
        cmbtipoA.Items.Add("Compuesto")
        cmbtipoA.Items.Add("Materia Prima")

        cmbempaque.Items.Clear()
        cmbempaque.Items.Add("N/A")
        cmbempaque.Items.Add("CAJA")
        cmbempaque.Items.Add("BULTO")
        cmbempaque.Items.Add("SACO")
        cmbempaque.Items.Add("EMPAQ")
        cmbempaque.Items.Add("CESTA")
        cmbempaque.Items.Add("GAVER")
        cmbempaque.Items.Add("POTE")
        cmbempaque.Items.Add("BLIST")
        cmbempaque.Items.Add("BOLSA")

        cmbqtyempaque.Items.Clear()
        cmbqtyempaque.Items.Add("6")
        cmbqtyempaque.Items.Add("12")
        cmbqtyempaque.Items.Add("24")
        cmbqtyempaque.Items.Add("48")
        cmbqtyempaque.Items.Add("60")

        Dev_Moneda_ListAdd(cmbmonedappal)

    End Sub

    ''' <summary>
    ''' Reads each combo's text and writes it back, then puts in a default only where the text is
    ''' empty. Values already chosen are kept, and blank ones get the first tax, unit or currency
    ''' entry, "Producto", "N/A" or "1".
    ''' </summary>
    Private Sub LlamalistaSTR()
        Dim stramp As String
        With Me
            stramp = .cmbiva.Text

            .cmbiva.Text = stramp
            If .cmbiva.Text = "" Then
                If IsContribuyente = False Then
                    .cmbiva.Text = DevTaxNameSTR(0)
                Else
                    .cmbiva.Text = DevTaxNameSTR(1)
                End If

            End If
            stramp = .cmbuni.Text

            .cmbuni.Text = stramp
            If .cmbuni.Text = "" Then
                .cmbuni.Text = DevUniMedidaStr(0)
            End If
            stramp = .cmbtipoA.Text

            .cmbtipoA.Text = stramp
            If .cmbtipoA.Text = "" Then
                .cmbtipoA.Text = "Producto"
            End If

            stramp = .cmbempaque.Text
            .cmbempaque.Text = stramp

            If .cmbempaque.Text = "" Then
                .cmbempaque.Text = "N/A"
            End If
            stramp = .cmbqtyempaque.Text
            .cmbqtyempaque.Text = stramp
            ' This test reads the packing quantity combo's own text. When it reads "N/A", the
            ' quantity becomes 1 and the combo is disabled.
            If stramp = "N/A" Then
                .cmbqtyempaque.Text = 1
                .cmbqtyempaque.Enabled = False

            End If
            If .cmbqtyempaque.Text = "" Then
                .cmbqtyempaque.Text = "1"
            End If
            stramp = .cmbmonedappal.Text

            .cmbmonedappal.Text = stramp
            If .cmbmonedappal.Text = "" Then
                .cmbmonedappal.Text = DevMonedaSTR(0)
            End If
            ' The location text is saved before CargaUbicacPlacle runs and put back afterwards, so
            ' reloading the location list keeps the current value.
            stramp = .txtubicaplace.Text

            CargaUbicacPlacle()

            .txtubicaplace.Text = stramp

        End With

    End Sub
    ''' <summary>
    ''' falsep is the ReadOnly value given to the text boxes. Halfway through it is inverted, so the
    ''' buttons, combos and checkboxes end up Enabled = not ReadOnly: locking disables them and
    ''' unlocking enables them.
    ''' </summary>
    Private Sub Inv_bloqCotroles(ByVal falsep As Boolean, Optional ByVal nuevosC As Integer = 0)
        txtref.ReadOnly = falsep
        txtdescribe.ReadOnly = falsep
        txtprovee.ReadOnly = falsep
        txtgarantia.ReadOnly = falsep
        txtextras.ReadOnly = falsep

        txtprecio1.ReadOnly = falsep
        txtprecio2.ReadOnly = falsep
        txtprecio3.ReadOnly = falsep
        txtprecio4.ReadOnly = falsep
        txtprecio5.ReadOnly = falsep

        txt2mas.ReadOnly = falsep
        txt3mas.ReadOnly = falsep
        txt2mas.ReadOnly = falsep
        txtagotado.ReadOnly = falsep
        txtpzmax.ReadOnly = falsep
        txtmaxcomis.ReadOnly = falsep
        txtmaxdesc.ReadOnly = falsep

        txtintercode.ReadOnly = falsep
        txtcostfact.ReadOnly = falsep
        txtprcosto1.ReadOnly = falsep
        txtprcosto2.ReadOnly = falsep

        txtgrado.ReadOnly = falsep
        txtlitros.ReadOnly = falsep
        txtespecie.ReadOnly = falsep

        ' Only a lock call sets the price-percentage and stock boxes read-only. An unlock call
        ' leaves them as they were, so callers such as CrearFromCompras decide whether stock may
        ' be edited.
        If falsep = True Then
            txtpr1.ReadOnly = falsep
            txtpr2.ReadOnly = falsep
            txtpr3.ReadOnly = falsep
            txtpr4.ReadOnly = falsep
            txtpr5.ReadOnly = falsep

            txtexistencia.ReadOnly = falsep
            txtdeposito1.ReadOnly = falsep
            txtdeposito2.ReadOnly = falsep
            txtdeposito3.ReadOnly = falsep
            txtdeposito4.ReadOnly = falsep
            txtdeposito5.ReadOnly = falsep
            txtdeposito6.ReadOnly = falsep
            txtdeposito7.ReadOnly = falsep
            txtdeposito8.ReadOnly = falsep
            txtdeposito9.ReadOnly = falsep
            txtdeposito10.ReadOnly = falsep
            falsep = False
        Else
            falsep = True
        End If

        cmbmonedappal.Enabled = falsep
        chkrestringe.Enabled = falsep
        chkvencimeinto.Enabled = falsep
        cambestFcehavence()
        txtubicaplace.Enabled = falsep
        cmdsalvar.Enabled = falsep
        GuardarToolStripMenuItem.Enabled = falsep
        CancelarToolStripMenuItem.Enabled = falsep
        cmdcancel.Enabled = falsep
        cmddepart.Enabled = falsep
        cmdsublinea.Enabled = falsep
        cmdsublineaa.Enabled = falsep
        cmdmarca.Enabled = falsep
        cmdgarantia.Enabled = falsep
        cmbuni.Enabled = falsep
        cmbempaque.Enabled = falsep
        cmbiva.Enabled = falsep
        cmbtipoA.Enabled = falsep

        Chkserial.Enabled = falsep
        chklotes.Enabled = falsep

        chktallas.Enabled = falsep
        Chkcolores.Enabled = falsep
        chklock.Enabled = falsep

        ' *** Accesorios vacios para que no tache ****
        DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Enabled = falsep

        ' lnldicelo is visible only while the form is in edit mode, because falsep has already
        ' been inverted here.
        lnldicelo.Visible = falsep
        ChkVendeNegativo.Enabled = falsep
        ' After the inversion, True means this call unlocked the form. When LdemoX equals 2,
        ' LockAgressive then disables a subset of what was just enabled.
        If falsep = True Then
            If LdemoX = 2 Then
                LockAgressive()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Disables lots, restriction, expiry date, the fifth price, packing, warranty, several toolbar
    ''' buttons and the advanced menu, and makes all ten deposit boxes read-only. It changes nothing
    ''' that Inv_bloqCotroles would enable elsewhere.
    ''' </summary>
    Public Sub LockAgressive()

        chklotes.Enabled = False
        chkrestringe.Enabled = False
        datfechavence.Enabled = False
        txtprecio5.Enabled = False
        cmbempaque.Enabled = False
        ToolStripButton4.Enabled = False
        cmdgarantia.Enabled = False
        ToolStripButton6.Enabled = False
        ToolStripButton7.Enabled = False
        tllote.Enabled = False
        txtdeposito1.ReadOnly = True
        txtdeposito2.ReadOnly = True
        txtdeposito3.ReadOnly = True
        txtdeposito4.ReadOnly = True
        txtdeposito5.ReadOnly = True
        txtdeposito6.ReadOnly = True
        txtdeposito7.ReadOnly = True
        txtdeposito8.ReadOnly = True
        txtdeposito9.ReadOnly = True
        txtdeposito10.ReadOnly = True

        AvanzadosToolStripMenuItem.Enabled = False
    End Sub


    ''' <summary>
    ''' Each Departamentos launcher sets lblllamada (1 to 4) and calls IniciaLocal (0 to 3) before
    ''' the modal ShowDialog, so the dialog knows which list to show and which field to return to.
    ''' </summary>
    Private Sub cmddepart_Click(sender As Object, e As EventArgs) Handles cmddepart.Click
        Departamentos.lblllamada.Text = 1
        Departamentos.IniciaLocal(0)
        Departamentos.ShowDialog()
    End Sub

    Private Sub cmdsublinea_Click(sender As Object, e As EventArgs) Handles cmdsublinea.Click
        ' Sub-departments need a chosen department first. An empty txtiddep shows a warning and
        ' the dialog is not opened.
        If txtiddep.Text = "" Then
            MsgBox("¡Debe seleccionar un departamento!", MsgBoxStyle.Exclamation, "Sub - Departamentos")
        Else
            Departamentos.lblllamada.Text = 2
            Departamentos.IniciaLocal(1)
            Departamentos.ShowDialog()
        End If

    End Sub

    Private Sub cmdsublineaa_Click(sender As Object, e As EventArgs) Handles cmdsublineaa.Click
        Departamentos.lblllamada.Text = 3
        Departamentos.IniciaLocal(2)
        Departamentos.ShowDialog()
    End Sub

    Private Sub cmdmarca_Click(sender As Object, e As EventArgs) Handles cmdmarca.Click
        Departamentos.lblllamada.Text = 4
        Departamentos.IniciaLocal(3)
        Departamentos.ShowDialog()
        ' After the brand dialog closes, focus moves to the warranty button, but only when that
        ' button is enabled in the current mode.
        If cmdgarantia.Enabled = True Then
            cmdgarantia.Focus()
        End If
    End Sub

    Private Sub Txtref_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtref.KeyPress

        ' Enter (Chr(13)) moves focus along a fixed entry chain: reference to department, type to
        ' unit, warranty to extras, extras to tax, and price 1 to price 2.
        If e.KeyChar = Chr(13) Then
            cmddepart.Focus()
        End If
    End Sub

    Private Sub cmbtipo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbtipoA.KeyPress

        ' Every key except Enter becomes Chr(0), so nothing can be typed into the type combo and a
        ' value can only be picked from the list.
        Select Case e.KeyChar

            Case Chr(13)
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then
            cmbuni.Focus()
        End If
    End Sub

    Private Sub Txtgarantia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtgarantia.KeyPress
        If e.KeyChar = Chr(13) Then
            txtextras.Focus()
        End If
    End Sub

    Private Sub Txtextras_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtextras.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbiva.Focus()
        End If

    End Sub

    Private Sub Txtprecio1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtprecio1.KeyPress
        ' A typed "." or "," is passed to Cambiadecimales, and the character code it returns
        ' replaces the keystroke.
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        ' Only Enter, Backspace, the two separators and digits pass; any other key becomes Chr(0).
        ' Example: typing "a" inserts nothing.
        Select Case e.KeyChar
            Case Chr(13), Chr(8), ".", ","
            Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
            Case Else
                e.KeyChar = Chr(0)
        End Select

        If e.KeyChar = Chr(13) Then
            txtprecio2.Focus()
        End If
    End Sub


    Private Sub Txtprecio1_LostFocus(sender As Object, e As EventArgs) Handles txtprecio1.LostFocus
        ' Leaving the box with empty or non-numeric text resets it to 0, so later numeric reads of
        ' this price do not fail.
        If IsNumeric(txtprecio1.Text) = False Then
            txtprecio1.Text = 0
        End If
    End Sub

    Private Sub Txtprecio1_TextChanged(sender As Object, e As EventArgs) Handles txtprecio1.TextChanged
        ' Recalculation runs only while the box has focus, meaning the change came from the user.
        ' Text set from code while the box lacks focus does not trigger it. KeepCostoOriginal runs
        ' before CalculoPreciosVenta.
        If txtprecio1.Focused Then
            ' @ Opcion de bloqueo
            KeepCostoOriginal()
            CalculoPreciosVenta()

        End If
    End Sub


End Class
