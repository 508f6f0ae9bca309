' Prints non-fiscal documents and registers payment entries on a Bematech fiscal printer through
' the Bematech_FI_* calls. The payment receipt, the POS receipt read from a text file and the
' raffle coupon each send one line at a time through Bematech_FI_InformeGerencial and then call
' Bematech_FI_CierraInformeGerencial, whose return of 1 is the only result treated as success.
' Bm_MediosdePagos turns the amounts of a sale into payment entries with
' Bematech_FI_EfectuaFormaPagoDescripcionForma, entering the ElIGTF amount as its own entry under
' the category 10 description and taking it off a related amount. BM_CodigoBarra picks a barcode
' type from SItipCodBar. Class-level values such as NombreEmpresa, RifEmpresa, IDpais, Mone,
' DecTot and SItipCodBar are read but not set here.
Imports System.IO.Ports
Imports System.Threading
Imports System.Text
Imports DFiscalCOM
Imports TfhkaNet
Imports Selvitix.Funciones_de_PC
Imports ZXing
Imports ZXing.QrCode
Imports itExtensions = iTextSharp.text
Imports itPdf = iTextSharp.text.pdf
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.Web

Partial Public Class FiscalPrinters_Bematech

#Region "RECIBO DE PAGO"
    ''' <summary>
    ''' Prints a payment receipt as report lines. Labels come from a new ReciboDatos and values from
    ''' alldata, which must convert to ReciboDatosInlude; a failed conversion throws and ends in the
    ''' catch, returning False. Every line is cut to isizes characters, so a long label and value
    ''' pair loses the end of its value.
    ''' </summary>
    Friend Function BM_ReciboPago(ByVal NroRecibo As Integer, ByVal alldata As Object, ByVal isizes As Short) As Boolean
        Try
            Dim Ssql As String = Nothing
            Dim sepif As Short = Nothing

            ' Built fresh on each call, so the labels are whatever the ReciboDatos constructor
            ' sets; each one is printed next to, or above, the matching field of DatosAuxiliares.
            Dim DatosEmpresaRecibo = New ReciboDatos()
            Dim DatosAuxiliares As ReciboDatosInlude = alldata

            Dim sGs As String = ""

            Dim gg As Integer = 0, hh As Integer = 0

            ' The receipt number is zero-padded to six digits after the label: NroRecibo 42 gives
            ' "000042". The cut to isizes is applied to label and number together, so a narrow
            ' isizes can clip the number itself.
            Dim Ifis As String = Strings.Left(DatosEmpresaRecibo.reciboNro + Format(NroRecibo, "000000"), isizes) & vbNewLine
            Bematech_FI_InformeGerencial(Ifis)

            Ifis = Strings.Left(DatosEmpresaRecibo.nombre, isizes) & vbNewLine
            Bematech_FI_InformeGerencial(Ifis)

            Ifis = Strings.Left(DatosAuxiliares.nombre, isizes) & vbNewLine
            Bematech_FI_InformeGerencial(Ifis)

            ' Label and value share one line, separated by a space, and are cut to isizes as a
            ' unit.
            Ifis = Strings.Left(DatosEmpresaRecibo.rifCedula & " " & DatosAuxiliares.rifCedula, isizes) & vbNewLine : Bematech_FI_InformeGerencial(Ifis)

            Ifis = Strings.Left(DatosEmpresaRecibo.concepto, isizes) & vbNewLine : Bematech_FI_InformeGerencial(Ifis)

            Ifis = Strings.Left(DatosAuxiliares.concepto, isizes) & vbNewLine : Bematech_FI_InformeGerencial(Ifis)


            Ifis = Strings.Left(DatosEmpresaRecibo.fechaEmite & " " & DatosAuxiliares.fechaEmite, isizes) & vbNewLine
            Bematech_FI_InformeGerencial(Ifis)

            Ifis = Strings.Left(DatosEmpresaRecibo.horaEmite & " " & DatosAuxiliares.horaEmite, isizes) & vbNewLine
            Bematech_FI_InformeGerencial(Ifis)

            ' Label and value go on separate lines here, so each one gets the full isizes width.
            Ifis = Strings.Left(DatosEmpresaRecibo.ambitoDocumento, isizes) & vbNewLine
            Bematech_FI_InformeGerencial(Ifis)
            Ifis = Strings.Left(DatosAuxiliares.ambitoDocumentos, isizes) & vbNewLine
            Bematech_FI_InformeGerencial(Ifis)

            Ifis = Strings.Left(DatosEmpresaRecibo.numeroDocumento, isizes) & vbNewLine : Bematech_FI_InformeGerencial(Ifis)

            Ifis = Strings.Left(DatosAuxiliares.numeroDocumento, isizes) & vbNewLine : Bematech_FI_InformeGerencial(Ifis)

            Ifis = Strings.Left(DatosEmpresaRecibo.monedaDoc & " " & DatosAuxiliares.monedaDoc, isizes) & vbNewLine : Bematech_FI_InformeGerencial(Ifis)

            Ifis = Strings.Left(DatosEmpresaRecibo.tasaCambioMoneda & " " & DatosAuxiliares.tasaCambioMoneda, isizes) & vbNewLine : Bematech_FI_InformeGerencial(Ifis)

            ' The optional lines below are printed only when the value is non-empty, and their
            ' label is left out together with the value.
            If DatosAuxiliares.fechaInicio <> "" Then
                Ifis = Strings.Left(DatosEmpresaRecibo.fechaInicio & " " & DatosAuxiliares.fechaInicio, isizes) & vbNewLine
                Bematech_FI_InformeGerencial(Ifis)
            End If

            If DatosAuxiliares.totalDeudaInicial <> "" Then
                Ifis = Strings.Left(DatosEmpresaRecibo.totalDeudaInicial & " " & DatosAuxiliares.totalDeudaInicial, isizes) & vbNewLine
                Bematech_FI_InformeGerencial(Ifis)
            End If

            If DatosAuxiliares.totalPagosPrevios <> "" Then
                Ifis = Strings.Left(DatosEmpresaRecibo.totalPagosPrevios & " " & DatosAuxiliares.totalPagosPrevios, isizes) & vbNewLine
                Bematech_FI_InformeGerencial(Ifis)
            End If
            If DatosAuxiliares.totalRecibo <> "" Then
                Ifis = Strings.Left(DatosEmpresaRecibo.totalRecibo & " " & DatosAuxiliares.totalRecibo, isizes) & vbNewLine
                Bematech_FI_InformeGerencial(Ifis)
            End If
            If DatosAuxiliares.totalDeuda <> "" Then
                Ifis = Strings.Left(DatosEmpresaRecibo.totalDeuda & " " & DatosAuxiliares.totalDeuda, isizes) & vbNewLine
                Bematech_FI_InformeGerencial(Ifis)
            End If

            ' Entries are separated by " -!>" and fields inside an entry by "|". Each entry is
            ' rebuilt by appending "-" after every field, so "Efectivo|100" prints as
            ' "Efectivo-100-".
            If DatosAuxiliares.listadoPagosCodif <> "" Then
                Ifis = Strings.Left(DatosEmpresaRecibo.titulodeMediosPagosCobros, isizes) & vbNewLine
                Bematech_FI_InformeGerencial(Ifis)
                Dim i As Integer
                Dim SP() = Split(DatosAuxiliares.listadoPagosCodif, " -!>")
                For i = LBound(SP) To UBound(SP)
                    Dim SP2() = Split(SP(i), "|")
                    Dim j As Integer, SPT As String = ""
                    For j = LBound(SP2) To UBound(SP2)
                        SPT = SPT & SP2(j) & "-"
                    Next
                    If SPT <> "" Then
                        Ifis = Strings.Left(SPT, isizes) & vbNewLine
                        Bematech_FI_InformeGerencial(Ifis)
                        ' Text longer than isizes wraps. The first isizes characters are already
                        ' printed; gg counts positions after that point, and a chunk of up to
                        ' isizes characters is printed each time gg reaches isizes-1 or the last
                        ' character is reached. Traced with isizes 10 and a 25-character SPT: a
                        ' chunk is printed at ii=20 with characters 11 to 20 and at ii=25 with
                        ' characters 21 to 25.
                        If SPT.Length > isizes Then
                            Dim ii As Integer
                            Dim ini As Integer = isizes + 1
                            gg = 0 : hh = 0
                            For ii = isizes + 1 To SPT.Length
                                If gg = isizes - 1 Or ii = SPT.Length Then
                                    hh = 1 : gg = 0
                                Else
                                    gg = gg + 1
                                End If
                                If hh = 1 Then
                                    Ifis = Strings.Mid(SPT, ini, isizes) & vbNewLine
                                    Bematech_FI_InformeGerencial(Ifis)
                                    ' ini moves to the character after the chunk just printed, so
                                    ' the next Mid starts where this one ended.
                                    ini = ii + 1
                                    hh = 0
                                End If
                            Next
                        End If
                    End If
                Next
            End If

            ' The receipt total is printed again at the foot, as a label line and a value line.
            ' These print even when the value is empty, unlike the conditional total line above.
            Ifis = Strings.Left(DatosEmpresaRecibo.totalRecibo, isizes) & vbNewLine : Bematech_FI_InformeGerencial(Ifis)

            Ifis = Strings.Left(DatosAuxiliares.totalRecibo, isizes) & vbNewLine : Bematech_FI_InformeGerencial(Ifis)

            ' The footer uses the class-level company name and RIF and is cut to isizes like the
            ' other lines.
            Ifis = Strings.Left(NombreEmpresa.ToString & " - " & RifEmpresa.ToString, isizes) & vbNewLine : Bematech_FI_InformeGerencial(Ifis)

            ' Closes the report; any return other than 1 makes the receipt count as failed.
            sepif = Bematech_FI_CierraInformeGerencial()
            If sepif <> 1 Then Return False

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region

