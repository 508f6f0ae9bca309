' Clears committed stock in bulk for products that no order references, opens a quick transfer
' between depots, and keeps a saved list of location names for the location combo. The bulk
' routine reads every product whose committed quantity is nonzero. For each one it asks
' Get_ListProductosinPedidos how many orders reference it, directly or through combos via
' GetChekIncombos, and releases only those with none. All database methods share the form's CoN,
' MyCommand, MyAdapter and MyData, so each copies the rows it needs before calling another query
' method, which replaces MyData and closes the connection. Location names live one per line in a
' text file that GuardarUbicacPlacle appends to and CargaUbicacPlacle reloads.
Imports System.Data
Imports System.Web
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.Common
Partial Public Class invent
    Inherits System.Windows.Forms.Form

    Private Sub DescomprometerTodosLosPToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DescomprometerTodosLosPToolStripMenuItem.Click
        ' Does nothing while cmdsalvar is enabled.
        If cmdsalvar.Enabled = True Then Exit Sub
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select pcode,pcomprometido,pden from productos where pcomprometido>0 or pcomprometido<0"
        MyCommand.Parameters.Clear()
        MyAdapter.SelectCommand = MyCommand
        Dim jj = 0
        Dim rubricontinua As Integer
        Try
            MyAdapter.Fill(MyData)
            Dim Itotal As Integer = MyData.Rows.Count
            If Itotal = 0 Then
                MsgBox("¡No existen productos comprometidos!", MsgBoxStyle.Exclamation, "Productos comprometidos")
                CN_Close(CoN)
                Exit Sub
            End If
            ' Rows are copied out and the connection closed before the loop, because
            ' Get_ListProductosinPedidos reconnects and replaces MyData. Column 1 takes pden,
            ' later parsed with Val as the product type, where 1 marks a combo. Column 2 keeps the
            ' committed quantity as text.
            Dim codesE(Itotal, 3) As String
            Dim j As Integer


            For j = 0 To Itotal - 1
                codesE(j, 0) = MyData.Rows(j).Item("pcode").ToString
                codesE(j, 1) = MyData.Rows(j).Item("pden").ToString
                codesE(j, 2) = CDbl(MyData.Rows(j).Item("pcomprometido").ToString)
            Next
            CN_Close(CoN)
            Dim Hp As Short
            Dim error2corrigue As Boolean = False
            Hp = MsgBox("¿Seguro que desea Descomprometer todos los productos con posibles errores de vinculo?", MsgBoxStyle.Question + vbYesNo, "Corregir existencias sin vinculo a pedidos")
            If Hp = vbNo Then Exit Sub
            ' The permission check reports through HrespA, which is read on the next line.
            Seguro(56, "Descomprometer productos masivamente")
            If HrespA = False Then Exit Sub
            Dim h As New Stock
            Dim rValido = 0, nvalido = 0
            For j = 0 To Itotal - 1
                Dim actcode = codesE(j, 0)
                Dim actId As Integer = CInt(Val(codesE(j, 1)))
                Dim Resp = Get_ListProductosinPedidos(actcode, actId)
                Dim actcomprometido As Double = CDbl(codesE(j, 2))
                ' Only products with zero referencing orders are touched; a positive count or a -1
                ' lookup failure both count as not released. A negative committed value is reset
                ' to zero directly, while a positive one is released through Stock, using the
                ' combo routine when the type is 1.
                If Resp = 0 Then
                    If actcomprometido < 0 Then
                        If CrearVarios("update productos set pcomprometido=0 where pcode='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(actcode) & "'", False) Then rubricontinua = 1 Else rubricontinua = 0
                    Else
                        If actId = 1 Then 'Un combo 
                            rubricontinua = h.Des_Combos_Compromete(actcode, actcomprometido, False)
                        Else
                            rubricontinua = h.Des_ComprometeProducts(actcode, actcomprometido, False)
                        End If
                    End If
                    ' rubricontinua is 1 on success; the direct update maps CrearVarios' Boolean
                    ' result onto the same 1 or 0.
                    If rubricontinua = 1 Then rValido = rValido + 1
                Else
                    nvalido = nvalido + 1
                End If
            Next
            Dim msj1, msj2 As String
            msj1 = ""
            msj2 = ""
            If rValido > 0 Then msj1 = "Descomprometidos " & rValido & vbCrLf
            If nvalido > 0 Then msj2 = "No Descomprometidos por estar en productos " & nvalido
            ' The total reported is every product read, so released plus not released can be lower
            ' when a Stock call or update fails.
            MsgBox("¡Se realizaron " & Itotal & " Revisiones de productos" & vbCrLf & msj1 & msj2, MsgBoxStyle.Exclamation, "Descomprometer productos masivamente")

        Catch ex As Exception
            CN_Close(CoN)
            Exit Sub
        End Try

    End Sub

    Private Sub TrasladoEntreClientesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TrasladoEntreClientesToolStripMenuItem.Click
        If txtcode.Text = "" Then Exit Sub
        Seguro(19, "Traslado rapido entre depositos")
        If HrespA = False Then Exit Sub
        ' The dialog is filled with the current product's code, description, unit and numeric type
        ' before it is shown modally.
        TraslaLocal.PrepararTodo(txtcode.Text, txtdescribe.Text, cmbuni.Text, DevTipoProdINT(cmbtipoA.Text))
        TraslaLocal.ShowDialog()
    End Sub

    ''' <summary>
    ''' Comparison is case-insensitive and trims the combo items but not enomb. An existing name
    ''' returns True without writing; a new one is appended in upper case to the list file but not
    ''' added to the combo here. Returns False if the write fails. File number 1 is also used by
    ''' CargaUbicacPlacle.
    ''' </summary>
    Public Function GuardarUbicacPlacle(ByVal enomb As String) As Boolean
        Dim ind As Integer
        Dim Existe As Boolean = False
        If txtubicaplace.Items.Count > 0 Then
            For ind = 0 To txtubicaplace.Items.Count - 1
                If enomb.ToUpper = Trim(txtubicaplace.Items.Item(ind).ToString.ToUpper) Then
                    Existe = True
                End If
            Next
        End If
        If Existe = True Then Return True
        Dim Rutam As String = RutaMain.ToString & EmpFolder & "Servicios\ListaUbicaPlaces.txt"
        Try
            FileOpen(1, Rutam, OpenMode.Append)
            PrintLine(1, enomb.ToUpper)
            FileClose(1)
            Existe = True
        Catch ex As Exception
            FileClose(1)
            Existe = False
        End Try
        Return Existe

    End Function
    ''' <summary>
    ''' A missing file returns False through Exit Function's default value. Otherwise the combo
    ''' items are replaced with each line of the file, and True is returned. The combo is cleared
    ''' only after the file opens, so an open failure leaves the old items.
    ''' </summary>
    Public Function CargaUbicacPlacle() As Boolean
        Dim Rutam As String = RutaMain.ToString & EmpFolder & "Servicios\ListaUbicaPlaces.txt"
        If My.Computer.FileSystem.FileExists(Rutam) = False Then
            Exit Function
        End If
        Try
            FileOpen(1, Rutam, OpenMode.Input)
            txtubicaplace.Items.Clear()
            Dim tline As String
            While Not EOF(1)
                tline = LineInput(1)
                txtubicaplace.Items.Add(tline)
            End While
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns one line per referencing order, such as "Pedido 12 de Fecha" followed by the
    ''' formatted date. It returns an empty string when there are no orders, no connection or a
    ''' query error.
    ''' </summary>
    Private Function EListadoProductsInPedidos(ByVal ecode As String, ByVal idtipo As Integer) As String
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return ""
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' Type 1 (combo) maps to jidtipo 2 in the orders table; every other type maps to 0.
        ' Get_ListProductosinPedidos uses the same mapping.
        If idtipo = 1 Then
            idtipo = 2
        Else
            idtipo = 0
        End If

        MyCommand.CommandText = "select jid,jfecha from pedidos where jcode =@jcode and jidtipo =" & idtipo & ";"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@jcode", ecode)
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim k As Integer
            Dim msj As String
            msj = ""
            For k = 0 To MyData.Rows.Count - 1
                msj = msj & "Pedido " & MyData.Rows(k).Item("jid").ToString & " de Fecha " & FechaFormatedCustomFromYMD(MyData.Rows(k).Item("jfecha").ToString) & vbCrLf
            Next
            CN_Close(CoN)
            Return msj
        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns the number of orders referencing the code, or -1 on connection or query failure.
    ''' </summary>
    Private Function Get_ListProductosinPedidos(ByVal Ecode As String, ByVal Idtipo As Integer) As Integer
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return -1
        If Idtipo = 1 Then
            Idtipo = 2
        Else
            Idtipo = 0
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select jid from pedidos where jcode=@jcode and jidtipo =" & Idtipo & ""
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@jcode", Ecode)
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim sw As Integer = MyData.Rows.Count
            CN_Close(CoN)
            ' A non-combo with no direct orders is then checked through the combos that contain
            ' it. A combo stops here with 0, so the call back from GetChekIncombos, which passes
            ' type 1, recurses only one level.
            If sw > 0 Then Return sw
            If Idtipo = 2 Then
                Return 0
            Else
                Return GetChekIncombos(Ecode)
            End If

        Catch ex As Exception
            CN_Close(CoN)
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Collects ccode1 from every comboss row whose ccode2 is the code and sums their order counts.
    ''' For example, two combos where one is in 3 orders and the other in none give 3. The codes are
    ''' copied out and the connection closed before the loop, since each lookup reconnects and
    ''' replaces MyData.
    ''' </summary>
    Private Function GetChekIncombos(ByVal Ecode As String) As Integer
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return -1
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select ccode1 from comboss where ccode2=@ccode2"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@ccode2", Ecode)
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim sw As Integer = MyData.Rows.Count
            Dim Escodes(sw) As String
            If sw = 0 Then
                CN_Close(CoN)
                Return 0
            End If
            Dim j As Integer


            For j = 0 To MyData.Rows.Count - 1
                Escodes(j) = MyData.Rows(j).Item("ccode1").ToString
            Next
            CN_Close(CoN)
            If UBound(Escodes) = 0 Then Return 0
            Dim stotal As Integer = 0
            For Each eprod As String In Escodes
                Dim eres As Integer = Get_ListProductosinPedidos(eprod, 1)
                ' A failed lookup returns its negative value at once instead of being added to the
                ' sum.
                If eres < 0 Then Return eres
                stotal = stotal + eres
            Next
            Return stotal
        Catch ex As Exception
            CN_Close(CoN)
            Return -1
        End Try
    End Function
End Class
