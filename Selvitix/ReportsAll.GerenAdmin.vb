' Builds an administrative summary in the Lreports grid for the month of a given date. It works by
' driving two other forms without showing them and copying the totals they compute. First it
' resets the grid to three columns. It then loads the sales-documents form (RventasNew) and copies
' the operation count and every non-zero payment total. Next it configures the ledger form
' (Libros), runs its calculations, and appends the legal sales and purchase ledger totals. Each
' form is closed and disposed once its labels have been read, and on any exception both are closed
' and the function returns False.
Imports Selvitix.ModMain
Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography
Imports Impresoras
Partial Public Class ReportsAll

    ''' <summary>
    ''' Returns False without touching the grid when idate is not a date. Otherwise it returns True
    ''' once the ledger section has been appended, even if the sales section was skipped because
    ''' CargarRepDocs returned False.
    ''' </summary>
    Public Function Inf_PreparaGerenAdmin(idate As String) As Boolean

        If Not IsDate(idate) Then Return False
        Dim tdate As Date = CDate(idate)


        Lreports.BorrarAqui()
        ' Columns and rows are rebuilt on every call, so the grid holds only this report. The
        ' integer passed to Columns.Add becomes the column name, so the columns are named "0", "1"
        ' and "2".
        Lreports.Dbh.Columns.Clear() : Lreports.Dbh.Rows.Clear()
        ' The value header takes its currency text from Mone at the moment of the call.
        Lreports.Dbh.Columns.Add(0, "Descripción") : Lreports.Dbh.Columns.Add(1, "Valor " & Mone.ToString) : Lreports.Dbh.Columns.Add(2, "Porcentaje")
        Lreports.Dbh.Columns(0).Width = 300
        Lreports.Dbh.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Rows.Clear()

        Try

            ' Preparamos Totales de Ventas entre las fechas
            Dim date1 As String
            Dim date2 As String

            ' Both bounds are the same dd/MM/yyyy string built from the one input date. For
            ' example, 5 March 2024 gives "05/03/2024" for each, and the period mode "MES" is
            ' passed alongside them.
            date1 = Format(tdate.Day, "00") & "/" & Format(tdate.Month, "00") & "/" & tdate.Year
            date2 = Format(tdate.Day, "00") & "/" & Format(tdate.Month, "00") & "/" & tdate.Year

            RventasNew.Text = "Reporte de Ventas del mes " & Format(tdate.Month, "00") & "-" & tdate.Year
            RventasNew.CmbMoving.Enabled = False
            RventasNew.InicioReporte()
            ' The mode, criterion and dates are written after InicioReporte. The same control
            ' values are then handed to CargarRepDocs, so the form's display and the query agree.
            RventasNew.CmbMoving.Text = "MES"
            RventasNew.lblCriterio.Text = "Todos"
            RventasNew.Date1.Value = date1
            RventasNew.Date2.Value = date2

            ' If this returns False, no sales rows are added and the function goes straight on to
            ' the ledger section. RventasNew is then closed only by the Catch block, if at all.
            If RventasNew.CargarRepDocs("Todos", "", date1, date2, RventasNew.CmbMoving.Text, RventasNew.lblCriterio.Text, True, False, Mone.ToString, 0) Then


                ' Rows given fewer values than there are columns leave the remaining cells empty.
                Lreports.Dbh.Rows.Add("OPERACIONES", "", "")
                ' The row count of Db1 after loading is reported as the number of operations.
                Lreports.Dbh.Rows.Add("Total de Operaciones", RventasNew.Db1.RowCount)

                ' Commas are read as decimal points before Val, so a total shown as "0,75" counts as
                ' 0.75; a payment type whose total label is empty, zero or non-numeric is left out.
                If Val(Replace(RventasNew.LblCampo1.Text, ",", ".")) > 0 Then : Lreports.Dbh.Rows.Add(RventasNew.LblTit1.Text, RventasNew.LblCampo1.Text) : End If
                If Val(Replace(RventasNew.LblCampo2.Text, ",", ".")) > 0 Then : Lreports.Dbh.Rows.Add(RventasNew.LblTit2.Text, RventasNew.LblCampo2.Text) : End If
                If Val(Replace(RventasNew.LblCampo3.Text, ",", ".")) > 0 Then : Lreports.Dbh.Rows.Add(RventasNew.LblTit3.Text, RventasNew.LblCampo3.Text) : End If
                If Val(Replace(RventasNew.LblCampo4.Text, ",", ".")) > 0 Then : Lreports.Dbh.Rows.Add(RventasNew.LblTit4.Text, RventasNew.LblCampo4.Text) : End If
                If Val(Replace(RventasNew.LblCampo5.Text, ",", ".")) > 0 Then : Lreports.Dbh.Rows.Add(RventasNew.LblTit5.Text, RventasNew.LblCampo5.Text) : End If
                If Val(Replace(RventasNew.LblCampo6.Text, ",", ".")) > 0 Then : Lreports.Dbh.Rows.Add(RventasNew.LblTit6.Text, RventasNew.LblCampo6.Text) : End If
                If Val(Replace(RventasNew.LblCampo7.Text, ",", ".")) > 0 Then : Lreports.Dbh.Rows.Add(RventasNew.LblTit7.Text, RventasNew.LblCampo7.Text) : End If
                If Val(Replace(RventasNew.LblCampo8.Text, ",", ".")) > 0 Then : Lreports.Dbh.Rows.Add(RventasNew.LblTit8.Text, RventasNew.LblCampo8.Text) : End If
                If Val(Replace(RventasNew.LblCampo9.Text, ",", ".")) > 0 Then : Lreports.Dbh.Rows.Add(RventasNew.LblTit9.Text, RventasNew.LblCampo9.Text) : End If
                If Val(Replace(RventasNew.LblCampo10.Text, ",", ".")) > 0 Then : Lreports.Dbh.Rows.Add(RventasNew.LblTit10.Text, RventasNew.LblCampo10.Text) : End If
                If Val(Replace(RventasNew.LblCampo11.Text, ",", ".")) > 0 Then : Lreports.Dbh.Rows.Add(RventasNew.LblTit11.Text, RventasNew.LblCampo11.Text) : End If
                If Val(Replace(RventasNew.LblCampo12.Text, ",", ".")) > 0 Then : Lreports.Dbh.Rows.Add(RventasNew.LblTit12.Text, RventasNew.LblCampo12.Text) : End If
                If Val(Replace(RventasNew.LblCampo13.Text, ",", ".")) > 0 Then : Lreports.Dbh.Rows.Add(RventasNew.LblTit13.Text, RventasNew.LblCampo13.Text) : End If
                If Val(Replace(RventasNew.LblCampo14.Text, ",", ".")) > 0 Then : Lreports.Dbh.Rows.Add(RventasNew.LblTit14.Text, RventasNew.LblCampo14.Text) : End If
                If Val(Replace(RventasNew.LblCampo15.Text, ",", ".")) > 0 Then : Lreports.Dbh.Rows.Add(RventasNew.LblTit15.Text, RventasNew.LblCampo15.Text) : End If
                If Val(Replace(RventasNew.LblCampo16.Text, ",", ".")) > 0 Then : Lreports.Dbh.Rows.Add(RventasNew.LblTit16.Text, RventasNew.LblCampo16.Text) : End If
                If Val(Replace(RventasNew.LblCampo17.Text, ",", ".")) > 0 Then : Lreports.Dbh.Rows.Add(RventasNew.LblTit17.Text, RventasNew.LblCampo17.Text) : End If
                If Val(Replace(RventasNew.LblCampo18.Text, ",", ".")) > 0 Then : Lreports.Dbh.Rows.Add(RventasNew.LblTit18.Text, RventasNew.LblCampo18.Text) : End If
                If Val(Replace(RventasNew.LblCampo19.Text, ",", ".")) > 0 Then : Lreports.Dbh.Rows.Add(RventasNew.LblTit19.Text, RventasNew.LblCampo19.Text) : End If
                If Val(Replace(RventasNew.LblCampo20.Text, ",", ".")) > 0 Then : Lreports.Dbh.Rows.Add(RventasNew.LblTit20.Text, RventasNew.LblCampo20.Text) : End If
                If Val(Replace(RventasNew.LblCampo21.Text, ",", ".")) > 0 Then : Lreports.Dbh.Rows.Add(RventasNew.LblTit21.Text, RventasNew.LblCampo21.Text) : End If
                If Val(Replace(RventasNew.LblCampo22.Text, ",", ".")) > 0 Then : Lreports.Dbh.Rows.Add(RventasNew.LblTit22.Text, RventasNew.LblCampo22.Text) : End If
                If Val(Replace(RventasNew.LblCampo23.Text, ",", ".")) > 0 Then : Lreports.Dbh.Rows.Add(RventasNew.LblTit23.Text, RventasNew.LblCampo23.Text) : End If
                ' The twenty-four title/value label pairs are checked in a fixed order, so the
                ' rows appear in label order rather than sorted by amount.
                If Val(Replace(RventasNew.LblCampo24.Text, ",", ".")) > 0 Then : Lreports.Dbh.Rows.Add(RventasNew.LblTit24.Text, RventasNew.LblCampo24.Text) : End If


                ' The form is released only after all of its labels have been copied into
                ' Lreports.
                RventasNew.Close() : RventasNew.Dispose()

            End If
            ' preparamos totales de Compras y ventas segun libro
            ' Necesitamos cargar la ventana libros en segundo plano para calcular los libros
            Libros.cmbmoving.Text = "Mes"
            Libros.Tag = "Reporte remoto"
            ' Both ledger dates receive the raw input string, and "Mes" above selects the period
            ' mode.
            Libros.date1.Value = idate
            Libros.date2.Value = idate
            Libros.cmbmodo.Text = "Completo"

            ' PreparoCriterio, Mostrardato and EjecutarOrdenes run in this order with the mode
            ' text. The lblp and elblp totals are read only after all three calls.
            Libros.PreparoCriterio(Libros.cmbmoving.Text)
            Libros.Mostrardato(Libros.cmbmoving.Text)

            Libros.EjecutarOrdenes()

            Dim sMes As String = Val(Left(tdate.Month, 2))
            Libros.lbldondeE.Text = Dev_Mes(tdate.Month) & "-" & tdate.Year


            ' Blank rows separate the sections visually.
            Lreports.Dbh.Rows.Add("", "")
            Lreports.Dbh.Rows.Add("VENTAS LEGALES SEGUN LIBRO", "")
            Lreports.Dbh.Rows.Add("Total Exento " & Mone.ToString, Libros.lblp2.Text, "")
            ' Each rate Iva1, Iva2 and Iva3 gets a base-amount row followed by its tax row. These
            ' come from the label pairs lblp3/lblp4, lblp5/lblp6 and lblp7/lblp8.
            Lreports.Dbh.Rows.Add("Total Base Imp. " & Iva1 & " % " & Mone.ToString, Libros.lblp3.Text, "")
            Lreports.Dbh.Rows.Add("Total " & IVApais.ToString & " " & Iva1 & " % " & Mone.ToString, Libros.lblp4.Text, "")
            Lreports.Dbh.Rows.Add("Total Base Imp. " & Iva2 & " % " & Mone.ToString, Libros.lblp5.Text, "")
            Lreports.Dbh.Rows.Add("Total " & IVApais.ToString & " " & Iva2 & " % " & Mone.ToString, Libros.lblp6.Text, "")
            Lreports.Dbh.Rows.Add("Total Base Imp. " & Iva3 & " % " & Mone.ToString, Libros.lblp7.Text, "")
            Lreports.Dbh.Rows.Add("Total " & IVApais.ToString & " " & Iva3 & " % " & Mone.ToString, Libros.lblp8.Text, "")
            Lreports.Dbh.Rows.Add("Total Facturado mas " & IVApais.ToString & " " & Mone.ToString, Libros.lblp1.Text, "")
            Lreports.Dbh.Rows.Add("Total " & IVApais.ToString & " Retenido por el Comprador " & Mone.ToString, Libros.lblp9.Text, "")
            Lreports.Dbh.Rows.Add("Total Vendido mas " & IVApais.ToString & " a Clientes Jurídicos " & Mone.ToString, Libros.lblp13.Text, "")
            Lreports.Dbh.Rows.Add("Total Vendido mas " & IVApais.ToString & " a Clientes Naturales " & Mone.ToString, Libros.lblp14.Text, "")
            ' Tax payable on sales is computed rather than read: the tax at the three rates minus
            ' the amount withheld by buyers. For example, 160 + 0 + 20 − 60 gives 120. CDbl throws
            ' on empty or non-numeric label text, which lands in the Catch block and makes the
            ' function return False.
            Lreports.Dbh.Rows.Add("Total " & IVApais.ToString & " por pagar VENTAS " & Mone.ToString, CDbl(Libros.lblp4.Text) + CDbl(Libros.lblp6.Text) + CDbl(Libros.lblp8.Text) - CDbl(Libros.lblp9.Text), "")

            ' The 3% in the row title is fixed text, while the value comes from lblp20 through
            ' CDbl. It fails the same way as the row above on unparseable text.
            Lreports.Dbh.Rows.Add("Total IGTF percibido 3% " & Mone.ToString, CDbl(Libros.lblp20.Text), "")

            Lreports.Dbh.Rows.Add("", "")
            ' The purchase rows read the elblp labels in the same order as the sales rows.
            Lreports.Dbh.Rows.Add("COMPRAS LEGALES SEGUN LIBROS", "")
            Lreports.Dbh.Rows.Add("Total Compras mas " & IVApais.ToString & " " & Mone.ToString, Libros.elblp1.Text, "")
            Lreports.Dbh.Rows.Add("Total Compras Exentas " & Mone.ToString, Libros.elblp2.Text, "")
            Lreports.Dbh.Rows.Add("Total Compras con Base Imp. " & Iva1 & " % " & Mone.ToString, Libros.elblp3.Text, "")
            Lreports.Dbh.Rows.Add("Total " & IVApais.ToString & " pagado al " & Iva1 & " % " & Mone.ToString, Libros.elblp4.Text, "")
            Lreports.Dbh.Rows.Add("Total Compras con Base Imp. " & Iva2 & " % " & Mone.ToString, Libros.elblp5.Text, "")
            Lreports.Dbh.Rows.Add("Total " & IVApais.ToString & " pagado al " & Iva2 & " % " & Mone.ToString, Libros.elblp6.Text, "")
            Lreports.Dbh.Rows.Add("Total Compras con Base Imp. " & Iva3 & " % " & Mone.ToString, Libros.elblp7.Text, "")
            Lreports.Dbh.Rows.Add("Total " & IVApais.ToString & " pagado al " & Iva3 & " % " & Mone.ToString, Libros.elblp8.Text, "")
            Lreports.Dbh.Rows.Add("Total " & IVApais.ToString & " Retenido al Vendedor " & Mone.ToString, Libros.elblp9.Text, "")

            ' Libros is released only after every purchase row has been appended, and True is
            ' returned only on this path.
            Libros.Close() : Libros.Dispose()
            Return True

        Catch ex As Exception
            Libros.Close() : Libros.Dispose()
            RventasNew.Close() : RventasNew.Dispose()
            Return False
        End Try
    End Function


End Class