#Region "RECIBO POS"
    ''' <summary>
    ''' Prints the contents of the text file at path detmon, one report line per file line. An empty
    ''' detmon skips both branches, and the Function returns its default False.
    ''' </summary>
    Friend Function BM_ReciboPos(ByVal detmon As String) As Boolean
        If detmon = vbNullString Then
        Else
            Try
                Dim archtoprint As String = detmon
                ' A missing file returns False before anything is sent to the printer.
                If My.Computer.FileSystem.FileExists(archtoprint) = False Then Return False
                Dim cadpr As New System.Text.StringBuilder()
                Dim Ssql As String
                Dim sepif As Short

                cadpr.Length = 0
                Try
                    ' File number 1 is fixed. Each file line is stored with a trailing "|", so a
                    ' "|" inside a line also becomes a line break when printing. Read errors are
                    ' swallowed, and whatever was read so far is still printed.
                    FileOpen(1, archtoprint, OpenMode.Input, OpenAccess.Default)
                    Dim sg(6) As String
                    While Not EOF(1)
                        Dim Iprt As String = LineInput(1)
                        cadpr.Append(Iprt & "|")
                    End While
                    FileClose(1)
                Catch ex As Exception
                Finally
                    FileClose(1)
                End Try

                ' Only a file with no lines leaves the buffer empty; a file with one empty line
                ' gives "|" and continues.
                If cadpr.ToString = vbNullString Then Return False


                Dim Ifis() As String
                ' The extra "|" leaves two empty elements at the end, and the loop stops one short
                ' of the last. Lines "A" and "B" become "A|B||", which is split into four elements
                ' and prints A, B and one blank line.
                Ifis = Split(cadpr.ToString & "|", "|")
                Dim i As Integer
                For i = LBound(Ifis) To UBound(Ifis) - 1
                    Dim Ifis2 = Ifis(i) & vbNewLine
                    Bematech_FI_InformeGerencial(Ifis2)
                Next
                ' The close result decides the return value; the results of the line sends are not
                ' checked.
                sepif = Bematech_FI_CierraInformeGerencial()
                If sepif <> 1 Then Return False
                Return True

            Catch ex As Exception
                Return False
            End Try
        End If
    End Function
