' Groups helpers for measurement units, exchange rates, own-consumption logging and purchase
' lookup. The unit helpers map between text codes and integer codes, and the list filler relies on
' that mapping so that a list position equals the unit code. Saving exchange rates writes the
' single otrmoney row with vdecov=10, optionally pushes two of the rates into products and
' services, then reloads the shared currency globals through ReCargarTasasdeCambio.
' Own-consumption records are appended to a monthly text file, and the purchase lookup queries
' lista_compras through the shared command, adapter and connection objects.
Imports System.IO.Ports
Imports System.Math
Imports Selvitix.MainvarConfig
Imports Selvitix.Catalogos.VarCatApartados
Imports Selvitix.Catalogos.VarCatClientesProcesos
Imports Selvitix.Principal.VarMainForm

Partial Module ModMain

    ''' <summary>
    ''' Appends one tab-separated record for row lugar of the grid and returns True, or returns
    ''' False if any step throws, such as a missing folder or a cell value that cannot be
    ''' multiplied.
    ''' </summary>
    Friend Function Reportar_ConsumoPropio(ByVal objtt As System.Windows.Forms.DataGridView, ByVal lugar As Short, ByVal canti As Double, ByVal nname As String, ByVal nexplica As String, ByVal imesanro As Integer, ByVal itipomesa As String, ByVal icuenta As Integer, ByVal nautoriza As String) As Boolean
        Dim D As Date = EformatTime(Main.LblFecaja.Text)
        ' The file name carries the cash-register date as a two-digit month, a dash and the year,
        ' so month 3 gives "03-" followed by the year and each month gets its own file.
        Dim ndatet As String = Format(D.Month, "00") & "-" & D.Year
        Dim Archi As String = RutaMain.ToString & EmpFolder & "Data\RCPi-CPP" & ndatet & ".Res"
        Try
            FileOpen(1, Archi, OpenMode.Append)
            ' Grid columns 1, 2, 3 and 5 to 8 are written and column 4 is skipped. The seventh
            ' field is canti times column 3, so canti 2 with a column 3 value of 1.5 writes 3. The
            ' double tab before YoSoy leaves an empty field.
            PrintLine(1, Main.LblFecaja.Text & vbTab & PrepararFormatoTimeFree(Main.lblhora.Text) & vbTab &
                      canti & vbTab & objtt.Item(1, lugar).Value & vbTab & objtt.Item(2, lugar).Value & vbTab &
                      objtt.Item(3, lugar).Value & vbTab & canti * objtt.Item(3, lugar).Value & vbTab &
                      objtt.Item(5, lugar).Value & vbTab & objtt.Item(6, lugar).Value & vbTab &
                      objtt.Item(7, lugar).Value & vbTab & objtt.Item(8, lugar).Value & vbTab & nname & vbTab &
                      nexplica & vbTab & itipomesa & " " & imesanro & vbTab & icuenta & vbTab & nautoriza &
                      vbTab & vbTab & YoSoy)

            ' File number 1 is closed on both the success and failure paths, so a later
            ' FileOpen(1, ...) does not find it still open.
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False

        End Try
    End Function

    ''' <summary>
    ''' oblo is late-bound, so any object with an Items collection that has Clear and Add works.
    ''' Codes 0 to 10 are added in order, and 0 becomes "UNI", so the selected index equals the code
    ''' that DevUniMedidaInt returns for that text.
    ''' </summary>
    Friend Sub Dev_Medidad_ListAdd(ByVal oblo As Object)
        Dim delista As Object
        delista = oblo
        delista.Items.Clear()
        delista.Items.Add(DevUniMedidaStr(0))
        delista.Items.Add(DevUniMedidaStr(1))
        delista.Items.Add(DevUniMedidaStr(2))
        delista.Items.Add(DevUniMedidaStr(3))
        delista.Items.Add(DevUniMedidaStr(4))
        delista.Items.Add(DevUniMedidaStr(5))
        delista.Items.Add(DevUniMedidaStr(6))
        delista.Items.Add(DevUniMedidaStr(7))
        delista.Items.Add(DevUniMedidaStr(8))
        delista.Items.Add(DevUniMedidaStr(9))
        delista.Items.Add(DevUniMedidaStr(10))
    End Sub

    ''' <summary>
    ''' Matching is exact and case-sensitive. "kg", "UNI" or any unlisted text returns 0.
    ''' </summary>
    Friend Function DevUniMedidaInt(ByVal ename As String) As Integer
        If ename = "GR" Then
            Return 1
        ElseIf ename = "GAL" Then
            Return 2
        ElseIf ename = "KG" Then
            Return 3
        ElseIf ename = "LIT" Then
            Return 4
        ElseIf ename = "ML" Then
            Return 5
        ElseIf ename = "MTS" Then
            Return 6
        ElseIf ename = "OZ" Then
            Return 7
        ElseIf ename = "M2" Then
            Return 8
        ElseIf ename = "M3" Then
            Return 9
        ElseIf ename = "TON" Then
            Return 10
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' This is the inverse of DevUniMedidaInt. Any value outside 1 to 10, including negatives,
    ''' returns "UNI".
    ''' </summary>
    Friend Function DevUniMedidaStr(ByVal ename As Integer) As String
        If ename = 1 Then
            Return "GR"
        ElseIf ename = 2 Then
            Return "GAL"
        ElseIf ename = 3 Then
            Return "KG"
        ElseIf ename = 4 Then
            Return "LIT"
        ElseIf ename = 5 Then
            Return "ML"
        ElseIf ename = 6 Then
            Return "MTS"
        ElseIf ename = 7 Then
            Return "OZ"
        ElseIf ename = 8 Then
            Return "M2"
        ElseIf ename = 9 Then
            Return "M3"
        ElseIf ename = 10 Then
            Return "TON"
        Else
            Return "UNI"
        End If
    End Function

    ''' <summary>
    ''' Only three results exist: 0 for unknown text or "UNI", 2 for "MTS", and 3 for every other
    ''' known code. For example, "KG" maps to code 3, which falls through to 3.
    ''' </summary>
    Friend Function DevFormatoUnidadINT(ByVal nforma1 As String) As Integer
        Dim vart As Short = DevUniMedidaInt(nforma1)
        Dim formatted As Short = 0
        If vart = 0 Then
            formatted = 0
        ElseIf vart = 6 Then
            formatted = 2
        Else
            formatted = 3
        End If
        Return formatted
    End Function

    ''' <summary>
    ''' The ten rates go into one UPDATE. Product and service rates are touched only when that
    ''' UPDATE succeeds and ngenerlprod is exactly 1. After that, True is returned whatever the
    ''' later calls report.
    ''' </summary>
    Friend Function DefinirTasaCambioAllMonedas(ByVal tasaa1 As Double, ByVal tasab1 As Double, ByVal tasaa2 As Double, ByVal tasab2 As Double, ByVal tasaa3 As Double, ByVal tasab3 As Double, ByVal tasaa4 As Double, ByVal tasab4 As Double, ByVal tasaa5 As Double, ByVal tasab5 As Double, ByVal ngenerlprod As Double) As Boolean
        Dim selit As String = "Update otrmoney Set vcambioa1=" & PrepararMontosDBLparaDB(tasaa1) & ",vcambiob1=" & PrepararMontosDBLparaDB(tasab1) & ",vcambioa2=" & PrepararMontosDBLparaDB(tasaa2) & ",vcambiob2=" & PrepararMontosDBLparaDB(tasab2) & ",vcambioa3=" & PrepararMontosDBLparaDB(tasaa3) & ",vcambiob3=" & PrepararMontosDBLparaDB(tasab3) & ",vcambioa4=" & PrepararMontosDBLparaDB(tasaa4) & ",vcambiob4=" & PrepararMontosDBLparaDB(tasab4) & ",vcambioa5=" & PrepararMontosDBLparaDB(tasaa5) & ",vcambiob5=" & PrepararMontosDBLparaDB(tasab5) & " WHERE vdecov=10"
        If CrearVarios(selit, 0) Then
            If ngenerlprod = 1 Then
                ' Only the b rates of currency slots 1 and 2 reach products and services. Monex1
                ' and Monex2 still hold the names from the previous load, because the reload
                ' happens after these statements.
                CrearVarios("Update productos SET ptasac=" & PrepararMontosDBLparaDB(tasab1) & " where pmoneydif=" & DevMonedaID(Monex1.ToString) & "", 0)
                CrearVarios("Update productos SET ptasac=" & PrepararMontosDBLparaDB(tasab2) & " where pmoneydif=" & DevMonedaID(Monex2.ToString) & "", 0)
                CrearVarios("Update servicios SET stasac=" & PrepararMontosDBLparaDB(tasab1) & " where smoneydif=" & DevMonedaID(Monex1.ToString) & "", 0)
                CrearVarios("Update servicios SET stasac=" & PrepararMontosDBLparaDB(tasab2) & " where smoneydif=" & DevMonedaID(Monex2.ToString) & "", 0)
            End If
            ' The reload refreshes the shared rate globals so that later readers see the values
            ' just saved.
            Call ReCargarTasasdeCambio()
            ' With SucurYes = 1, the same statements are queued for the branch environment: the
            ' rate row with code 7, and the four product and service updates with code 2 when
            ' ngenerlprod is 1.
            If SucurYes = 1 Then
                EntornoSucursalPrepara(7, "Cambio de Tasas en Sucursal", selit, 0, False)
                If ngenerlprod = 1 Then
                    EntornoSucursalPrepara(2, "Tasas", "Update productos SET ptasac=" & PrepararMontosDBLparaDB(tasab1) & " where pmoneydif=" & DevMonedaID(Monex1.ToString) & "", 0, False)
                    EntornoSucursalPrepara(2, "Tasas", "Update productos SET ptasac=" & PrepararMontosDBLparaDB(tasab2) & " where pmoneydif=" & DevMonedaID(Monex2.ToString) & "", 0, False)
                    EntornoSucursalPrepara(2, "Tasas", "Update servicios SET stasac=" & PrepararMontosDBLparaDB(tasab1) & " where smoneydif=" & DevMonedaID(Monex1.ToString) & "", 0, False)
                    EntornoSucursalPrepara(2, "Tasas", "Update servicios SET stasac=" & PrepararMontosDBLparaDB(tasab2) & " where smoneydif=" & DevMonedaID(Monex2.ToString) & "", 0, False)
                End If
            End If
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The connection timeout is 240 seconds.
    ''' </summary>
    Public Sub ReCargarTasasdeCambio(Optional ByVal Avisar As Boolean = True)
        Dim MyConexion As New MySql.Data.MySqlClient.MySqlConnectionStringBuilder
        With MyConexion
            .Server = Ser_localHost
            .Database = DBGlobal
            .UserID = UserDordaBexRoot
            .Password = PassDordaBexRoot
            .ConnectionTimeout = 240
        End With
        Dim sql As String
        Dim com As MySql.Data.MySqlClient.MySqlCommand
        Dim gg As Boolean = False
        ' Every currency global is cleared first, so when no row is found all names stay empty and
        ' all types and rates stay 0.
        Monex1.Length = 0
        Monex2.Length = 0
        Monex3.Length = 0
        Monex4.Length = 0
        Monex5.Length = 0
        TipMone1 = 0
        TipMone2 = 0
        TipMone3 = 0
        TipMone4 = 0
        TipMone5 = 0
        Vmonexa1 = 0
        Vmonexa2 = 0
        Vmonexa3 = 0
        Vmonexa4 = 0
        Vmonexa5 = 0
        Vmonexb1 = 0
        Vmonexb2 = 0
        Vmonexb3 = 0
        Vmonexb4 = 0
        Vmonexb5 = 0
        ' Errors are shown to the user unless Avisar is False, and the globals then keep the
        ' reset values.
        Try
            Using CON As New MySql.Data.MySqlClient.MySqlConnection(MyConexion.ToString)
                CON.Open()
                sql = "select * from otrmoney where vdecov=10"
                com = New MySql.Data.MySqlClient.MySqlCommand(sql, CON)
                Using Reader As MySql.Data.MySqlClient.MySqlDataReader = com.ExecuteReader
                    ' If several rows match, the names from every row are appended one after
                    ' another, while the types and rates keep only the last row's values.
                    While Reader.Read
                        Monex1.Append(Reader.GetString("vnomb1"))
                        ' The Int32 column passes through Val, which returns a Double that is then
                        ' stored in TipMone1. The same pattern repeats for the other four slots.
                        TipMone1 = Val(Reader.GetInt32("otipo1"))
                        Vmonexa1 = Reader.GetDouble("vcambioa1")
                        Vmonexb1 = Reader.GetDouble("vcambiob1")
                        Monex2.Append(Reader.GetString("vnomb2"))
                        TipMone2 = Val(Reader.GetInt32("otipo2"))
                        Vmonexa2 = Reader.GetDouble("vcambioa2")
                        Vmonexb2 = Reader.GetDouble("vcambiob2")
                        Monex3.Append(Reader.GetString("vnomb3"))
                        TipMone3 = Val(Reader.GetInt32("otipo3"))
                        Vmonexa3 = Reader.GetDouble("vcambioa3")
                        Vmonexb3 = Reader.GetDouble("vcambiob3")
                        Monex4.Append(Reader.GetString("vnomb4"))
                        TipMone4 = Val(Reader.GetInt32("otipo4"))
                        Vmonexa4 = Reader.GetDouble("vcambioa4")
                        Vmonexb4 = Reader.GetDouble("vcambiob4")
                        Monex5.Append(Reader.GetString("vnomb5"))
                        TipMone5 = Val(Reader.GetInt32("otipo5"))
                        Vmonexa5 = Reader.GetDouble("vcambioa5")
                        Vmonexb5 = Reader.GetDouble("vcambiob5")
                    End While
                    CON.Close()
                End Using
            End Using
        Catch ex As Exception
            If Avisar Then MsgBox("No se pudieron cargar las tasas de cambio: " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first matching buy_codigo. An empty string comes back when the connection fails,
    ''' no row matches or the query throws.
    ''' </summary>
    Friend Function ObtenerNumberIDCompra(ByVal idreferencia As String, ByVal idefecha As String, ByVal nombreprovee As String) As String
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return ""
        End If
        ' A new DataTable for each call keeps rows from earlier queries on the shared MyData out
        ' of this result.
        MyData = New DataTable
        ' MyCommand, MyAdapter and CoN are shared module objects, so their parameters are cleared
        ' before and after use to keep other callers from inheriting them.
        MyCommand.Connection = CoN
        MyCommand.Parameters.Clear()
        MyCommand.CommandText = "select buy_codigo from lista_compras where buy_numerof=@numerof and buy_fecha=@fecha and substring(buy_provnombre,1,15)=@provnombre"
        MyCommand.Parameters.AddWithValue("@numerof", idreferencia)
        MyCommand.Parameters.AddWithValue("@fecha", FechaFormatedYMD(idefecha))
        ' Characters 11 to 25 of the supplied name are compared with the first 15 characters of
        ' the stored supplier name. A name shorter than 11 characters yields an empty string here.
        MyCommand.Parameters.AddWithValue("@provnombre", Mid(nombreprovee, 11, 15))
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            Dim mid As String = ""
            If MyData.Rows.Count > 0 Then
                mid = MyData.Rows(0).Item("buy_codigo").ToString
            End If
            ' The shared connection is closed on both the success and failure paths before
            ' returning.
            CN_Close(CoN)
            Return mid
        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try
    End Function
End Module
