' Draws a one-page receipt as a PrintPage handler: a title block from TituloReportes, the
' zero-padded receipt number, labelled rows, optional amount rows, an optional payment table, the
' total and a footer with business details. Labels come from a fresh ReciboDatos and values from
' TemporalObject, which must be filled before printing starts. A single vertical position, Cory,
' is passed through TituloReportes and then advanced after every row, so each row's place depends
' on the rows drawn before it. The handler sets HasMorePages to False, so the job stops after this
' page.
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Web.Script.Serialization
Imports iTextSharp.text.pdf
Imports System.Net.Mail
Imports System.Drawing

Partial Public Class Facturacion

    ''' <summary>
    ''' Most rows form two columns: the label is drawn with sf2 (far alignment at a point), so its
    ''' right edge sits at x = 250, and the value starts at x = 270.
    ''' </summary>
    Private Sub RecibosHojaCarta(ByVal sender As Object, ByVal ev As Printing.PrintPageEventArgs)

        Dim printFont As New Font("Arial", 8, FontStyle.Bold)
        Dim TipoLetraTitulo As New Font("Arial", 14, FontStyle.Bold)

        Dim sf As New StringFormat(StringFormatFlags.NoClip)
        sf.Alignment = StringAlignment.Near

        Dim sf2 As New StringFormat
        sf2.Alignment = StringAlignment.Far

        ' Printing starts one 8 pt bold line below the top edge, and the left edge is 70 units
        ' left of the left margin.
        Cory = 1.0F * printFont.GetHeight(ev.Graphics)
        CorX = ev.MarginBounds.Left - 70

        ' TituloReportes takes the current vertical position and returns the position below the
        ' header it draws.
        Cory = TituloReportes(ev, Cory, CorX, 0, 0, 0, 1, 1)

        Dim MDatosFormato As New ReciboDatos

        Dim newpage As Rectangle = New Rectangle(CorX, Cory, ev.MarginBounds.Width + 190, TipoLetraTitulo.GetHeight(ev.Graphics))

        ' Val followed by Format with "000000" pads the number to six digits, so "42" prints as
        ' 000042, and text that Val reads as 0 prints as 000000.
        ev.Graphics.DrawString(MDatosFormato.reciboNro & Format(Val(ModMain.NreciboX), "000000"), TipoLetraTitulo, Brushes.Black, newpage, sf)

        ' Two title-line heights of space separate the number from the client block.
        Cory += TipoLetraTitulo.GetHeight(ev.Graphics) * 2

        ' This is an absolute page coordinate and does not depend on the margins.
        Dim CoorX1 As Integer = 250

        printFont = New Font("Arial", 12, FontStyle.Regular)

        ev.Graphics.DrawString(MDatosFormato.nombre, printFont, Brushes.Black, CoorX1, Cory, sf2)
        printFont = New Font("Arial", 12, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.nombre, printFont, Brushes.Black, CoorX1 + 20, Cory)

        ' The step uses the font set last, here 12 pt bold, plus 5 units of spacing.
        Cory += (printFont.GetHeight(ev.Graphics) + 5)

        printFont = New Font("Arial", 12, FontStyle.Regular)
        ev.Graphics.DrawString(MDatosFormato.rifCedula, printFont, Brushes.Black, CoorX1, Cory, sf2)
        printFont = New Font("Arial", 12, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.rifCedula, printFont, Brushes.Black, CoorX1 + 20, Cory)

        Cory += (printFont.GetHeight(ev.Graphics) + 5)
        printFont = New Font("Arial", 12, FontStyle.Regular)
        ev.Graphics.DrawString(MDatosFormato.concepto, printFont, Brushes.Black, CoorX1, Cory, sf2)
        printFont = New Font("Arial", 12, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.concepto, printFont, Brushes.Black, CoorX1 + 20, Cory)

        ' A double line of space separates the client identity rows from the document detail rows.
        Cory += printFont.GetHeight(ev.Graphics) * 2

        printFont = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(MDatosFormato.fechaEmite, printFont, Brushes.Black, CoorX1, Cory, sf2)
        printFont = New Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.fechaEmite, printFont, Brushes.Black, CoorX1 + 20, Cory)

        ' From here each step uses the 11 pt value font, which is taller than the 10 pt label
        ' font.
        Cory += (printFont.GetHeight(ev.Graphics) + 5)
        printFont = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(MDatosFormato.horaEmite, printFont, Brushes.Black, CoorX1, Cory, sf2)
        printFont = New Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.horaEmite, printFont, Brushes.Black, CoorX1 + 20, Cory)


        Cory += (printFont.GetHeight(ev.Graphics) + 5)
        printFont = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(MDatosFormato.ambitoDocumento, printFont, Brushes.Black, CoorX1, Cory, sf2)
        printFont = New Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.ambitoDocumentos, printFont, Brushes.Black, CoorX1 + 20, Cory)

        Cory += (printFont.GetHeight(ev.Graphics) + 5)
        printFont = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(MDatosFormato.numeroDocumento, printFont, Brushes.Black, CoorX1, Cory, sf2)
        printFont = New Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.numeroDocumento, printFont, Brushes.Black, CoorX1 + 20, Cory)

        Cory += (printFont.GetHeight(ev.Graphics) + 5)
        printFont = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(MDatosFormato.monedaDoc, printFont, Brushes.Black, CoorX1, Cory, sf2)
        printFont = New Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.monedaDoc, printFont, Brushes.Black, CoorX1 + 20, Cory)

        Cory += (printFont.GetHeight(ev.Graphics) + 5)
        printFont = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(MDatosFormato.tasaCambioMoneda, printFont, Brushes.Black, CoorX1, Cory, sf2)
        printFont = New Font("Arial", 11, FontStyle.Regular)
        ev.Graphics.DrawString(TemporalObject.tasaCambioMoneda, printFont, Brushes.Black, CoorX1 + 20, Cory)

        Cory += (printFont.GetHeight(ev.Graphics) + 5)

        ' Each optional row, and its advance of Cory, happens only when the value is non-empty, so
        ' a skipped row leaves no gap. In VB a Nothing string also compares equal to "", so
        ' Nothing skips the row too.
        If Not TemporalObject.fechaInicio = "" Then ' si viene periodo
            printFont = New Font("Arial", 10, FontStyle.Bold) ' si trajo fecaha de inicio
            ev.Graphics.DrawString(MDatosFormato.fechaInicio, printFont, Brushes.Black, CoorX1, Cory, sf2)
            printFont = New Font("Arial", 11, FontStyle.Regular)
            ev.Graphics.DrawString(TemporalObject.fechaInicio, printFont, Brushes.Black, CoorX1 + 20, Cory)
            Cory += (printFont.GetHeight(ev.Graphics) + 5)
        End If

        If Not TemporalObject.totalDeudaInicial = "" Then ' si viene deuda inicial
            printFont = New Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString(MDatosFormato.totalDeudaInicial, printFont, Brushes.Black, CoorX1, Cory, sf2)
            printFont = New Font("Arial", 11, FontStyle.Regular)
            ev.Graphics.DrawString(TemporalObject.totalDeudaInicial, printFont, Brushes.Black, CoorX1 + 20, Cory)
            Cory += (printFont.GetHeight(ev.Graphics) + 5)
        End If

        If Not TemporalObject.totalPagosPrevios = "" Then
            printFont = New Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString(MDatosFormato.totalPagosPrevios, printFont, Brushes.Black, CoorX1, Cory, sf2)
            printFont = New Font("Arial", 11, FontStyle.Regular)
            ev.Graphics.DrawString(TemporalObject.totalPagosPrevios, printFont, Brushes.Black, CoorX1 + 20, Cory)
            Cory += (printFont.GetHeight(ev.Graphics) + 5)
        End If


        If Not TemporalObject.totalRecibo = "" Then

            printFont = New Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString(MDatosFormato.totalRecibo, printFont, Brushes.Black, CoorX1, Cory, sf2)
            printFont = New Font("Arial", 11, FontStyle.Regular)
            ev.Graphics.DrawString(TemporalObject.totalRecibo, printFont, Brushes.Black, CoorX1 + 20, Cory)
            Cory += (printFont.GetHeight(ev.Graphics) + 5)
        End If

        If Not TemporalObject.totalDeuda = "" Then

            printFont = New Font("Arial", 10, FontStyle.Bold)
            ev.Graphics.DrawString(MDatosFormato.totalDeuda, printFont, Brushes.Black, CoorX1, Cory, sf2)
            printFont = New Font("Arial", 11, FontStyle.Regular)
            ev.Graphics.DrawString(TemporalObject.totalDeuda, printFont, Brushes.Black, CoorX1 + 20, Cory)
            Cory += (printFont.GetHeight(ev.Graphics) + 5)
        End If


        ' The payment list arrives as one string: rows are split on " -!>" and cells on "|". The
        ' first row is the header. For example, "Medio|Monto -!>Efectivo|100" gives a header row
        ' of Medio and Monto and one data row of Efectivo and 100.
        If Not TemporalObject.listadoPagosCodif = "" Then


            printFont = New Font("Arial", 11, FontStyle.Bold)
            ' The table title is drawn at the left edge, not in the label column.
            ev.Graphics.DrawString(MDatosFormato.titulodeMediosPagosCobros, printFont, Brushes.Black, CorX, Cory)
            Cory += (printFont.GetHeight(ev.Graphics) + 5)

            printFont = New Font("Arial", 10, FontStyle.Bold)
            Dim ListadoPagosCod() As String
            ListadoPagosCod = Split(TemporalObject.listadoPagosCodif, " -!>")

            Dim RectanguloX = New Rectangle
            Dim I2 As Integer
            Dim GDatAsi() As String
            Dim CorxTemp As Integer
            Dim anchoItem As Integer

            For I1 As Integer = 0 To UBound(ListadoPagosCod)

                GDatAsi = Split(ListadoPagosCod(I1), "|")
                CorxTemp = CorX
                ' Cells are a fixed 109 units wide and start at CorX, so cell n begins at CorX +
                ' 109·n, and the third cell begins at CorX + 218.
                anchoItem = 109
                For I2 = 0 To UBound(GDatAsi)
                    RectanguloX = New Rectangle(CorxTemp, Cory, anchoItem, printFont.GetHeight(ev.Graphics))
                    ev.Graphics.DrawString(GDatAsi(I2), printFont, Brushes.Black, RectanguloX, sf)
                    CorxTemp = (CorxTemp + anchoItem)

                Next

                ' The header row is drawn bold. After it, the font becomes regular for every data
                ' row, and row height follows the current font.
                If I1 = 0 Then 'ayuda a resaltar que este el encabezado PARA Abajo esta la tabla 
                    printFont = New Font("Arial", 10, FontStyle.Regular)
                End If 'forzado para corregir el atamiento
                Cory += printFont.GetHeight(ev.Graphics)
            Next

        End If

        ' The rule runs from CorX to an x equal to the margin width plus 190, regardless of the
        ' left margin.
        ev.Graphics.DrawLine(Pens.Black, CorX, Cory, ev.MarginBounds.Width + 190, Cory)

        ' This gap uses whichever font was set last, so its height depends on whether the table or
        ' the optional rows were drawn.
        Cory += (printFont.GetHeight(ev.Graphics) + 10)

        printFont = New Font("Arial", 14, FontStyle.Regular)
        ' The total is repeated at 14 pt. This happens even when totalRecibo is empty, and then
        ' only the label appears.
        ev.Graphics.DrawString(MDatosFormato.totalRecibo, printFont, Brushes.Black, CoorX1, Cory, sf2)
        printFont = New Font("Arial", 14, FontStyle.Bold)
        ev.Graphics.DrawString(TemporalObject.totalRecibo, printFont, Brushes.Black, CoorX1 + 20, Cory)

        Cory += printFont.GetHeight(ev.Graphics) * 2


        'pie de pagina
        printFont = New Font("Arial", 6, FontStyle.Regular)

        ' The footer is drawn in gray 6 pt text below a rule with the same span as the one above.
        ev.Graphics.DrawLine(Pens.Black, CorX, Cory, ev.MarginBounds.Width + 190, Cory)
        Cory += printFont.GetHeight(ev.Graphics)
        ' The business name, RIF, address and phone number from ModMain are joined on a single
        ' line.
        ev.Graphics.DrawString(ModMain.NombreEmpresa.ToString & " - " & ModMain.RifEmpresa.ToString & "  " & ModMain.DirEmpresa.ToString & " - " & ModMain.TelEmpresa.ToString(), printFont, Brushes.Gray, CorX, Cory)
        Cory += printFont.GetHeight(ev.Graphics)
        ev.Graphics.DrawString("Sistemas DordaBex - Selvitix   Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.com 1.1.35", printFont, Brushes.Gray, CorX, Cory)
        Cory += printFont.GetHeight(ev.Graphics)


        ' Cory is set back to a fixed top value once the page is done.
        Cory = 20 'Para que no imprima mas nada 
        ev.HasMorePages = False
    End Sub


End Class
