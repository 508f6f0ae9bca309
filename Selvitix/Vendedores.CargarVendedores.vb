Imports MySql.Data.MySqlClient
Partial Public Class Vendedores
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Llena Db1 con los vendedores registrados, por nombre.
    ''' </summary>
    Private Sub Cargar_Vendedores()
        ' Columns are rebuilt on every call, so repeated loads never stack extra columns. Column 0
        ' holds the id that Db1_Click reads back to load a seller.
        Db1.Columns.Clear()
        Db1.Rows.Clear()
        Db1.Columns.Add(0, "Id")
        Db1.Columns.Add(1, "Vendedor")
        Db1.Columns.Item(1).Width = 300
        ' If the connection fails, the grid keeps its two headers and has no rows.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Try
            Using Comand As New MySqlCommand("select vidvende, vnombre from vendedores order by vnombre asc", CoN)
                Using reader As MySqlDataReader = Comand.ExecuteReader()
                    While reader.Read
                        Db1.Rows.Add(reader("vidvende").ToString, reader("vnombre").ToString)
                    End While
                End Using
            End Using
            ' CoN is closed on the success path and in the catch. An error is dropped silently,
            ' and any rows read before it stay in the grid.
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub

    ''' <summary>
    ''' Prepara el histórico de pagos de comisiones del vendedor nidvende (0 = ninguno elegido).
    ''' </summary>
    Private Sub Cargar_HistPay(nidvende As Integer)
        ' The headers are built before the id check, so the grid shows its columns even for
        ' nidvende 0. DbHist_DoubleClick reads back columns 2, 3, 4 and 6, and the labels below
        ' read columns 0 and 7.
        DbHist.Columns.Clear()
        DbHist.Rows.Clear()
        Dim titulos() As String = {"Fecha", "Recibo", "Vendedor", "Desde", "Hasta", "Total Vendido", "% Comisión", "Comisión Pagada"}
        For i = 0 To titulos.Length - 1
            DbHist.Columns.Add(i, titulos(i))
        Next
        ' OrElse skips the connection entirely when no seller is chosen.
        If nidvende = 0 OrElse ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Try
            Using Comand As New MySqlCommand("select pcfecha, pcrecibo, pcvendedor, pcdesde, pchasta, pcvendido, pcporcent, pcpagado from pagocomisiones where pcidvende=@id order by pcrecibo", CoN)
                Comand.Parameters.AddWithValue("@id", nidvende)
                Using reader As MySqlDataReader = Comand.ExecuteReader()
                    While reader.Read
                        ' Dates are written as dd/MM/yyyy text. DbHist_DoubleClick turns columns 3
                        ' and 4 back into dates with CDate.
                        DbHist.Rows.Add(Format(CDate(reader("pcfecha")), "dd/MM/yyyy"), reader("pcrecibo").ToString, reader("pcvendedor").ToString, Format(CDate(reader("pcdesde")), "dd/MM/yyyy"), Format(CDate(reader("pchasta")), "dd/MM/yyyy"), My_Formati(reader("pcvendido"), DecTot, 1), reader("pcporcent").ToString, My_Formati(reader("pcpagado"), DecTot, 1))
                        ' Rows come ordered by receipt, so after the loop these labels hold the
                        ' highest receipt's date, number and paid commission. With no rows, they
                        ' keep their previous text.
                        LblFechaLastCom.Text = DbHist.Item(0, DbHist.RowCount - 1).Value
                        LblNroUltimoRecibo.Text = reader("pcrecibo").ToString
                        LblTotalLastComi.Text = DbHist.Item(7, DbHist.RowCount - 1).Value
                    End While
                End Using
            End Using
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub

    ''' <summary>
    ''' Opciones de periodo del informe; comienza en el mes actual.
    ''' </summary>
    Private Sub InicioInforme()
        ' The list is cleared first, so repeated resets never duplicate the options.
        Cmbmoving.Items.Clear()
        For Each s In {"HOY", "AYER", "EL DIA", "MES ACTUAL", "MES ANTERIOR", "MES", "AÑO ACTUAL", "AÑO ANTERIOR", "POR RANGO"}
            Cmbmoving.Items.Add(s)
        Next
        Cmbmoving.Text = "MES ACTUAL"
        Date1.Enabled = False
        Date2.Enabled = False
        ' Date2 is today, not month end. On the 15th the range runs from the 1st to the 15th.
        Date2.Value = Today
        Date1.Value = Inicio_del_Mes(Date2.Value)
        LblOpcione.Text = "Del Mes " & Dev_Mes(Date1.Value.Month) & " - " & Date1.Value.Year
    End Sub

    ''' <summary>
    ''' Columnas del informe de ventas por vendedor (filtro "Documentos").
    ''' </summary>
    Private Sub PrepararColumnasDb2()
        Db2.Columns.Clear()
        Db2.Rows.Clear()
        ' Columns 5 and 7 carry the currency from lblmoneda, so lblmoneda must be set before this
        ' runs. BtnConsulta calls this on every query, so a currency change reaches the headers.
        Dim titulos() As String = {"Fecha", "Documento", "Tipo", "Vendedor", "Cantidad", "Total Vendido " & lblmoneda.Text, "% Comisión", "Comisión " & lblmoneda.Text}
        For i = 0 To titulos.Length - 1
            Db2.Columns.Add(i, titulos(i))
        Next
        ' Columns 4 to 7 are the numeric ones: quantity, total, percent and commission.
        For i = 4 To 7
            Db2.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
    End Sub

End Class
