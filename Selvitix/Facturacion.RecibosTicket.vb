' Draws receipt tickets on a print page, with the page built by a PrintDocument PrintPage handler.
' RecibosTicketBest and RecibosTicketSF lay out the same receipt fields. Labels come from a
' ReciboDatos instance and values from TemporalObject. Both move down the page through the shared
' Cory/CorX fields and reset Cory to 20 when done. RecibosTicketBest sizes each line from the
' measured font height. RecibosTicketSF uses a fixed 15-unit step and a monospaced font, so it can
' wrap text by character count. ReciboPos loads the payment detail into the shared VarIstrD buffer
' before printing synchronously through the ReciboPosV handler.
Imports MySql.Data.MySqlClient
Imports DPFPShrNET
Imports ZXing
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Web.ui
Imports System.Text
Imports System.IO.IsolatedStorage

Partial Public Class Facturacion


    ''' <summary>
    ''' PrintPage handler using proportional Arial fonts, where every vertical step is the height of
    ''' the font just used. Each label/value pair leaves Cory one row lower, so the order of the
    ''' blocks below is the order they appear on paper. The whole receipt fits on one page.
    ''' </summary>
    Private Sub RecibosTicketBest(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim buscarfuente As New Font("Arial", 12, FontStyle.Bold)
        Dim miletra As String = "Arial"
        Dim mifuente As New Font(miletra, 8, FontStyle.Bold)

        ' Far alignment with a point origin makes the text end at the given x. Labels drawn with
        ' it sit right-aligned against the column split, and their values start 20 units to the
        ' right.
        Dim DerechaAmontos As New StringFormat()
        Dim centrarCabe As New StringFormat(StringFormatFlags.NoClip)
        Dim CentrarMedio As New StringFormat(StringFormatFlags.NoClip)

        Dim RectangKV As Rectangle

        centrarCabe.Alignment = StringAlignment.Center
        CentrarMedio.Alignment = StringAlignment.Near

        DerechaAmontos.Alignment = StringAlignment.Far
        ' The top margin comes from option 17 in steps of 20 units, so an option value of 2 starts
        ' the title at y = 40.
        Cory = (Plt_Opciones(17) * 20)
        CorX = 0
        Dim StanTicket As Integer = 40
        Dim StanTicketCorteX As Integer = 280
        ' TipoTicket 0 selects the wide ticket: 280 units across and 40 characters. Any other
        ' value selects 190 units and 30 characters. The width drives the centred header, the
        ' column split and the separator lines.
        If TipoTicket = 0 Then
            StanTicketCorteX = 280
            StanTicket = 40
        Else
            StanTicketCorteX = 190
            StanTicket = 30
        End If

        ' The title routine draws the shop header and returns the y where the next line must go.
        Cory = TituloReportesTicket_Best(ev, Cory, CorX, StanTicket, StanTicketCorteX, 1)
        Dim Rutinas As New ReciboDatos
        ' The receipt number is centred across the full ticket width in a box one 12pt line tall.
        ' For example, NreciboX "57" prints as the label followed by "000057", and non-numeric
        ' text gives Val 0, so "000000".
        RectangKV = New Rectangle(CorX, Cory, StanTicketCorteX, CInt(buscarfuente.GetHeight(ev.Graphics)))
        ev.Graphics.DrawString(Rutinas.reciboNro + Format(Val(NreciboX), "000000"), buscarfuente, Brushes.Black, RectangKV, centrarCabe)


        ' Skipping two header-font heights leaves a blank line under the receipt number.
        Cory = Cory + ((buscarfuente.GetHeight(ev.Graphics)) * 2)
        Dim CalculoCorX As Integer = 0

        ' Name, RIF/cedula and concept each take two rows: a regular label at the left margin,
        ' then the bold value on the next row, indented 20 units.
        mifuente = New Drawing.Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString(Rutinas.nombre, mifuente, Brushes.Black, CalculoCorX, Cory)
        Cory += mifuente.GetHeight(ev.Graphics)
        mifuente = New Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.nombre, mifuente, Brushes.Black, (CalculoCorX + 20), Cory)
        Cory += mifuente.GetHeight(ev.Graphics) + 5

        mifuente = New Drawing.Font("Arial", 10, FontStyle.Regular)
        ev.Graphics.DrawString(Rutinas.rifCedula, mifuente, Brushes.Black, CalculoCorX, Cory)
        Cory += mifuente.GetHeight(ev.Graphics)
        mifuente = New Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.rifCedula, mifuente, Brushes.Black, (CalculoCorX + 20), Cory)
        Cory += mifuente.GetHeight(ev.Graphics) + 5
        mifuente = New Drawing.Font("Arial", 12, FontStyle.Regular)
        ev.Graphics.DrawString(Rutinas.concepto, mifuente, Brushes.Black, CalculoCorX, Cory)
        Cory += mifuente.GetHeight(ev.Graphics)
        mifuente = New Drawing.Font("Arial", 12, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.concepto, mifuente, Brushes.Black, (CalculoCorX + 20), Cory)

        Cory += mifuente.GetHeight(ev.Graphics) * 2


        ' From here on, label and value share one row split at half the ticket width. On the wide
        ' ticket the labels end at x = 140 and the values start at 160; on the narrow ticket they
        ' end at 95 and start at 115.
        CalculoCorX = CInt(StanTicketCorteX / 2)
        mifuente = New Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(Rutinas.fechaEmite, mifuente, Brushes.Black, CalculoCorX, Cory, DerechaAmontos)
        mifuente = New Drawing.Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.fechaEmite, mifuente, Brushes.Black, (CalculoCorX + 20), Cory)
        Cory += mifuente.GetHeight(ev.Graphics) + 5

        mifuente = New Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(Rutinas.horaEmite, mifuente, Brushes.Black, CalculoCorX, Cory, DerechaAmontos)
        mifuente = New Drawing.Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.horaEmite, mifuente, Brushes.Black, (CalculoCorX + 20), Cory)
        Cory += mifuente.GetHeight(ev.Graphics) + 5
        mifuente = New Drawing.Font("Arial", 10, FontStyle.Bold)
        ' Document scope and document number go back to the stacked layout, with the value on the
        ' next row at x = 20.
        ev.Graphics.DrawString(Rutinas.ambitoDocumento, mifuente, Brushes.Black, CorX, Cory)
        Cory += mifuente.GetHeight(ev.Graphics)
        mifuente = New Drawing.Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.ambitoDocumentos, mifuente, Brushes.Black, 20, Cory)
        Cory += mifuente.GetHeight(ev.Graphics) + 5
        mifuente = New Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(Rutinas.numeroDocumento, mifuente, Brushes.Black, CorX, Cory)
        Cory += mifuente.GetHeight(ev.Graphics)
        mifuente = New Drawing.Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.numeroDocumento, mifuente, Brushes.Black, 20, Cory)
        Cory += mifuente.GetHeight(ev.Graphics) + 5

        mifuente = New Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(Rutinas.monedaDoc, mifuente, Brushes.Black, CalculoCorX, Cory, DerechaAmontos)
        mifuente = New Drawing.Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.monedaDoc, mifuente, Brushes.Black, (CalculoCorX + 20), Cory)
        Cory += mifuente.GetHeight(ev.Graphics) + 5
        mifuente = New Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(Rutinas.tasaCambioMoneda, mifuente, Brushes.Black, CalculoCorX, Cory, DerechaAmontos)
        mifuente = New Drawing.Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.tasaCambioMoneda, mifuente, Brushes.Black, (CalculoCorX + 20), Cory)
        Cory += mifuente.GetHeight(ev.Graphics) + 5

        ' The optional amounts below are printed only when their value text is not empty. Cory
        ' advances only inside each block, so skipped items leave no gap.
        If TemporalObject.fechaInicio <> "" Then
            mifuente = New Drawing.Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString(Rutinas.fechaInicio, mifuente, Brushes.Black, CalculoCorX, Cory, DerechaAmontos)
            mifuente = New Drawing.Font("Arial", 11, FontStyle.Regular)
            ev.Graphics.DrawString(TemporalObject.fechaInicio, mifuente, Brushes.Black, (CalculoCorX + 20), Cory)
            Cory += mifuente.GetHeight(ev.Graphics) + 5
        End If

        If TemporalObject.totalDeudaInicial <> "" Then
            mifuente = New Drawing.Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString(Rutinas.totalDeudaInicial, mifuente, Brushes.Black, CalculoCorX, Cory, DerechaAmontos)
            mifuente = New Drawing.Font("Arial", 11, FontStyle.Regular)
            ev.Graphics.DrawString(TemporalObject.totalDeudaInicial, mifuente, Brushes.Black, (CalculoCorX + 20), Cory)
            Cory += mifuente.GetHeight(ev.Graphics) + 5
        End If
        ' Previous payments and outstanding debt use smaller 8pt labels and 10pt values, unlike
        ' the 10/11pt pairs around them.
        If TemporalObject.totalPagosPrevios <> "" Then
            mifuente = New Drawing.Font("Arial", 8, FontStyle.Bold)
            ev.Graphics.DrawString(Rutinas.totalPagosPrevios, mifuente, Brushes.Black, CalculoCorX, Cory, DerechaAmontos)
            'totalPagosPrevios
            mifuente = New Drawing.Font("Arial", 10, FontStyle.Regular)
            ev.Graphics.DrawString(TemporalObject.totalPagosPrevios, mifuente, Brushes.Black, (CalculoCorX + 20), Cory)
            Cory += mifuente.GetHeight(ev.Graphics) + 5
        End If

        If TemporalObject.totalRecibo <> "" Then
            mifuente = New Drawing.Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString(Rutinas.totalRecibo, mifuente, Brushes.Black, CalculoCorX, Cory, DerechaAmontos)
            mifuente = New Drawing.Font("Arial", 11, FontStyle.Regular)
            ev.Graphics.DrawString(TemporalObject.totalRecibo, mifuente, Brushes.Black, (CalculoCorX + 20), Cory)
            Cory += mifuente.GetHeight(ev.Graphics) + 5
        End If
        If TemporalObject.totalDeuda <> "" Then
            mifuente = New Drawing.Font("Arial", 8, FontStyle.Bold)
            ev.Graphics.DrawString(Rutinas.totalDeuda, mifuente, Brushes.Black, CalculoCorX, Cory, DerechaAmontos)
            mifuente = New Drawing.Font("Arial", 10, FontStyle.Regular)
            ev.Graphics.DrawString(TemporalObject.totalDeuda, mifuente, Brushes.Black, (CalculoCorX + 20), Cory)
            Cory += mifuente.GetHeight(ev.Graphics) + 5
        End If

        ' The payment list is encoded as records separated by " -!>", each record holding fields
        ' separated by "|". It is drawn as a three-column grid under a bold title.
        If TemporalObject.listadoPagosCodif <> "" Then

            mifuente = New Drawing.Font("Arial", 11, FontStyle.Bold)
            ev.Graphics.DrawString(Rutinas.titulodeMediosPagosCobros, mifuente, Brushes.Black, CorX, Cory)
            Cory += mifuente.GetHeight(ev.Graphics) + 5
            mifuente = New Drawing.Font("Arial", 10, FontStyle.Bold)



            Dim TmpCadMedioLineaRes() As String,
           CorXV, LongCampv, CalculO As Integer,
           Unitar() As String,
           LineaTickes As Rectangle

            TmpCadMedioLineaRes = Split(TemporalObject.listadoPagosCodif, " -!>")
            For i = 0 To UBound(TmpCadMedioLineaRes)

                Unitar = Split(TmpCadMedioLineaRes(i), "|")
                CorXV = CorX
                ' Each column is a third of the ticket width, and the Integer assignment rounds
                ' it: 280/3 gives 93.
                LongCampv = StanTicketCorteX / 3
                CalculO = 0
                For e = 0 To UBound(Unitar)

                    ' Each field is centred in its column cell. After the third field of a row, x
                    ' returns to 0 and y moves down one line. For example, five fields fill one
                    ' row of three, then a row of two.
                    LineaTickes = New Rectangle(CorXV, Cory, LongCampv, mifuente.GetHeight(ev.Graphics))
                    ev.Graphics.DrawString(Unitar(e), mifuente, Brushes.Black, LineaTickes, centrarCabe)
                    CorXV = CorXV + LongCampv


                    If CalculO = 2 Then
                        CalculO = 0
                        CorXV = 0
                        Cory += mifuente.GetHeight(ev.Graphics)
                    Else
                        CalculO += 1
                    End If
                Next

                ' The first record is drawn in bold, and the font switches to regular afterwards,
                ' so that record reads as a header row.
                If i = 0 Then
                    mifuente = New Drawing.Font("Arial", 10, FontStyle.Regular)
                End If
                ' A gap of one line plus 5 units separates records. When a record has exactly
                ' three fields, this adds to the row advance already made, giving a wider gap.
                Cory += (mifuente.GetHeight(ev.Graphics) + 5)
            Next

        End If

        CalculoCorX = 0
        ' The separator spans the full ticket width at the current y, with a line's height plus 10
        ' of space after it.
        ev.Graphics.DrawLine(Pens.Black, CorX, Cory, StanTicketCorteX, Cory)
        Cory += (mifuente.GetHeight(ev.Graphics) + 10)

        ' The receipt total is repeated in 14pt as the closing figure, whether or not it was
        ' printed in the optional block above.
        mifuente = New Drawing.Font("Arial", 14, FontStyle.Regular)
        ev.Graphics.DrawString(Rutinas.totalRecibo, mifuente, Brushes.Black, CalculoCorX, Cory)
        Cory += mifuente.GetHeight(ev.Graphics)
        mifuente = New Drawing.Font("Arial", 14, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.totalRecibo, mifuente, Brushes.Black, (CalculoCorX + 20), Cory)
        Cory += mifuente.GetHeight(ev.Graphics) * 2

        ' The 6pt gray footer sits under a second full-width rule and shows the business name and
        ' RIF, taken from the shared fields.
        mifuente = New Drawing.Font("Arial", 6, FontStyle.Regular)
        ev.Graphics.DrawLine(Pens.Black, CorX, Cory, StanTicketCorteX, Cory)
        Cory += mifuente.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(NombreEmpresa.ToString + " - " + RifEmpresa.ToString, mifuente, Brushes.Gray, CorX, Cory)
        Cory += mifuente.GetHeight(ev.Graphics)
        ' A fixed credit line follows in the same small gray font.
        ev.Graphics.DrawString("Sistemas DordaBex - Selvitix   Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.com 1.1.35", mifuente, Brushes.Gray, CorX, Cory)
        Cory += mifuente.GetHeight(ev.Graphics)

        ' Resetting the shared cursor to 20 leaves Cory in a known state for the next print job
        ' that uses it. HasMorePages False ends the job after this single page.
        Cory = 20
        ev.HasMorePages = False


    End Sub


    ''' <summary>
    ''' Monospaced variant of the same receipt, where every row advances by the fixed AspectoY
    ''' instead of a measured height. Consolas keeps the character count proportional to the width,
    ''' so the 40- or 30-character limit from TipoTicket can be used to wrap the payment lines.
    ''' </summary>
    Private Sub RecibosTicketSF(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim miletra As String = "Consolas"
        Dim mifuente As New Font(miletra, 10, FontStyle.Bold)
        ' This fixed step of 15 units is used for every row, whatever the font size; most rows add
        ' 5 more units of spacing.
        Dim AspectoY As Integer = 15
        Cory = (Plt_Opciones(17) * 20)
        Dim StandTicket As Integer = 40
        If TipoTicket = 0 Then
            StandTicket = 40
        Else
            StandTicket = 30
        End If

        ' VarIstrD holds the payment detail that ReciboPos loaded, split here on tab characters.
        Dim Vars(12) As String
        Vars = Split(VarIstrD.ToString, vbTab)

        ' The layout starts from a fixed top of 20 and the left edge before the title routine is
        ' called. That routine returns the next free y.
        Cory = 20
        CorX = 0

        Cory = TituloReportesTicket(ev, Cory, CorX, StandTicket, AspectoY)
        Dim Rutinas As New ReciboDatos

        ' The receipt number is drawn at the left margin, zero-padded to six digits as in the
        ' Arial layout.
        ev.Graphics.DrawString(Rutinas.reciboNro + Format(Val(NreciboX), "000000"), mifuente, Brushes.Black, CorX, Cory)
        Cory = Cory + AspectoY
        Dim CalculoCorX As Integer = 0

        mifuente = New Drawing.Font(miletra, 10, FontStyle.Regular)
        ev.Graphics.DrawString(Rutinas.nombre, mifuente, Brushes.Black, CalculoCorX, Cory)
        Cory = Cory + AspectoY
        mifuente = New Drawing.Font(miletra, 10, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.nombre, mifuente, Brushes.Black, (CalculoCorX + 10), Cory)
        Cory = Cory + AspectoY

        mifuente = New Drawing.Font(miletra, 10, FontStyle.Regular)
        ev.Graphics.DrawString(Rutinas.rifCedula, mifuente, Brushes.Black, CalculoCorX, Cory)
        Cory = Cory + AspectoY
        mifuente = New Drawing.Font(miletra, 10, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.rifCedula, mifuente, Brushes.Black, (CalculoCorX + 10), Cory)
        Cory = Cory + AspectoY + 5

        mifuente = New Drawing.Font(miletra, 10, FontStyle.Regular)
        ev.Graphics.DrawString(Rutinas.concepto, mifuente, Brushes.Black, CalculoCorX, Cory)
        Cory = Cory + AspectoY
        mifuente = New Drawing.Font(miletra, 10, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.concepto, mifuente, Brushes.Black, (CalculoCorX + 10), Cory)
        Cory = Cory + AspectoY + 5


        CalculoCorX = 0
        mifuente = New Drawing.Font(miletra, 10, FontStyle.Bold)

        ' Instead of the two-column split used in the Arial layout, each label and value are
        ' joined with a space on one row.
        ev.Graphics.DrawString(Rutinas.fechaEmite + " " + TemporalObject.fechaEmite, mifuente, Brushes.Black, CalculoCorX, Cory)
        Cory = Cory + AspectoY + 5

        mifuente = New Drawing.Font(miletra, 10, FontStyle.Bold)
        ev.Graphics.DrawString(Rutinas.horaEmite + " " + TemporalObject.horaEmite, mifuente, Brushes.Black, (CalculoCorX + 10), Cory)
        Cory = Cory + AspectoY + 5

        mifuente = New Drawing.Font(miletra, 10, FontStyle.Bold)
        ev.Graphics.DrawString(Rutinas.ambitoDocumento, mifuente, Brushes.Black, CorX, Cory)
        Cory = Cory + AspectoY
        mifuente = New Drawing.Font(miletra, 10, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.ambitoDocumentos, mifuente, Brushes.Black, 20, Cory)
        Cory = Cory + AspectoY + 5
        mifuente = New Drawing.Font(miletra, 10, FontStyle.Bold)
        ev.Graphics.DrawString(Rutinas.numeroDocumento, mifuente, Brushes.Black, CorX, Cory)
        Cory = Cory + AspectoY
        mifuente = New Drawing.Font(miletra, 10, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.numeroDocumento, mifuente, Brushes.Black, 20, Cory)
        Cory = Cory + AspectoY + 5

        mifuente = New Drawing.Font(miletra, 10, FontStyle.Bold)
        ev.Graphics.DrawString(Rutinas.monedaDoc + " " + TemporalObject.monedaDoc, mifuente, Brushes.Black, (CalculoCorX + 10), Cory)
        Cory = Cory + AspectoY + 5

        mifuente = New Drawing.Font(miletra, 10, FontStyle.Bold)
        ev.Graphics.DrawString(Rutinas.tasaCambioMoneda + " " + TemporalObject.tasaCambioMoneda, mifuente, Brushes.Black, (CalculoCorX + 10), Cory)
        Cory = Cory + AspectoY + 5


        ' Optional amounts are skipped entirely when their text is empty, as in the Arial layout.
        If TemporalObject.fechaInicio <> "" Then
            mifuente = New Drawing.Font(miletra, 10, FontStyle.Bold)
            ev.Graphics.DrawString(Rutinas.fechaInicio + " " + TemporalObject.fechaInicio, mifuente, Brushes.Black, (CalculoCorX + 10), Cory)
            Cory = Cory + AspectoY + 5
        End If


        If TemporalObject.totalDeudaInicial <> "" Then
            mifuente = New Drawing.Font(miletra, 10, FontStyle.Bold)
            ev.Graphics.DrawString(Rutinas.totalDeudaInicial + " " + TemporalObject.totalDeudaInicial, mifuente, Brushes.Black, (CalculoCorX + 10), Cory)
            Cory = Cory + AspectoY + 5
        End If


        If TemporalObject.totalPagosPrevios <> "" Then
            mifuente = New Drawing.Font(miletra, 8, FontStyle.Bold)
            ev.Graphics.DrawString(Rutinas.totalPagosPrevios + " " + TemporalObject.totalPagosPrevios, mifuente, Brushes.Black, (CalculoCorX + 10), Cory)
            Cory = Cory + AspectoY + 5
        End If
        If TemporalObject.totalRecibo <> "" Then
            mifuente = New Drawing.Font(miletra, 10, FontStyle.Bold)
            ev.Graphics.DrawString(Rutinas.totalRecibo + " " + TemporalObject.totalRecibo, mifuente, Brushes.Black, (CalculoCorX + 10), Cory)
            Cory = Cory + AspectoY + 5
        End If

        If TemporalObject.totalDeuda <> "" Then
            mifuente = New Drawing.Font(miletra, 8, FontStyle.Bold)
            ev.Graphics.DrawString(Rutinas.totalDeuda + " " + TemporalObject.totalDeuda, mifuente, Brushes.Black, (CalculoCorX + 10), Cory)
            Cory = Cory + AspectoY + 5
        End If


        ' Payment records use the same " -!>" and "|" separators, but each record is flattened
        ' into one hyphen-joined string and wrapped by character count instead of drawn in
        ' columns.
        If TemporalObject.listadoPagosCodif <> "" Then
            mifuente = New Drawing.Font(miletra, 10, FontStyle.Bold)
            ev.Graphics.DrawString(Rutinas.titulodeMediosPagosCobros, mifuente, Brushes.Black, CorX, Cory)
            Cory = Cory + AspectoY + 5
            mifuente = New Drawing.Font(miletra, 10, FontStyle.Bold)
            Dim TmpCadMedioLineaRes() As String
            TmpCadMedioLineaRes = Split(TemporalObject.listadoPagosCodif, " -!>")

            Dim TmpVarCadCadena() As String,
                CorXV, LongCampv, LongMax, CalculO As Integer,
                CadenaGeneralUnida As String

            For i = 0 To UBound(TmpCadMedioLineaRes)

                TmpVarCadCadena = Split(TmpCadMedioLineaRes(i), "|")

                CorXV = CorX
                LongCampv = 0
                CadenaGeneralUnida = ""

                ' Every field, including the last, is followed by "-". For example,
                ' "Efectivo|100,00" becomes "Efectivo-100,00-".
                For e = 0 To UBound(TmpVarCadCadena)
                    CadenaGeneralUnida &= TmpVarCadCadena(e) + "-"
                Next

                If CadenaGeneralUnida <> "" Then

                    ' The first StandTicket characters go on the first row. Shorter strings are
                    ' drawn whole, because Left returns the full text when it is under the limit.
                    ev.Graphics.DrawString(Strings.Left(CadenaGeneralUnida, StandTicket), mifuente, Brushes.Black, 0, Cory)
                    Cory = Cory + AspectoY

                    If CadenaGeneralUnida.Length > StandTicket Then
                        Dim finalv, ii, ff As Integer
                        finalv = StandTicket + 1
                        ff = CadenaGeneralUnida.Length
                        ' The rest is cut into StandTicket-sized pieces. A piece is drawn when the
                        ' counter reaches the limit or the last character is reached. For example,
                        ' with 30 characters per row and a 70-character string, the loop draws
                        ' characters 31–60 at ii = 60 and characters 61–70 at ii = 70.
                        For ii = finalv To ff
                            LongMax = LongMax + 1
                            If LongMax = StandTicket Or ii = CadenaGeneralUnida.Length Then
                                CalculO = 1
                                LongMax = 0
                            End If
                            If CalculO = 1 Then
                                ev.Graphics.DrawString(Mid(CadenaGeneralUnida, finalv, StandTicket), mifuente, Brushes.Black, 0, Cory)
                                finalv = finalv + StandTicket
                                Cory = Cory + AspectoY
                                CalculO = 0
                            End If
                        Next
                    End If
                End If

                ' Each record is followed by one blank step.
                Cory += AspectoY

            Next

        End If
        CalculoCorX = 0
        ' Ten extra units of space separate the payment section from the large total.
        Cory = Cory + AspectoY + 10

        mifuente = New Drawing.Font(miletra, 14, FontStyle.Regular)
        ev.Graphics.DrawString(Rutinas.totalRecibo, mifuente, Brushes.Black, CalculoCorX, Cory)
        Cory = Cory + AspectoY
        mifuente = New Drawing.Font(miletra, 14, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.totalRecibo, mifuente, Brushes.Black, (CalculoCorX + 10), Cory)
        Cory = Cory + AspectoY * 2


        ' The footer prints only the business name and RIF, in 6pt gray, one step below the total.
        mifuente = New Drawing.Font(miletra, 6, FontStyle.Regular)

        Cory = Cory + AspectoY
        ev.Graphics.DrawString(NombreEmpresa.ToString + " - " + RifEmpresa.ToString, mifuente, Brushes.Gray, CorX, Cory)
        ' The shared cursor is reset to 20 and the job is limited to this one page, matching the
        ' Arial layout.
        Cory = 20
        ev.HasMorePages = False

    End Sub

    ''' <summary>
    ''' Prints a receipt on the named printer and returns 1 on success or 0 on failure. The payment
    ''' detail text is staged in VarIstrD before printing, because the page handler runs during
    ''' Print, not after this call returns.
    ''' </summary>
    Public Function ReciboPos(ByVal ImpresoraAsignada As String, ByVal DETPAGO As String) As Integer
        ' Setting Length to 0 clears any detail left from the previous receipt, so the new text
        ' replaces it instead of being appended to it.
        VarIstrD.Length = 0
        VarIstrD.Append(DETPAGO)
        Try
            Dim pd As New PrintDocument()
            AddHandler pd.PrintPage, AddressOf Me.ReciboPosV

            ' The printer name is assigned only when ValPrinter accepts it. Otherwise the document
            ' keeps the system default printer.
            If ValPrinter(ImpresoraAsignada) Then
                pd.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
            End If
            ' StandardPrintController prints without showing the progress dialog.
            pd.PrintController = New StandardPrintController()
            pd.Print()
            ' Print runs the page handlers before returning, so reaching this line means the page
            ' was rendered and sent without an exception.
            ReciboPos = 1 ' OK
        Catch ex As Exception
            ' Any failure while setting up or printing is shown to the user with the full
            ' exception text, and the caller receives 0 instead of an exception.
            MsgBox("No se puede imprimir, Error: " & ex.ToString, vbCritical, "Error de impresora")
            ReciboPos = 0 ' Hubo fallo... se levanta el error ...
        End Try
    End Function
End Class
