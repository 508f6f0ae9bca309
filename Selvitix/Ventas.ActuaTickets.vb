' Turns scanned input into sale lines on the sales form. ProMaked uses the scale setting, the
' lot/size/colour flags and the focused field to decide whether to move focus or to add the
' current product through EmularQuanty. ActuaLaBalanza, ActuaElTicketDesglose and ActuaElTicketQR
' each parse a different barcode or QR payload. For each product they fill txtsearch, call
' BuscaPorProductos, then set txtcant before EmularQuanty, so the lookup must come first because a
' failed lookup clears the controls. BuscaPorProductos falls back from product codes to pseudo
' codes read by FindPseudoCodInVentas, which uses the form's shared connection, command, adapter
' and table fields.
Option Strict OFF
Imports System.Threading
Imports System.Drawing.Printing
Imports DPFP.Capture
Imports DPFP.Processing
Imports DPFP
Imports zxing
Imports System.Net.Mail
Imports System.Web.Mail

Partial Public Class ventas
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Entry point for confirming the current entry; perseguirActionx set to True skips the
    ''' focus-hopping logic and goes straight to adding the product.
    ''' </summary>
    Friend Sub ProMaked(Optional ByVal perseguirActionx As Boolean = False)
        Dim NotLq As Boolean = False
        Dim EsPh As Boolean = True
        ' A scale counts as configured unless BalTipo is empty or reads "No Definida".
        If BalTipo.ToString = "" Or BalTipo.ToString = "No Definida" Then EsPh = False


        ' Weighed products never use the typed quantity: the box is locked, Tag 1 is set on it,
        ' and the sale continues only if DeBalanza returns True; either way the method ends here.
        If EsPh And lbltipounidad.Text = "KG" Then
            If txtcant.Enabled = True Then
                txtcant.Enabled = False
                txtcant.Tag = 1
            End If

            If DeBalanza() = True Then
                EmularQuanty() : Exit Sub
            End If
            Exit Sub
        End If


        ' Each of the lot (only while lots are not flagged expired), size and colour flags counts
        ' once; any nonzero count routes the sale through those dialogs instead of the quantity
        ' box.
        Dim CountQty As Int16 = 0
        If Val(lbllote.Text) = 1 And LotesInSeccExpired = False Then CountQty = CountQty + 1
        If Val(lbltallas.Text) = 1 Then CountQty = CountQty + 1
        If Val(lblcolores.Text) = 1 Then CountQty = CountQty + 1

        If CountQty > 0 Then
            ' The lot result and the size/colour result are each checked, and each True result
            ' calls EmularQuanty.
            If Delote() = True Then EmularQuanty()
            If DetallasyColores() = True Then EmularQuanty() : Exit Sub
            Exit Sub
        End If

        ' The checks run in order, so a later match wins; with no field focused DondeFoco stays 0
        ' and the quantity path below is taken.
        Dim DondeFoco As Integer = 0
        If txtcant.Focused And txtcant.Enabled = True Then DondeFoco = 0
        If txtprecio.Focused And txtprecio.Enabled = True Then DondeFoco = 1
        If cmbempaque.Focused And cmbempaque.Enabled = True Then DondeFoco = 2
        If txtsearch.Focused And txtsearch.Enabled = True Then DondeFoco = 3
        If perseguirActionx = True Then DondeFoco = 0


        'saltar del precio o del paquete a la cantidad
        If DondeFoco = 1 Then
            If cmbempaque.Enabled Then cmbempaque.Focus() : Exit Sub
            If txtcant.Enabled Then txtcant.Focus() : Exit Sub

            If lblfind.Text <> "" Then
                txtcant.Text = 1
                NotLq = True
            End If
        ElseIf DondeFoco = 2 Then
            If txtcant.Enabled Then txtcant.Focus() : Exit Sub
            If lblfind.Text <> Nothing Then
                txtcant.Text = 1
                NotLq = True
            End If

        ElseIf DondeFoco = 3 Then
            If txtprecio.Enabled Then
                txtprecio.Focus()
            Else
                If cmbempaque.Enabled Then cmbempaque.Focus() : Exit Sub
                If txtcant.Enabled Then txtcant.Focus() : Exit Sub

                If lblfind.Text <> Nothing Then
                    txtcant.Text = 1
                    NotLq = True
                End If
            End If
        Else
            ' An empty quantity defaults to 1, while an explicit "0" is rejected with a message.
            If txtcant.Text = "" Then txtcant.Text = 1
            If txtcant.Text = "0" Then MsgBox("¡Debe especificar la cantidad a vender!", MsgBoxStyle.Information, "") : Exit Sub
            If lblfind.Text = "" Then Exit Sub
            NotLq = True
        End If

        If NotLq = True Then
            ' When the multi-seller flag is 1 and the product commission is positive, the line is
            ' added only if DevMultiSellers returns True; otherwise it is added directly.
            If Val(lblmsellerint.Text) = 1 And CDbl(lblcom_prod.Text) > 0 Then
                If DevMultiSellers() = True Then EmularQuanty() : Exit Sub
            Else
                EmularQuanty() : Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Splits a scale barcode into product code and weight. Mid's third argument is a length, so
    ''' CodiHasta and PesoHasta act as character counts, not end positions.
    ''' </summary>
    Private Sub ActuaLaBalanza()
        Dim cldesde As String = Mid(txtsearch.Text, codiDesde, CodiHasta)
        Dim clpeso As String = Mid(txtsearch.Text, PesoDesde, PesoHasta)
        ' The last three digits become decimals: "01250" gives "01,250" (the culture's decimal
        ' separator), which is 1.25. A weight field shorter than three characters is ignored.
        If Len(clpeso) < 3 Then Exit Sub
        clpeso = Strings.Left(clpeso, Val(clpeso.Length) - 3) + System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator + Strings.Right(clpeso, 3)
        If IsNumeric(clpeso) = True Then
            txtsearch.Text = cldesde
            ' A "Ref..." label switches the lookup to reference mode (Sear1 = 1), which skips the
            ' pseudo-code fallback.
            If Label32.Text = "Ref..." Then
                BuscaPorProductos(txtsearch.Text, 1)
            Else
                BuscaPorProductos(txtsearch.Text)
            End If
            ' The weight only becomes the quantity for KG products; other units are looked up but
            ' not added.
            If lbltipounidad.Text = "KG" Then
                txtcant.Text = CDbl(clpeso)
                txtcant.Enabled = False
                EmularQuanty()
            End If
        End If
    End Sub

    'ticket desglose que venia del 13
    Friend Sub ActuaElTicketDesglose()
        ' Characters 2–6 hold the ticket number and 7–14 the total; Val drops leading zeros, so
        ' "00123" becomes "123".
        Dim Ticketnums As String = Mid(txtsearch.Text, 2, 5)
        Dim TickeTotal As String = Mid(txtsearch.Text, 7, 8)
        Ticketnums = Val(Ticketnums)

        ' Without a configured external ticket server the menu check, search box and info window
        ' are reset before the warning.
        If DesgloseMainSer_bal.ToString = "" Then
            mnuticketdes.CheckState = 0
            txtsearch.Text = "" : txtcant.Text = ""
            txtsearch.BackColor = Color.White
            Me.Label29.Text = ""
            ticketinf.Close() : ticketinf.Dispose()
            MsgBox("¡No se ha establecido un Servidor de Datos de Tickets Externos!", MsgBoxStyle.Exclamation, "No esta definida en configuración")
            txtsearch.Focus()
            Exit Sub
        End If


        Dim RestoreE As Boolean = txtcant.Enabled

        Dim ic As Integer = 0, Ivalues As String(), isvalues As Integer = 0
        Dim ClassTk As New TicketCasMy
        ' Up to three lookups, each followed by a one-second pause, stop as soon as the result has
        ' more than one element. A UBound of 0 is treated as ticket not found.
        Do
            Ivalues = ClassTk.FindTicketDEs(Ticketnums)
            Thread.Sleep(1000)
            If ic > 0 Then
                ticketinf.lblmensaje.Text = "¡Reintentando busqueda " & ic & " de 3 en Ticket en Datos!"
                ticketinf.Refresh()
            End If
            isvalues = UBound(Ivalues)
            ic = ic + 1
        Loop Until isvalues > 0 Or ic = 3

        If isvalues = 0 Then
            MsgBox("¡No existe el Ticket " & Ticketnums & "!", MsgBoxStyle.Information, "Ticket Inválido")

            ' When allowed, the barcode total becomes the price of a one-unit service item so the
            ' sale can still be charged.
            If DesactivarCTRS = False Then
                Dim answer As Int16 = MsgBox("¿Desea crear un Producto de SERVICIO por este Total?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Ticket Inválido")
                If answer = vbYes Then
                    ServicioCtrlS.TxtCant.Text = "1"
                    ServicioCtrlS.TxtPrecio.Text = CDbl(TickeTotal)
                    ServicioCtrlS.TxtDescribe.Text = "TICKET CON PRODUCTOS " & Ticketnums
                    ServicioCtrlS.Tag = "v1"
                    ServicioCtrlS.TxtCant.Focus()
                    ServicioCtrlS.ShowDialog()
                End If
            End If
        Else

            Dim Cuantosoknok As Integer = 0
            Dim Cuantoc As Integer = 0
            Dim Layer As String(), Dcodi As String
            ' Indexes 0 through UBound-1 are read. Each element is a "|"-separated line whose
            ' field 0 starts with "<!--" before the product code, field 1 is the quantity and
            ' field 4 the unit price.
            For Cuantoc = 0 To isvalues - 1
                Layer = Split(Ivalues(Cuantoc), "|")

                If Strings.Left(Layer(0), 4) = "<!--" Then
                    Dcodi = Mid(Layer(0), 5)
                    txtsearch.Text = Dcodi

                    If BuscaPorProductos(Dcodi) = True Then
                        Dim CantIS As String = Trim(Layer(1))
                        ' The quantity's last three digits are decimals: "1250" gives "1.250", and
                        ' "5" is padded to "0005" giving "0.005".
                        If IsNumeric(CantIS) Then CantIS = Format(Val(CantIS), "0000")
                        CantIS = Reemplazardecimales(Strings.Left(CantIS, Len(CantIS) - 3) & "." & Strings.Right(CantIS, 3))
                        Dim PrecioIS As String = Reemplazardecimales(Layer(4))

                        txtcant.Text = CDbl(CantIS)

                        ' A line counts as failed when the lookup fails or EmularQuanty refuses
                        ' it; failures only update the info message and the counter.
                        If EmularQuanty() = False Then

                            Dim Poten_Prec As Double = 0
                            If IsNumeric(PrecioIS) Then Poten_Prec = My_Formati(CDbl(PrecioIS) * CDbl(CantIS), DecTot, 0)

                            ticketinf.lblmensaje.Text = "¡Fallo al cargar Productos " & Dcodi & "!"
                            Cuantosoknok = Cuantosoknok + 1
                        End If
                    Else
                        ticketinf.lblmensaje.Text = "¡Fallo al cargar el Producto " & Dcodi & "!"
                        Cuantosoknok = Cuantosoknok + 1
                    End If
                End If
            Next

            ' The external ticket is deleted only when every product line was added; lines
            ' without the marker are ignored.
            If Cuantosoknok = 0 Then
                Call ClassTk.PNDBAccess_DELETE_SOME(Ticketnums)
            Else
                MsgBox("¡Error al Agregar Productos, " & Cuantosoknok & " Sin Agregar!", MsgBoxStyle.Exclamation, "No se Agregaron Todos los productos")
            End If

        End If

        ' Cleanup runs on every path after the server check: menu unchecked, search mode reset to
        ' 0, fields cleared and the info window closed.
        mnuticketdes.CheckState = 0
        ComoBuscoAqui = 0
        txtsearch.BackColor = Color.White
        txtsearch.Text = ""
        txtcant.Text = ""
        Me.Label29.Text = ""
        ticketinf.Close() : ticketinf.Dispose() : txtsearch.Focus()
    End Sub

    'lee los qr
    Friend Sub ActuaElTicketQR(ByVal nparamo As String)
        Dim Cuantosokn As Integer = 0


        Dim SplitRows() As String = Split(nparamo, "£")
        Dim produis As String = "", Infoerror As String
        Dim Cuantosok As Integer = 0
        Dim Ikond As Integer
        Dim C As Integer
        For C = 0 To UBound(SplitRows)
            If SplitRows(C) <> "" Then
                'id al 0 y pseudo al 1 
                Dim SplitRowsquito() As String = Split(SplitRows(C), "|")
                'por si hay algo mal desde clientes o pseudos
                If UBound(SplitRowsquito) > 0 Then


                    Dim iDdeprod As String = SplitRowsquito(0)
                    Dim CantIdeprod As Double = 0
                    ' A non-numeric quantity stays 0 and is still passed to txtcant formatted with
                    ' three decimals.
                    If IsNumeric(SplitRowsquito(1)) Then CantIdeprod = SplitRowsquito(1)

                    If iDdeprod <> "" Then
                        txtsearch.Text = iDdeprod

                        If BuscaPorProductos(iDdeprod) = True Then
                            txtcant.Text = My_Formati(CantIdeprod, 3, 0)

                            If EmularQuanty() = False Then
                                Cuantosokn = Cuantosokn + 1
                            Else
                                Cuantosok = Cuantosok + 1
                            End If
                        Else
                            Cuantosokn = Cuantosokn + 1
                        End If
                    End If
                Else
                    'FALLO FORMATO DESDE QR STRING 
                End If
            End If
        Next


        Infoerror = ""
        produis = ""
        If Cuantosokn > 0 Then
            Infoerror = vbCrLf & Cuantosokn & " Productos con Errores."
            ' When nothing was added, a separate error box is shown before the summary.
            If Cuantosok = 0 Then
                MsgBox("¡Ocurrieron " & Cuantosokn & " Errores al leer los productos incluidos en el ticket QR!", MsgBoxStyle.Exclamation, "Lectura de Tickets QR con errores")
            End If
        End If

        ' 64 and 48 are the Information and Exclamation message-box styles; with no rows read at
        ' all both texts stay empty and an empty exclamation box appears.
        Ikond = 64
        If Cuantosok > 0 Then
            produis = Cuantosok & " Productos Incluidos."
        Else
            Ikond = 48
        End If

        MsgBox(produis & Infoerror, Ikond, "Lectura de Tickets QR")
        txtsearch.BackColor = Color.White
        txtsearch.Text = ""
        txtcant.Text = ""
        Me.Label29.Text = ""
        TiqketQR.Close() : TiqketQR.Dispose() : txtsearch.Focus()
    End Sub


    ''' <summary>
    ''' Looks up a pseudo code in pseudoprod. On a hit it puts the main product code in LBLCODE and
    ''' the extra description in lblfind, and stores the pseudo unit price and quantity. An empty
    ''' code returns the default False without querying.
    ''' </summary>
    Friend Function FindPseudoCodInVentas(ByVal Bfind As String) As Boolean
        If Bfind = "" Then Exit Function
        If Not (ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal)) Then Return (False)
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from pseudoprod where pcodeasoc=@pcode"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@pcode", Bfind)
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            Dim esta As Boolean = False
            If MyData.Rows.Count > 0 Then
                LBLCODE.Text = MyData.Rows(0).Item("pcodemain").ToString
                lblfind.Text = MyData.Rows(0).Item("pdescribeextra").ToString
                PrecioiPseudo = Val(MyData.Rows(0).Item("priceunit").ToString)
                ' A non-numeric pqtyby makes CDbl throw, which the Catch turns into False after
                ' closing the connection.
                CantPseudo = CDbl(MyData.Rows(0).Item("pqtyby").ToString)
                esta = True
            End If
            CN_Close(CoN)
            Return (esta)
        Catch ex As Exception
            CN_Close(CoN)
            Return (False)
        End Try
    End Function

    ''' <summary>
    ''' Returns True when Bfind names a product, or a pseudo code whose main product exists; Sear1
    ''' nonzero searches by reference and skips pseudo codes.
    ''' </summary>
    Friend Function BuscaPorProductos(ByVal Bfind As String, Optional ByVal Sear1 As Int16 = 0) As Boolean
        Dim noencontro As Boolean = False


        '___________________________ 1 prod
        PrecioiPseudo = 0
        ' Pseudo price and quantity are reset before each lookup so values from an earlier pseudo
        ' hit do not carry over to a plain product.
        CantPseudo = 1.0
        If FindProductosCodInVentas(Bfind, Sear1) = False Then
            If Sear1 = 0 Then
                If FindPseudoCodInVentas(Bfind) = False Then
                    noencontro = True
                Else
                    ' The pseudo hit overwrote LBLCODE and lblfind, so they are saved before
                    ' looking up the main product; its description is then extended with the
                    ' pseudo's.
                    Dim part1 As String = LBLCODE.Text
                    Dim part2 As String = lblfind.Text
                    If FindProductosCodInVentas(part1, Sear1) = True Then
                        lblfind.Text &= " " & part2
                    Else
                        noencontro = True
                    End If
                End If
            Else
                noencontro = True
            End If
        End If

        ' On any miss the controls and pseudo values are cleared and a code-or-reference message
        ' is shown before BloqueoSupervisor runs.
        If noencontro = True Then
            LimpiarCtrls()
            txtsearch.Text = "" : txtcant.Text = ""
            CantPseudo = 1.0 : PrecioiPseudo = 0
            If Sear1 = 0 Then
                MsgBox("¡Codigo No Registrado!", MsgBoxStyle.Exclamation, "Codigo Incorrecto")
                txtsearch.Focus()
            Else
                MsgBox("¡Referencia No Registrada!", MsgBoxStyle.Exclamation, "Referencia Incorrecta")
                txtsearch.Focus()
            End If
            BloqueoSupervisor(txtsearch.Text)
            Return (False)
        End If

        Return (True)
    End Function


End Class