#End Region

#Region "CUPON DE SORTEO"
    ''' <summary>
    ''' Prints a raffle coupon from a "|"-delimited string. The fields are used as 0 invoice, 1
    ''' amount, 2 client, 3 ID value, 4 address, 5 phone, 6 date and 7 printer serial. Fewer than
    ''' eight fields throws inside the Try, which closes the report and returns False. An empty
    ''' Detmon returns the default False.
    ''' </summary>
    Friend Function BM_CuponSorteoPRT(ByVal Detmon As String, ByVal isizes As Short) As Boolean
        If Detmon = vbNullString Then
        Else
            Dim Ss() = Split(Detmon, "|")
            Try
                Dim SSql As String = Nothing
                Dim sepif As Short = Nothing

                Dim Ifis As String = "CUPON " & vbNewLine
                Bematech_FI_InformeGerencial(Ifis)

                Ifis = Strings.Left("CLIENTE: " & Ss(2), isizes) & vbNewLine
                Bematech_FI_InformeGerencial(Ifis)

                ' The label for the client ID is the class-level IDpais value, not a fixed text.
                Ifis = Strings.Left(IDpais.ToString & ": " & Ss(3), isizes) & vbNewLine : Bematech_FI_InformeGerencial(Ifis)

                Ifis = Strings.Left("Dirección: " & Ss(4), isizes) & vbNewLine : Bematech_FI_InformeGerencial(Ifis)

                Ifis = Strings.Left("Teléfono: " & Ss(5), isizes) & vbNewLine : Bematech_FI_InformeGerencial(Ifis)

                Ifis = Strings.Left("FACTURA: " & Ss(0) & " de Fecha: " & Ss(6), isizes) & vbNewLine
                Bematech_FI_InformeGerencial(Ifis)

                ' The serial line is left out when field 7 is empty.
                If Ss(7) <> "" Then
                    Ifis = Strings.Left("SERIAL IMPRESORA FISCAL: " & Ss(7), isizes) & vbNewLine
                    Bematech_FI_InformeGerencial(Ifis)
                End If

                ' CDbl parses field 1 under the current culture; a non-numeric amount throws and
                ' goes to the catch. The result is formatted by My_Formati with DecTot and
                ' prefixed with the Mone value.
                Ifis = Strings.Left("Monto de la Compra: " & Mone.ToString & " " & My_Formati(CDbl(Ss(1)), DecTot, 1), isizes) & vbNewLine : Bematech_FI_InformeGerencial(Ifis)

                sepif = Bematech_FI_CierraInformeGerencial()
                If sepif <> 1 Then Return False
                Return True
            Catch ex As Exception
                ' On any error the report is still closed, so the printer is not left with an open
                ' report. The close result is ignored here because the call already reports
                ' failure.
                Bematech_FI_CierraInformeGerencial()
                Return False
            End Try
        End If
    End Function
