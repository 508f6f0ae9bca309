' Fills the shared Lreports.Dbh grid for two reports and returns True only when at least one row
' ends up in it. One report reloads a pipe-delimited manual count file chosen by a date-time text.
' The other queries the productos table over the shared MySQL connection for out-of-stock or
' expiring products. Both reports clear Dbh's columns and rows first and call Lreports.BorrarAqui.
' The product report needs ConectaLe to succeed before it touches the grid, and it closes CoN on
' both the success and the error path.
Imports MySql.Data.MySqlClient
Partial Public Class ReportsAll

    ''' <summary>
    ''' In-memory grid held by this class; PreparaVirtualGrid rebuilds its shape.
    ''' </summary>
    Private VirtualGrid As New DataGridView
    Private Istodaymismo As Boolean = False

    Public Sub PreparaVirtualGrid(ByVal ilo As Integer)
        VirtualGrid.Columns.Clear()
        Dim w As Integer
        ' The inclusive bound creates ilo + 1 columns, so ilo = 3 gives list0 to list3, each named
        ' by its index.
        For w = 0 To ilo
            VirtualGrid.Columns.Add(w, "list" & w)
        Next
        VirtualGrid.Rows.Clear()
        ' Without the placeholder new row, Rows.Count equals the number of data rows.
        VirtualGrid.AllowUserToAddRows = False
    End Sub
    ''' <summary>
    ''' Obtiene la información para reimprimir Conteos Manual
    ''' </summary>
    Friend Function Inf_ProductConteoManualDiario(ByVal nfechaa As String) As Boolean
        Try
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add(0, "Código")
            Lreports.Dbh.Columns.Add(1, "Descripción")
            Lreports.Dbh.Columns.Add(2, "Departamento")
            Lreports.Dbh.Columns.Add(3, "Sub Departamento")
            Lreports.Dbh.Columns.Add(4, "Medida")
            Lreports.Dbh.Columns.Add(5, "Total Vendido")
            Lreports.Dbh.Columns.Add(6, "Total Existencias")
            Lreports.Dbh.Columns.Add(7, "Conteo. Manual")
            Lreports.Dbh.Columns.Add(8, "Diferencias")
            Lreports.Dbh.Columns.Add(9, "Resultado")
            Lreports.Dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Strips separators, spaces, dots and the lowercase letters a, p and m, so a text such
            ' as "12:30 p.m." becomes "1230". The result must match the stamp in the saved file's
            ' name.
            Dim myFecha As String = nfechaa.Replace("/", "").Replace(":", "").Replace("-", "").Replace("a", "").Replace("p", "").Replace("m", "").Replace(" ", "").Replace(".", "")
            myFecha = myFecha.Trim
            Dim RUTADB As String = RutaMain.ToString & EmpFolder & "Servicios\" & "contInvres" & myFecha.Trim & ".dat"
            ' A missing file returns False with the ten headers already set and no rows.
            If My.Computer.FileSystem.FileExists(RUTADB) = False Then
                Return False
            End If
            Lreports.Dbh.Rows.Clear()
            'Se carga el texto del Archivo al renglón
            Using objReader As New IO.StreamReader(RUTADB, System.Text.Encoding.UTF8)
                Dim sLine As String
                Dim delimitador As String = "|"
                ' Reads until the end of the stream, and blank or whitespace-only lines never
                ' create a row.
                While objReader.Peek() >= 0
                    sLine = objReader.ReadLine()
                    If Not String.IsNullOrWhiteSpace(sLine) Then
                        'Agrega el renglon
                        Dim fields = sLine.Split(New Char() {delimitador}, StringSplitOptions.None)
                        Dim index As Integer = Lreports.Dbh.Rows.Add()
                        For n As Integer = 0 To fields.Length - 1
                            If (n < Lreports.Dbh.Columns.Count) Then
                                Lreports.Dbh.Rows(index).Cells(n).Value = fields(n)
                            Else
                                Exit For
                            End If
                        Next
                    End If
                End While
            End Using
            Lreports.BorrarAqui()
            'Se verifica si contiene renglones
            If (Lreports.Dbh.RowCount > 0) Then Return True Else Return False
        Catch ex As Exception
            ' Any read or parse error returns False, and rows added before the error stay in the
            ' grid.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Nombre: Rep_Product_VenceAgota_list
    ''' Descripcion: Prepara la información para mostrar los productos agotados
    ''' Fecha:  28/Ago/19
    ''' </summary>
    Public Function Rep_Product_VenceAgota_list(ByVal todos As Integer) As Boolean
        '0 agot, 1 venc... 2 ambos
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        ' The grid is reset only after the connection succeeds, so a failed ConectaLe leaves the
        ' previous report untouched.
        Lreports.Dbh.Columns.Clear()
        Lreports.Dbh.Rows.Clear()
        Lreports.Dbh.Columns.Add(0, "Codigo")
        Lreports.Dbh.Columns.Add(1, "Producto")
        Lreports.Dbh.Columns.Add(2, "Departamento")
        Lreports.Dbh.Columns.Add(3, "Existencia")
        Lreports.Dbh.Columns.Add(4, "Exis. Minima ")
        Lreports.Dbh.Columns.Add(5, "Vencimiento")
        Lreports.Dbh.Columns.Add(6, "Status Vence ")
        Lreports.Dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.BorrarAqui()
        Try
            MyData = New DataTable

            MyCommand.Connection = CoN
            Dim co$ = "select pcode,pdescribe,pdepartamento,pmedida,pexiste,pdeposito1,pdeposito2,pdeposito3,pdeposito4,pdeposito5,pdeposito6,pdeposito7,pdeposito8,pdeposito9,pdeposito10,pagotado,pcahonta,pdatevoid from productos"
            Dim wwhere$ = ""
            If todos = 0 Then
                ' A product is out of stock when its store stock plus ten deposits is at or below
                ' pagotado. For example, 2 in store, 1 in deposits and pagotado 5 gives 3 <= 5, so
                ' the product is included, unless pden is 1.
                wwhere$ = " where pexiste+pdeposito1+pdeposito2+pdeposito3+pdeposito4+pdeposito5+pdeposito6+pdeposito7+pdeposito8+pdeposito9+pdeposito10 <= pagotado and pden <> 1 order by pdescribe asc;"
            ElseIf todos = 1 Then
                ' Limits the list to products flagged pcahonta = 1 that have some expiry text.
                wwhere$ = " where pcahonta=1 and pdatevoid<>'' order by pdescribe asc;"
            End If

            MyCommand.CommandText = co$ & wwhere$
            MyAdapter.SelectCommand = MyCommand
            Dim ppiezas As Boolean = False
            Dim i As Integer
            MyAdapter.Fill(MyData)
            For i = 0 To MyData.Rows.Count - 1
                Dim pass As Boolean = True
                Dim StatusVence As String = "Indeterminado"
                ' Total stock across the same eleven fields the SQL filter adds up. Each value
                ' passes through My_Formati and Reemplazardecimales before summing, so the shown
                ' Existencia may differ slightly from the raw SQL sum.
                Dim paExist As Double = CDbl(Reemplazardecimales(My_Formati(CDbl(MyData.Rows(i)("pexiste").ToString), DevFormatoUnidadINT(MyData.Rows(i)("pmedida").ToString), 0))) + Reemplazardecimales(My_Formati(CDbl(MyData.Rows(i)("pdeposito1").ToString), DevFormatoUnidadINT(MyData.Rows(i)("pmedida").ToString), 0)) + Reemplazardecimales(My_Formati(CDbl(MyData.Rows(i)("pdeposito2").ToString), DevFormatoUnidadINT(MyData.Rows(i)("pmedida").ToString), 0)) + Reemplazardecimales(My_Formati(CDbl(MyData.Rows(i)("pdeposito3").ToString), DevFormatoUnidadINT(MyData.Rows(i)("pmedida").ToString), 0)) + Reemplazardecimales(My_Formati(CDbl(MyData.Rows(i)("pdeposito4").ToString), DevFormatoUnidadINT(MyData.Rows(i)("pmedida").ToString), 0)) + Reemplazardecimales(My_Formati(CDbl(MyData.Rows(i)("pdeposito5").ToString), 5, 0)) + Reemplazardecimales(My_Formati(CDbl(MyData.Rows(i)("pdeposito6").ToString), DevFormatoUnidadINT(MyData.Rows(i)("pmedida").ToString), 0)) + Reemplazardecimales(My_Formati(CDbl(MyData.Rows(i)("pdeposito7").ToString), DevFormatoUnidadINT(MyData.Rows(i)("pmedida").ToString), 0)) + Reemplazardecimales(My_Formati(CDbl(MyData.Rows(i)("pdeposito8").ToString), DevFormatoUnidadINT(MyData.Rows(i)("pmedida").ToString), 0)) + Reemplazardecimales(My_Formati(CDbl(MyData.Rows(i)("pdeposito9").ToString), 5, 0)) + Reemplazardecimales(My_Formati(CDbl(MyData.Rows(i)("pdeposito10").ToString), DevFormatoUnidadINT(MyData.Rows(i)("pmedida").ToString), 0))
                If todos = 1 Then
                    pass = False
                    Dim fe As String = MyData.Rows(i)("pdatevoid").ToString
                    ' The upper limit for Por Vencer is one calendar month after today.
                    Dim dddd As DateTime = DateAdd(DateInterval.Month, 1, Today.Date)
                    If IsDate(fe) Then
                        ' An expiry date on or before today is Vencido. A date from today up to
                        ' one month ahead is Por Vencer; for example, today plus 10 days
                        ' qualifies. A later date is Correcto and stays unreported. Text that is
                        ' not a date keeps Indeterminado and is also skipped.
                        If Not CDate(fe) > Today.Date Then
                            pass = True
                            StatusVence = "Vencido"
                        ElseIf CDate(fe) <= dddd And CDate(fe) >= Today.Date Then
                            pass = True
                            StatusVence = "Por Vencer"
                            pass = True
                        Else
                            StatusVence = "Correcto"
                        End If
                    End If
                    ' Products with zero total stock are dropped from the expiry report even when
                    ' expired.
                    If paExist = 0 Then pass = False 'Todos los exist 0 no se rerporta (Vencido)
                End If
                Dim fechaVence As String = ""
                If todos > 0 Then fechaVence = MyData.Rows(i)("pdatevoid").ToString()
                If pass Then
                    ' Columns are Existencia = paExist and Exis. Minima = formatted pagotado,
                    ' matching the header order set above.
                    Lreports.Dbh.Rows.Add(MyData.Rows(i)("pcode").ToString, MyData.Rows(i)("pdescribe").ToString, MyData.Rows(i)("pdepartamento").ToString, paExist, Reemplazardecimales(My_Formati(CDbl(MyData.Rows(i)("pagotado").ToString), DevFormatoUnidadINT(MyData.Rows(i)("pmedida").ToString), 0)), fechaVence, StatusVence)
                End If
            Next
            ' The connection is closed before the row count decides the result.
            CN_Close(CoN) : If Lreports.Dbh.Rows.Count > 0 Then Return True Else Return False
        Catch ex As Exception
            CN_Close(CoN) : Return False
        End Try
    End Function

End Class