#End Region

#Region "TRANSACCION"
    ''' <summary>
    ''' Joins the non-empty entries, each followed by a newline: {"A","","B"} gives "A" newline "B"
    ''' newline. An empty array gives "" because UBound is -1; a Nothing array throws at UBound.
    ''' </summary>
    Private Function BM_ExtraDatosdePagos(MontosPagadosDet As String()) As String
        Dim Det_cadena As String = ""
        Dim Prod_det As New Prod_listados()
        Dim i As Integer = 0

        For i = 0 To UBound(MontosPagadosDet)
            Dim Cadtxt = MontosPagadosDet(i)
            If Cadtxt <> "" Then
                Det_cadena = Det_cadena & Cadtxt & vbNewLine
            End If
        Next
        Return Det_cadena
    End Function

    ''' <summary>
    ''' Registers the payment entries for one sale in one of three ways. The first is when MedioP is
    ''' not the category 11 description and Mipago equals MontoPagado. The second is when Mipago is
    ''' greater than MontoPagado. The else branch covers category 11 or an underpayment and uses the
    ''' per-index amounts in MontosPagados. In that branch indexes 0 to 7, 9 and 10 are read, so the
    ''' array needs at least 11 elements, and an index error is not caught here.
    ''' </summary>
    Private Function Bm_MediosdePagos(MedioP As String, MontosPagados As Double(), MontosPagadosDet As String(), Mipago As Double, MontoPagado As Double, ElIGTF As Double) As Boolean
        Dim Prod_det As New Prod_listados()
        Dim result As Integer = 0

        ''''CUANDO SE PAGA TODO EN UNA SOLA FORMA , YA SEA EFECTIVO O TARJETA DE CREDITO, DEBITO, C2P O BIOPAGO 
        If MedioP <> Prod_det.DevCategoriaMedioPagoSTR(11) And Mipago = MontoPagado Then
            Dim Igtf = False
            ' Igtf becomes True only when MedioP equals the category 0, 10 or 5 description and
            ' ElIGTF is positive; any other medium goes to the single-entry path below.
            Select Case MedioP
                Case Prod_det.DevCategoriaMedioPagoSTR(0)
                    If ElIGTF > 0 Then Igtf = True
                Case Prod_det.DevCategoriaMedioPagoSTR(10)
                    If ElIGTF > 0 Then Igtf = True
                Case Prod_det.DevCategoriaMedioPagoSTR(5)
                    If ElIGTF > 0 Then Igtf = True
                Case Prod_det.DevCategoriaMedioPagoSTR(10)
                    If ElIGTF > 0 Then Igtf = True
            End Select

            If Igtf Then
                'FORMA DE PAGO EN USO [EFECTIVO=0)(TC=5]SE DESCUENTA EL IGTF PARA EL PAGO DE LA FORMA SELECCIONADA
                Dim MedPag = Strings.Left(Prod_det.DevCategoriaMedioPagoSTR(10), 15)
                Dim PagPres = Format(ElIGTF, "0.00")
                Dim SDet = ""
                result = Bematech_FI_EfectuaFormaPagoDescripcionForma(MedPag, PagPres, SDet)
                System.Threading.Thread.Sleep(50)
                Dim esperar = 0
                ' result is not refreshed inside the loop. When the call returned 1 the loop
                ' sleeps 50 ms once and exits; otherwise it sleeps 50 times, about 2.5 seconds,
                ' and then moves on anyway.
                Do : System.Threading.Thread.Sleep(50) : esperar = esperar + 1 : Loop Until result = 1 Or esperar = 50

                'AQUI SE COLOCA LA FORMA DE PAGO SELECCIONADA CORRESPONDIENTE
                Dim MontoRest As Double = CDbl(My_Formati(Mipago - ElIGTF, DecTot, 0))
                If MontoRest > 0 Then
                    SDet = Strings.Left(MedioP, 15)
                    PagPres = Format(MontoRest, "0.00")
                    MedPag = ""
                    result = Bematech_FI_EfectuaFormaPagoDescripcionForma(SDet, PagPres, MedPag)
                    esperar = 0
                    Do : System.Threading.Thread.Sleep(50) : esperar = esperar + 1 : Loop Until result = 1 Or esperar = 50
                End If
            Else
                'FORMA DE PAGO EN USO CUANDO NO LLEVE EL IGTF
                Dim MedPag = Strings.Left(MedioP, 15)
                Dim PagPres = Format(Mipago, "0.00")
                Dim SDet = ""
                result = Bematech_FI_EfectuaFormaPagoDescripcionForma(MedPag, PagPres, SDet)
                Dim esperar = 0
                Do : System.Threading.Thread.Sleep(50) : esperar = esperar + 1 : Loop Until result = 1 Or esperar = 50
            End If
            ' This branch returns True whatever the printer calls returned.
            Return True

            ''''CUANDO EL PAGO SE HACE MEDIANTE UNA FORMA DISTINTA A LAS QUE SON EN EFECTIVO: UN TASA O DIVISA ALTERNA 
        ElseIf MedioP <> Prod_det.DevCategoriaMedioPagoSTR(11) And Mipago > MontoPagado Then
            'ANTES DE CADA PAGO EN DIVISA, SE DEBE FORMALIZAR EL PAGO DEL IGTF EXTRAIDO SI NO ESTA EN EFECTIVO COMO SUS DIVISAS
            If ElIGTF > 0 Then
                ' Here the ElIGTF entry gets a single 50 ms pause rather than the wait loop used
                ' elsewhere.
                Dim SDet = Strings.Left(Prod_det.DevCategoriaMedioPagoSTR(10), 15)
                Dim PagPres = Format(ElIGTF, "0.00")
                Dim MedPag = ""
                result = Bematech_FI_EfectuaFormaPagoDescripcionForma(SDet, PagPres, MedPag)
                System.Threading.Thread.Sleep(50)
            End If

            '''PROCESO PARA APLICAR EL PAGO DEL CLIENTE EN UNA DIVISA DISTINTA A LAS QUE SE MANEJAN EN EFECTIVO
            Dim Mipago_totres = Mipago
            Select Case MedioP
                Case Prod_det.DevCategoriaMedioPagoSTR(10)
                    If ElIGTF > 0 Then Mipago_totres = My_Formati(Mipago - ElIGTF, DecTot, 0)
                Case Prod_det.DevCategoriaMedioPagoSTR(10)
                    If ElIGTF > 0 Then Mipago_totres = My_Formati(Mipago - ElIGTF, DecTot, 0)
            End Select
            Dim SDet1 = Strings.Left(MedioP, 15)
            Dim PagPres1 = Format(Mipago_totres, "0.00")
            Dim SDet2 = ""
            result = Bematech_FI_EfectuaFormaPagoDescripcionForma(SDet1, PagPres1, SDet2)

            Dim esperar1 = 0
            Do : System.Threading.Thread.Sleep(50) : esperar1 = esperar1 + 1 : Loop Until result = 1 Or esperar1 = 50
            ' Returns True whatever result holds after the wait.
            Return True
            ''''CUANDO SE PAGA CON DIFERENTES FORMAS INCLUYENDO LAS QUE SON EN EFECTIVO PERO EN BS 
        Else
            ' Sums the amounts to compare them with MontoPagado. A shortfall is added to index 3,
            ' which changes the caller's array because arrays are passed by reference: a sum of 90
            ' against 100 adds 10 to index 3.
            Dim ElMontoqceptaFactura As Double = 0
            For i As Integer = 0 To UBound(MontosPagados)
                If IsNumeric(MontosPagados(i)) = True Then ElMontoqceptaFactura = ElMontoqceptaFactura + MontosPagados(i)
            Next
            If ElMontoqceptaFactura < MontoPagado Then
                ''''SI SE HA CANCELADO MENOS DEL MONTO A PAGAR SE LE AGREGA EL RESIDUO AL TOTAL EN EFECTIVO 
                MontosPagados(3) = MontosPagados(3) + (MontoPagado - ElMontoqceptaFactura)
            End If
            Dim SDet As String
            ' DatosRemov counts the entry calls made, and Mipagok2 counts those whose result was
            ' not 1.
            Dim DatosRemov As Integer, Mipagok2 As Integer

            '''PARA REGISTRAR EL PAGO DEL IGTF SI VIENE DE UNA DIVISA NO EFECTIVO 
            Dim elIGTFdelTotalPagado = 0.0
            If ElIGTF > 0 Then
                SDet = Strings.Left(Prod_det.DevCategoriaMedioPagoSTR(10), 15)
                Dim PagPres = Format(ElIGTF, "0.00")
                Dim MedPag = ""
                result = Bematech_FI_EfectuaFormaPagoDescripcionForma(SDet, PagPres, MedPag)
                Dim esperar1 = 0
                Do : System.Threading.Thread.Sleep(50) : esperar1 = esperar1 + 1 : Loop Until result = 1 Or esperar1 = 50
                DatosRemov = DatosRemov + 1
                If result <> 1 Then
                    Mipagok2 = Mipagok2 + 1
                    elIGTFdelTotalPagado = elIGTFdelTotalPagado + ElIGTF
                End If
            End If
            '''''PARA REGISTRAR CADA UNO DE LOS PAGOS DEL CLIENTE
            If MontosPagados(0) > 0 Then
                Dim MontoPres1 = MontosPagados(0)
                SDet = Strings.Left(Prod_det.DevCategoriaMedioPagoSTR(1), 15)
                Dim PagPres = Format(MontoPres1, "0.00")
                Dim MedPag = ""
                result = Bematech_FI_EfectuaFormaPagoDescripcionForma(SDet, PagPres, MedPag)
                Dim esperar1 = 0
                Do : System.Threading.Thread.Sleep(50) : esperar1 = esperar1 + 1 : Loop Until result = 1 Or esperar1 = 50
                DatosRemov = DatosRemov + 1
                If result <> 1 Then
                    Mipagok2 = Mipagok2 + 1
                    elIGTFdelTotalPagado = elIGTFdelTotalPagado + MontosPagados(0)
                End If
            End If
            If MontosPagados(1) > 0 Then
                Dim MontoPres2 = MontosPagados(1)
                ' Dots are removed from the category 2 description before it is cut to 15
                ' characters.
                SDet = Strings.Left(Prod_det.DevCategoriaMedioPagoSTR(2).Replace(".", ""), 15)
                Dim PagPres = Format(MontoPres2, "0.00")
                Dim MedPag = ""

                result = Bematech_FI_EfectuaFormaPagoDescripcionForma(SDet, PagPres, MedPag)
                Dim esperar1 = 0
                Do : System.Threading.Thread.Sleep(50) : esperar1 = esperar1 + 1 : Loop Until result = 1 Or esperar1 = 50
                DatosRemov = DatosRemov + 1
                If result <> 1 Then
                    Mipagok2 = Mipagok2 + 1
                    elIGTFdelTotalPagado = elIGTFdelTotalPagado + MontosPagados(1)
                End If
            End If
            If MontosPagados(2) > 0 Then
                Dim MontoPres3 = MontosPagados(2)
                SDet = Strings.Left(Prod_det.DevCategoriaMedioPagoSTR(3), 15)
                Dim PagPres = Format(MontoPres3, "0.00")
                Dim MedPag = ""
                result = Bematech_FI_EfectuaFormaPagoDescripcionForma(SDet, PagPres, MedPag)
                Dim esperar1 = 0
                Do : System.Threading.Thread.Sleep(50) : esperar1 = esperar1 + 1 : Loop Until result = 1 Or esperar1 = 50
                DatosRemov = DatosRemov + 1
                If result <> 1 Then
                    Mipagok2 = Mipagok2 + 1
                    elIGTFdelTotalPagado = elIGTFdelTotalPagado + MontosPagados(2)
                End If
            End If
            If MontosPagados(3) > 0 Then 'pagos en efectivo en DOLARES
                Dim MontoPres1 = MontosPagados(3)
                SDet = Strings.Left(Prod_det.DevCategoriaMedioPagoSTR(4), 15)
                Dim PagPres = Format(MontoPres1, "0.00")
                Dim MedPag = ""
                result = Bematech_FI_EfectuaFormaPagoDescripcionForma(SDet, PagPres, MedPag)
                Dim esperar1 = 0
                Do : System.Threading.Thread.Sleep(50) : esperar1 = esperar1 + 1 : Loop Until result = 1 Or esperar1 = 50
                DatosRemov = DatosRemov + 1
                If result <> 1 Then
                    Mipagok2 = Mipagok2 + 1
                    elIGTFdelTotalPagado = elIGTFdelTotalPagado + MontosPagados(3)
                End If
            End If

            If MontosPagados(4) > 0 Then
                Dim MontoPres5 = MontosPagados(4)
                ' Index 4 carries the ElIGTF deduction: 50 with ElIGTF 5 enters 45.00. If the
                ' deduction leaves zero or less, no entry is made and the unpaid part of the
                ' deduction passes to index 10.
                If ElIGTF > 0 Then MontoPres5 = My_Formati(MontosPagados(4) - ElIGTF, DecTot, 0) 'pagos con tarjetas de debito
                If MontoPres5 > 0 Then
                    SDet = Strings.Left(Prod_det.DevCategoriaMedioPagoSTR(10), 15)
                    Dim PagPres = Format(MontoPres5, "0.00")
                    Dim MedPag = ""
                    result = Bematech_FI_EfectuaFormaPagoDescripcionForma(SDet, PagPres, MedPag)
                    Dim esperar1 = 0
                    Do : System.Threading.Thread.Sleep(50) : esperar1 = esperar1 + 1 : Loop Until result = 1 Or esperar1 = 50
                    DatosRemov = DatosRemov + 1
                    If result <> 1 Then
                        Mipagok2 = Mipagok2 + 1
                        elIGTFdelTotalPagado = elIGTFdelTotalPagado + MontoPres5
                    End If
                End If
            End If
            If MontosPagados(5) > 0 Then
                Dim MontoPres5 = MontosPagados(5)
                SDet = Strings.Left(Prod_det.DevCategoriaMedioPagoSTR(6), 15)
                Dim PagPres = Format(MontoPres5, "0.00")
                Dim MedPag = ""
                result = Bematech_FI_EfectuaFormaPagoDescripcionForma(SDet, PagPres, MedPag)
                Dim esperar1 = 0
                Do : System.Threading.Thread.Sleep(50) : esperar1 = esperar1 + 1 : Loop Until result = 1 Or esperar1 = 50
                DatosRemov = DatosRemov + 1
                If result <> 1 Then
                    Mipagok2 = Mipagok2 + 1
                    elIGTFdelTotalPagado = elIGTFdelTotalPagado + MontosPagados(5)
                End If
            End If
            If MontosPagados(6) > 0 Then
                Dim MontoPres4 = MontosPagados(6) 'PAGOS CON TARJETAS DE CREDITO
                SDet = Strings.Left(Prod_det.DevCategoriaMedioPagoSTR(5), 15)
                Dim PagPres = Format(MontoPres4, "0.00")
                Dim MedPag = ""
                result = Bematech_FI_EfectuaFormaPagoDescripcionForma(SDet, PagPres, MedPag)
                Dim esperar1 = 0
                Do : System.Threading.Thread.Sleep(50) : esperar1 = esperar1 + 1 : Loop Until result = 1 Or esperar1 = 50
                DatosRemov = DatosRemov + 1
                If result <> 1 Then
                    Mipagok2 = Mipagok2 + 1
                    elIGTFdelTotalPagado = elIGTFdelTotalPagado + MontosPagados(6)
                End If
            End If
            If MontosPagados(7) > 0 Then
                Dim MontoPres6 = MontosPagados(7)
                SDet = Strings.Left(Prod_det.DevCategoriaMedioPagoSTR(7), 15)
                Dim PagPres = Format(MontoPres6, "0.00")
                Dim MedPag = ""
                result = Bematech_FI_EfectuaFormaPagoDescripcionForma(SDet, PagPres, MedPag)
                Dim esperar1 = 0
                Do : System.Threading.Thread.Sleep(50) : esperar1 = esperar1 + 1 : Loop Until result = 1 Or esperar1 = 50
                DatosRemov = DatosRemov + 1
                If result <> 1 Then
                    Mipagok2 = Mipagok2 + 1
                    elIGTFdelTotalPagado = elIGTFdelTotalPagado + MontosPagados(7)
                End If
            End If
            If MontosPagados(9) > 0 Then 'INDICE=9 SE UTILIZA PARA EL PAGO EN EFECTIVO DE DIVISAS
                Dim MontoPres6 = MontosPagados(9)
                SDet = Strings.Left(Prod_det.DevCategoriaMedioPagoSTR(4), 15)
                Dim PagPres = Format(MontoPres6, "0.00")
                Dim MedPag = ""
                result = Bematech_FI_EfectuaFormaPagoDescripcionForma(SDet, PagPres, MedPag)
                Dim esperar1 = 0
                Do : System.Threading.Thread.Sleep(50) : esperar1 = esperar1 + 1 : Loop Until result = 1 Or esperar1 = 50
                DatosRemov = DatosRemov + 1
                If result <> 1 Then
                    Mipagok2 = Mipagok2 + 1
                    elIGTFdelTotalPagado = elIGTFdelTotalPagado + MontosPagados(9)
                End If
            End If
            If MontosPagados(10) > 0 Then
                ' Worked example: index 4 = 3, ElIGTF 5 and index 10 = 40 give 40 - (5 - 3) =
                ' 38.00. With index 4 = 0 the whole ElIGTF comes off index 10, and with index 4
                ' equal to or above ElIGTF index 10 is entered in full.
                Dim MontoPres7 = MontosPagados(10)
                ' Same deduction as for index 4, of the part that index 4 did not take. Index 10 is
                ' also registered under the category 10 description.
                If ElIGTF > 0 AndAlso Not (MontosPagados(4) > ElIGTF) Then MontoPres7 = My_Formati(MontosPagados(10) - (ElIGTF - MontosPagados(4)), DecTot, 0)
                If MontoPres7 > 0 Then
                    SDet = Strings.Left(Prod_det.DevCategoriaMedioPagoSTR(10), 15)
                    Dim PagPres = Format(MontoPres7, "0.00")
                    Dim MedPag = ""
                    result = Bematech_FI_EfectuaFormaPagoDescripcionForma(SDet, PagPres, MedPag)
                    Dim esperar1 = 0
                    Do : System.Threading.Thread.Sleep(50) : esperar1 = esperar1 + 1 : Loop Until result = 1 Or esperar1 = 50
                    DatosRemov = DatosRemov + 1
                    If result <> 1 Then
                        Mipagok2 = Mipagok2 + 1
                        elIGTFdelTotalPagado = elIGTFdelTotalPagado + MontoPres7
                    End If
                End If
            End If

            ' Failed amounts are entered once more as one category 4 entry: a failed 100 at index
            ' 1 and a successful 50 at index 6 give a single 100.00. Both outcomes return True.
            If elIGTFdelTotalPagado > 0 Then
                SDet = Strings.Left(Prod_det.DevCategoriaMedioPagoSTR(4), 15)
                Dim PagPres = Format(elIGTFdelTotalPagado, "0.00")
                Dim MedPag = ""
                result = Bematech_FI_EfectuaFormaPagoDescripcionForma(SDet, PagPres, MedPag)
                Dim esperar = 0
                Do : System.Threading.Thread.Sleep(50) : esperar = esperar + 1 : Loop Until result = 1 Or esperar = 50
                Return True
            Else
                Return True
            End If

        End If
    End Function

    ''' <summary>
    ''' Prints a barcode for inuma in the type chosen by SItipCodBar. 0 uses EAN-13 for numeric text
    ''' and CODE128 otherwise, 1 uses ITF, and 2 or any other value uses CODE128. The printer's
    ''' return value is kept in LaRes but not passed back.
    ''' </summary>
    Public Sub BM_CodigoBarra(inuma As String)
        Dim LaRes As Short
        Dim Numa As String
        If SItipCodBar = 0 Then
            If IsNumeric(inuma) = True Then
                ' Val gives the number, which is zero-padded to 13 digits and cut to its first 12,
                ' the data digits of an EAN-13. "12345" becomes "000000001234", dropping the last
                ' input digit, while a 13-digit input loses only its final digit.
                Numa = Strings.Left(Format(Val(inuma), "0000000000000"), 12)
                LaRes = Bematech_FI_CodigoBarrasEAN13MFD(Numa)
            Else
                LaRes = Bematech_FI_CodigoBarrasCODE128MFD(inuma)
            End If
        ElseIf SItipCodBar = 1 Then
            LaRes = Bematech_FI_CodigoBarrasITFMFD(inuma)
        ElseIf SItipCodBar = 2 Then
            LaRes = Bematech_FI_CodigoBarrasCODE128MFD(inuma)
        Else
            LaRes = Bematech_FI_CodigoBarrasCODE128MFD(inuma)
        End If
    End Sub
#End Region

End Class
