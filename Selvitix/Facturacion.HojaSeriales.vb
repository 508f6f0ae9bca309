' Prints a serial-number sheet for an invoice and provides the header-drawing helpers that printed
' documents share. HojadeSeriales flattens the grid rows into text lines in Objtt1 and copies the
' client, ID and date into class-level StringBuilders. It then starts a PrintDocument whose
' PrintPage handler, My_Hoja_serial1, draws the header through TituloFactura and pages through
' Objtt1. The counters ItemsImpresos, ItemsActuales and Page1 carry the position from one page
' event to the next. TituloFactura and the two ticket variants each return the next free vertical
' position so the caller keeps drawing below them, and RecatnguloBorder outlines a rounded
' rectangle.
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports System.IO
Imports System.Data.OleDb
Imports System.Text
Imports System.Math
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D

Partial Public Class Facturacion

#Region "Hoja_Seriales"
    ''' <summary>
    ''' Builds the line list, then prints it synchronously; returns True only when Print finishes
    ''' without an exception. dcd picks the code column: 1 uses column 5, 2 uses column 6, and any
    ''' other value uses column 0.
    ''' </summary>
    Public Function HojadeSeriales(ByVal nrft As String, ByVal ModelodeImpresionDoc As String, _
                                   ByVal ImpresoraAsignada As String, ByVal Obji As Object, ByVal clinti As String, _
                                   ByVal cii As String, ByVal diri As String, ByVal tili As String, _
                                   ByVal FechaEmite As String, Optional ByVal dcd As Int16 = 0) As Boolean
        Objtt = Obji
        ItemsImpresos = 0
        ItemsActuales = 0
        PorActual = 0
        Lineamaxima = Val(Objtt.Rows.Count - 1)
        CorX = 20
        Cory = 20
        ' These builders are fields, not locals, because the PrintPage handler reads them later;
        ' clearing them first stops text from a previous sheet from being appended.
        Clinti1.Length = 0
        Dim pri As String = ""
        ' The client name gets a "DEMO " prefix unless Ltrue is True or LdemoX equals 2.
        If Not ((Ltrue = True) Or (LdemoX = 2)) Then
            pri = "DEMO "
        End If
        Clinti1.Append(pri & clinti.ToUpper)

        Cii1.Length = 0
        Cii1.Append(cii)

        FechaEmite1.Length = 0
        FechaEmite1.Append(FechaEmite)
        ' The list is rebuilt from scratch and the page number restarts at 1 on every call, so the
        ' handler only ever sees this invoice's lines.
        Objtt1.Items.Clear()
        Page1 = 1
        Dim a As Integer
        For a = 0 To Objtt.Rows.Count - 1
            ' Rows whose column 10 (the serial list) is blank after trimming produce no lines at
            ' all.
            If Trim$(Objtt.Item(10, a).Value) <> "" Then
                Dim tempx As String
                ' A blank spacer line goes before each item heading; it is "  " rather than "" so
                ' the handler's emptiness test still prints it.
                Objtt1.Items.Add("  ")
                If dcd = 1 Then
                    ' Appending ten spaces and keeping the left ten pads or cuts the code to
                    ' exactly 10 characters, e.g. "AB12" becomes "AB12" plus six spaces and a
                    ' 14-character code loses its last four.
                    tempx = Strings.Left((Objtt.Item(5, a).Value & Space$(10)), 10)
                ElseIf dcd = 2 Then
                    tempx = Strings.Left((Objtt.Item(6, a).Value & Space$(10)), 10)
                Else
                    tempx = Strings.Left((Objtt.Item(0, a).Value & Space$(10)), 10)
                End If
                ' The leading "*" marks an item heading; the print handler strips it and prints
                ' the line in bold. Column 1 is fixed at 18 characters, and column 2 is appended
                ' at full length.
                Objtt1.Items.Add("*" & tempx & "  " & Strings.Left((Objtt.Item(1, a).Value & Space$(18)), 18) & "  " & Objtt.Item(2, a).Value)
                Dim serialtemp As New System.Text.StringBuilder
                Dim Clave_Tablas() As String
                Dim boo1 As Single = 0
                ' Column 10 holds the serials separated by "#".
                Clave_Tablas = Split(Objtt.Item(10, a).Value, "#")
                Dim b As Integer
                ' The loop stops one element short of the last, so only text followed by a "#" is
                ' printed: "S1#S2#" gives S1 and S2, while "S1#S2" prints only S1.
                For b = LBound(Clave_Tablas) To UBound(Clave_Tablas) - 1
                    ' The first four serials raise the counter from 1 to 4 and accumulate; the
                    ' fifth is appended and the line is flushed. Twelve serials therefore print as
                    ' lines of 5, 5 and 2.
                    If boo1 = 4 Then
                        serialtemp.Append("   S/N: " & Clave_Tablas(b) & Space(6))
                        Objtt1.Items.Add(serialtemp.ToString)
                        serialtemp.Length = 0
                        boo1 = 0
                    Else
                        boo1 = boo1 + 1
                        serialtemp.Append("   S/N: " & Clave_Tablas(b) & Space(6))
                    End If
                Next
                ' Flushes a final partial group. The trailing blank line is only added in this
                ' case, so a count that is an exact multiple of five gets no blank after it.
                If serialtemp.Length > 0 Then
                    Objtt1.Items.Add(serialtemp.ToString)
                    Objtt1.Items.Add("  ")
                End If
            End If
        Next
        ' Last valid index into Objtt1, which the handler compares against ItemsImpresos; it is -1
        ' when no row had serials.
        MaximoTotal = Objtt1.Items.Count - 1
        Dim a1 As New System.Drawing.Printing.PrintDocument
        a1.DefaultPageSettings.Landscape = False
        Try
            ' The handler must be attached before Print, which raises PrintPage repeatedly for as
            ' long as the handler sets HasMorePages.
            AddHandler a1.PrintPage, AddressOf My_Hoja_serial1
            NHojaSeriales = nrft
            ' The named printer is used only when ValPrinter accepts it; otherwise the system
            ' default printer receives the job.
            If ValPrinter(ImpresoraAsignada) = True Then
                a1.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
            End If
            ' StandardPrintController sends pages without the status dialog that WinForms shows by
            ' default.
            a1.PrintController = New System.Drawing.Printing.StandardPrintController
            a1.Print()
            HojadeSeriales = True
        Catch ex As Exception
            ' Any exception, including one thrown inside the PrintPage handler, ends up here and
            ' makes the function return False.
            MsgBox("No se puede imprimir", MsgBoxStyle.Critical, "Error de impresora")
            HojadeSeriales = False
        End Try

    End Function

    ''' <summary>
    ''' Draws one page: the company header, the sheet title block and as many serial lines as fit.
    ''' It then either finishes or asks for another page.
    ''' </summary>
    Private Sub My_Hoja_serial1(ByVal sender As Object, _
                    ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim sf As New StringFormat
        Dim fuentetitulos As Font = New Font("Arial", 8, FontStyle.Bold)

        Dim sfl2 As StringFormat = New StringFormat(StringFormatFlags.NoClip)
        sfl2.Alignment = StringAlignment.Near
        sf.Alignment = StringAlignment.Far
        Cory = 20
        ' Text starts 70 units left of the page margin; the same x value is restored before the
        ' closing rule.
        CorX = ev.MarginBounds.Left - 70
        ' Passes Plt_Opciones entries 3, 9, 40, 41 and 44 as the header flag, logo placement, the
        ' two logo sizes and the logo switch, in parameter order; the returned y is where this
        ' page's content starts.
        Cory = TituloFactura(ev, Plt_Opciones(3), Cory, CorX, _
                          Val(Plt_Opciones(9)), Val(Plt_Opciones(40)), _
                          Val(Plt_Opciones(41)), Val(Plt_Opciones(44)))

        fuentetitulos.Dispose()
        fuentetitulos = New Font("Arial", 14, FontStyle.Bold)
        ev.Graphics.DrawString("HOJA DE SERIALES", fuentetitulos, Brushes.Black, CorX, Cory)
        Cory += fuentetitulos.GetHeight(ev.Graphics) + 2
        fuentetitulos.Dispose()
        fuentetitulos = New Font("Arial", 9, FontStyle.Regular)
        ' With Far alignment, the x value MarginBounds.Width + 150 is where the text ends, so the
        ' date is right-aligned to the same edge as the rules.
        ev.Graphics.DrawString("Fecha de Emisión: " & FechaEmite1.ToString, fuentetitulos, Brushes.Black, ev.MarginBounds.Width + 150, Cory, sf)
        Cory += fuentetitulos.GetHeight(ev.Graphics) + 1

        fuentetitulos.Dispose()
        fuentetitulos = New Font("Arial", 7, FontStyle.Bold)
        ' Page1 starts at 1 in HojadeSeriales and rises only in the continuation branch below.
        ev.Graphics.DrawString("Pagina: " & Page1, fuentetitulos, Brushes.Black, ev.MarginBounds.Width + 150, Cory, sf)
        Cory += fuentetitulos.GetHeight(ev.Graphics) + 2
        Cory += 2
        fuentetitulos.Dispose()
        fuentetitulos = New Font("Arial", 7, FontStyle.Regular)
        ev.Graphics.DrawString(ClienteSTR.ToString, fuentetitulos, Brushes.Black, CorX, Cory)
        Cory += fuentetitulos.GetHeight(ev.Graphics)
        fuentetitulos.Dispose()
        fuentetitulos = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(IDpais.ToString & ": " & Cii1.ToString & " - " & Clinti1.ToString, fuentetitulos, Brushes.Black, CorX, Cory)
        Cory += fuentetitulos.GetHeight(ev.Graphics) + 5
        fuentetitulos.Dispose()
        fuentetitulos = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString("Corresponde a la Factura  " & NHojaSeriales, fuentetitulos, Brushes.Black, CorX, Cory)
        Cory += fuentetitulos.GetHeight(ev.Graphics) + 5
        ev.Graphics.DrawLine(Pens.Gray, CorX, Cory, ev.MarginBounds.Width + 150, Cory)

        Cory += 5
        fuentetitulos.Dispose()
        fuentetitulos = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString("Descripción Y ESPECIFICACIÓN DE SERIALES ", fuentetitulos, Brushes.Black, CorX, Cory)
        Cory += fuentetitulos.GetHeight(ev.Graphics) + 5
        ' Resumes at ItemsImpresos, which survives between PrintPage calls, so each page continues
        ' where the previous one stopped.
        Do
            If Objtt1.Items.Item(ItemsActuales).ToString <> "" Then
                ' Heading lines print in 9 pt bold without the asterisk; serial lines print in 8
                ' pt regular, indented 20 units.
                If Microsoft.VisualBasic.Left(Objtt1.Items.Item(ItemsImpresos).ToString, 1) = "*" Then
                    fuentetitulos.Dispose()
                    fuentetitulos = New Font("Arial", 9, FontStyle.Bold)
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Mid(Objtt1.Items.Item(ItemsImpresos).ToString, 2), _
                                fuentetitulos, Brushes.Black, CorX, Cory)
                Else
                    fuentetitulos.Dispose()
                    fuentetitulos = New Font("Arial", 8, FontStyle.Regular)
                    ev.Graphics.DrawString(Objtt1.Items.Item(ItemsImpresos).ToString, fuentetitulos, Brushes.Black, CorX + 20, Cory)
                End If
                ' Advances by the height of the font just used plus 4, so headings take more
                ' vertical space than serial lines.
                Cory += +fuentetitulos.GetHeight(ev.Graphics) + 4

                ItemsImpresos += 1
                ItemsActuales += 1
            End If

        Loop Until (Cory >= ev.MarginBounds.Bottom - 85 Or ItemsImpresos > MaximoTotal)

        ' Finished: after the closing rule, the counters return to zero so that a later print
        ' starts from the first line.
        If ItemsImpresos > MaximoTotal Then
            CorX = ev.MarginBounds.Left - 70
            ev.Graphics.DrawLine(Pens.Black, CorX, Cory, ev.MarginBounds.Width + 150, Cory)
            ItemsActuales = 0
            ItemsImpresos = 0
            Cory = 20
            ev.HasMorePages = False
        Else
            ' More lines remain, so a continuation note is drawn and PrintPage is called again.
            ' ItemsImpresos is kept, so the next page resumes at the next line.
            fuentetitulos.Dispose()
            fuentetitulos = New Font("Arial", 8, FontStyle.Bold)
            ev.Graphics.DrawString("Continua en la siguiente página ", fuentetitulos, _
                                   Brushes.Black, CorX, Cory)
            ItemsActuales = 0
            Cory = 20
            Page1 += 1
            ev.HasMorePages = True

        End If
        fuentetitulos.Dispose()
    End Sub


#End Region
    ''' <summary>
    ''' Strokes a rounded-rectangle outline around the given box, grown by margenx on both sides
    ''' horizontally and margenY on both sides vertically. A radius of 0 becomes 20.
    ''' </summary>
    Friend Sub RecatnguloBorder(ByVal ev As System.Drawing.Printing.PrintPageEventArgs, _
                                                      ByVal coroborder As Color, _
                                                                       ByVal anchoLineRect As Single, _
                                   ByVal corxXa As Single, ByVal coryYa As Single, _
                                   ByVal sizeXa As Single, ByVal sizeYa As Single, _
                                   ByVal margenx As Single, _
                                   ByVal margenY As Single, _
                                   ByVal radioEsquina As Single)

        Dim m_pincel As New SolidBrush(coroborder)
        Dim rec1 As New RectangleF(corxXa, coryYa, sizeXa, sizeYa)

        If radioEsquina = 0 Then
            radioEsquina = 20
        End If

        ' Example: a box at (100,50) of size 200x80 with margins 10 and 5 gives an outline at
        ' (90,45) of size 220x90.
        Dim x As Single = rec1.X - margenx
        Dim y As Single = rec1.Y - margenY
        Dim width As Single = rec1.Width + (margenx * 2)
        Dim height As Single = rec1.Height + (margenY * 2)

        Dim rec2 As New RectangleF(x, y, width, height)
        Dim path As New GraphicsPath()

        ' Crear los arcos redondeados en las esquinas superiores
        path.AddArc(rec2.X, rec2.Y, radioEsquina * 2, radioEsquina * 2, 180, 90) ' Esquina superior izquierda (flecha arriba)
        path.AddLine(rec2.X + radioEsquina, rec2.Y, rec2.X + rec2.Width - radioEsquina, rec2.Y) ' Línea superior
        path.AddArc(rec2.X + rec2.Width - radioEsquina * 2, rec2.Y, radioEsquina * 2, radioEsquina * 2, 270, 90) ' Esquina superior derecha (flecha derecha)

        path.AddLine(rec2.X + rec2.Width, rec2.Y + radioEsquina, rec2.X + rec2.Width, rec2.Y + rec2.Height - radioEsquina) ' Línea derecha (flecha abajo)
        path.AddArc(rec2.X + rec2.Width - radioEsquina * 2, rec2.Y + rec2.Height - radioEsquina * 2, radioEsquina * 2, radioEsquina * 2, 0, 90) ' Esquina inferior derecha (flecha derecha)
        path.AddLine(rec2.X + rec2.Width - radioEsquina, rec2.Y + rec2.Height, rec2.X + radioEsquina, rec2.Y + rec2.Height) ' Línea inferior (flecha izquierda)
        path.AddArc(rec2.X, rec2.Y + rec2.Height - radioEsquina * 2, radioEsquina * 2, radioEsquina * 2, 90, 90) ' Esquina inferior izquierda (flecha arriba)
        path.AddLine(rec2.X, rec2.Y + rec2.Height - radioEsquina, rec2.X, rec2.Y + radioEsquina) ' Línea izquierda (flecha arriba)

        ' Closing the figure joins the end of the left line to the start of the first arc.
        path.CloseFigure()

        Dim m_pen As New Pen(coroborder, anchoLineRect)
        ev.Graphics.DrawPath(m_pen, path)

        m_pincel.Dispose()
        m_pen.Dispose()
        path.Dispose()
    End Sub
#Region "Datos generales del usuario"
    ''' <summary>
    ''' Draws the optional logo and, when SinoEncabezado is 1, the company block; returns the y just
    ''' below what was drawn. The value passed as NsizeLogoH is used as the image width and
    ''' NsizeLogoW as its height.
    ''' </summary>
    Friend Function TituloFactura(ByVal ev As System.Drawing.Printing.PrintPageEventArgs, _
                                  ByVal SinoEncabezado As Int16, ByVal Corey As Int32, ByVal Corex As Int32, _
                           ByVal IubicaLogoX As Int16, ByVal NsizeLogoH As Int32, ByVal NsizeLogoW As Int32, _
                           ByVal siIMprimeLogo As Byte) As Int32

        Dim fuentetitulos As Font = New Font("Arial", 12, FontStyle.Bold)
        Dim Fuentes As Font = New Font("Arial", 8, FontStyle.Bold)
        Dim sf1 As StringFormat = New StringFormat()
        Dim sfl As StringFormat = New StringFormat(StringFormatFlags.NoClip)
        Dim sfl2 As StringFormat = New StringFormat(StringFormatFlags.NoClip)
        sfl.Alignment = StringAlignment.Center
        sfl2.Alignment = StringAlignment.Near
        sf1.Alignment = StringAlignment.Far
        Dim Enc_X As Integer = 0
        Dim Enc_Y As Integer = 0
        Dim fixedpic As Integer = 0
        Dim fixedpic_TwoLine As Integer = 0
        ' The logo is drawn only when logo.png exists under the company's Servicios folder and
        ' siIMprimeLogo is 1; otherwise every offset stays zero.
        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") And _
        siIMprimeLogo = 1 Then
            Dim xtem As Integer = Corex
            ' Placement 1 leaves the logo at Corex and shifts the text right by the logo width
            ' plus 1. Placements 2 to 4 leave the text at Corex but push it down by the logo
            ' height.
            If IubicaLogoX = 1 Then '- izquierda
                Enc_X = NsizeLogoH + 1
                xtem = Corex
                fixedpic_TwoLine = 0
            ElseIf IubicaLogoX = 2 Then '- debajo
                Enc_X = 0
                xtem = Corex
                fixedpic_TwoLine = NsizeLogoW
            ElseIf IubicaLogoX = 3 Then '- Centrado
                Enc_X = 0
                ' Centered example: with MarginBounds.Width 700 and a width of 100, xtem is (760 /
                ' 2) - 50 = 330.
                xtem = ((ev.MarginBounds.Width + 60) / 2) - (NsizeLogoH / 2)
                fixedpic_TwoLine = NsizeLogoW
            ElseIf IubicaLogoX = 4 Then '- Derecha
                Enc_X = 0
                ' Right example: with a width of 150, xtem is 760 - (150 - 100) = 710; a width of
                ' 100 gives 760.
                xtem = (ev.MarginBounds.Width + 60) - (NsizeLogoH - 100)
                fixedpic_TwoLine = NsizeLogoW
            Else
                ' Any other placement draws the logo on the right without moving the text down,
                ' but shortens the blue rule by the logo width so the rule stops before the image.
                fixedpic = NsizeLogoH
                fixedpic_TwoLine = 0
                xtem = (ev.MarginBounds.Width + 60) - (NsizeLogoH - 100)
            End If
            Using imgLogo As Image = Image.FromFile(RutaMain.ToString & EmpFolder & "Servicios\logo.png")
                ev.Graphics.DrawImage(imgLogo, xtem, Corey, NsizeLogoH, NsizeLogoW)
            End Using
        End If
        ' Moves the text below the logo for placements 2 to 4; it adds nothing when no logo was
        ' drawn.
        Corey = Corey + fixedpic_TwoLine
        ' Without the header flag, only the logo is drawn and the return value moves down only by
        ' the logo height.
        If SinoEncabezado = 1 Then
            ev.Graphics.DrawString(NombreEmpresa.ToString, fuentetitulos, Brushes.DarkBlue, Corex + Enc_X, Corey)
            Corey += 20
            ev.Graphics.DrawString(IDpais.ToString & " " & RifEmpresa.ToString, Fuentes, Brushes.Black, Corex + Enc_X, Corey)
            Corey += 15
            ev.Graphics.DrawLine(Pens.Blue, Corex + Enc_X, Corey, (ev.MarginBounds.Width + 140) - fixedpic, Corey)
            Corey += 1
            Fuentes = New Font("Arial", 6, FontStyle.Regular)
            ev.Graphics.DrawString(DirEmpresa.ToString, Fuentes, Brushes.Black, Corex + Enc_X, Corey)
            Corey += 10
            ev.Graphics.DrawString("Teléfonos: " & TelEmpresa.ToString, Fuentes, Brushes.Black, Corex + Enc_X, Corey)
            Corey += 10
            ' The extra message line is only drawn when it is longer than one character.
            If (MensajeInAlldocsFiscales.ToString.Length > 1) Then
                ev.Graphics.DrawString(MensajeInAlldocsFiscales.ToString, Fuentes, Brushes.Black, Corex + Enc_X, Corey)
                Corey += 10
            End If
            Corey += 10
        End If

        Return Corey

    End Function
#End Region
    ''' <summary>
    ''' Draws the company block for a narrow ticket at x = 0. isizes is the number of characters per
    ''' line, and tam_espaciado is the step down after each line.
    ''' </summary>
    Friend Function TituloFacturaTicket(ByVal ev As System.Drawing.Printing.PrintPageEventArgs, _
                           ByVal corey As Integer, ByVal corex As Integer, _
                           ByVal isizes As Int32, ByVal tam_espaciado As Int32) As Int32

        Dim Fontx As String = "Arial"
        Dim prtfont As New System.Drawing.Font(Fontx, 8, FontStyle.Regular)

        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(NombreEmpresa.ToString, isizes), prtfont, _
         Brushes.Black, 0, corey)
        ' Name and address wrap to at most two chunks of isizes characters. With isizes 32, a
        ' 70-character name prints characters 1–32 and 33–64; the rest is not printed.
        If NombreEmpresa.ToString.Length > isizes Then
            corey += tam_espaciado
            ev.Graphics.DrawString(Mid(NombreEmpresa.ToString, isizes + 1, isizes), prtfont, Brushes.Black, 0, corey)
        End If
        corey += tam_espaciado
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(IDpais.ToString & ": " & RifEmpresa.ToString, isizes), _
        prtfont, Brushes.Black, 0, corey)

        corey += tam_espaciado
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(DirEmpresa.ToString, isizes), prtfont, _
         Brushes.Black, 0, corey)
        If DirEmpresa.ToString.Length > isizes Then
            corey += tam_espaciado
            ev.Graphics.DrawString(Mid(DirEmpresa.ToString, isizes + 1, isizes), prtfont, Brushes.Black, 0, corey)
        End If
        corey += tam_espaciado
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(TelEmpresa.ToString, isizes), prtfont, _
         Brushes.Black, 0, corey)

        corey += tam_espaciado
        ' These optional lines need more than one character (more than zero for MensajeINAlldocs).
        ' The fiscal message is drawn at full length, while the others are cut to isizes.
        If mensajeOtro.Length > 1 Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(mensajeOtro.ToString, isizes), prtfont, _
                 Brushes.Black, 0, corey)
            corey += tam_espaciado
        End If
        If MensajeInAlldocsFiscales.Length > 1 Then
            ev.Graphics.DrawString(MensajeInAlldocsFiscales.ToString, prtfont, Brushes.Black, 0, corey)
            corey += tam_espaciado
        End If
        If MensajeINAlldocs.ToString.Length > 0 Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(MensajeINAlldocs.ToString, isizes), _
                    prtfont, Brushes.Black, 0, corey)
            corey += tam_espaciado
        End If


        ' Adds a fixed 10-unit gap below the block before returning.
        corey += 10
        Return corey

    End Function
    ''' <summary>
    ''' Draws the ticket header centered in a box tam_ancho wide starting at corex, with an optional
    ''' 130x130 logo. Returns the y below the block.
    ''' </summary>
    Friend Function TituloFacturaTicket_Best(ByVal ev As System.Drawing.Printing.PrintPageEventArgs, _
                         ByVal corey As Integer, ByVal corex As Integer, _
                         ByVal isizes As Int32, ByVal tam_ancho As Int32, ByVal siIMprimeLogo As Byte) As Int32

        Dim fuentetitulos As Font = New Font("Arial", 10, FontStyle.Bold)
        Dim Fuentes As Font = New Font("Arial", 8, FontStyle.Bold)
        Dim sf1 As StringFormat = New StringFormat()
        Dim sfl As StringFormat = New StringFormat(StringFormatFlags.NoClip)
        Dim sfl2 As StringFormat = New StringFormat(StringFormatFlags.NoClip)
        sfl.Alignment = StringAlignment.Center
        sfl2.Alignment = StringAlignment.Near
        sf1.Alignment = StringAlignment.Far

        Dim CorYH, Alturarec1 As Integer
        Dim withrecx As Integer
        Dim recx As Rectangle

        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") And _
                                                             siIMprimeLogo = 1 Then
            ' Centers the logo: with tam_ancho 280 it is drawn at x = 75. corey then moves down
            ' 140, which is the logo plus a 10-unit gap.
            Dim tamframeX As Integer = tam_ancho / 2 - 65
            Using imgLogo As Image = Image.FromFile(RutaMain.ToString & EmpFolder & "Servicios\logo.png")
                ev.Graphics.DrawImage(imgLogo, tamframeX, corey, 130, 130)
            End Using
            corey += 140
        End If


        ' The name box is one font line high, or two when the name is longer than isizes. The
        ' Single height is rounded into an Integer.
        CorYH = fuentetitulos.GetHeight(ev.Graphics)
        If NombreEmpresa.Length > isizes Then
            CorYH = fuentetitulos.GetHeight(ev.Graphics) * 2
        End If
        recx = New Rectangle(corex, corey, tam_ancho, CorYH)
        ev.Graphics.DrawString(NombreEmpresa.ToString, fuentetitulos, Brushes.Black, recx, sfl)
        corey += CorYH

        recx = New Rectangle(corex, corey, tam_ancho, fuentetitulos.GetHeight(ev.Graphics))
        ev.Graphics.DrawString(IDpais.ToString & " " & RifEmpresa.ToString, fuentetitulos, Brushes.Black, recx, sfl)
        corey += fuentetitulos.GetHeight(ev.Graphics) + 2
        withrecx = tam_ancho
        ' The rule runs from corex to the absolute x value tam_ancho.
        ev.Graphics.DrawLine(Pens.Blue, corex, corey, withrecx, corey)
        corey += 1

        Fuentes = New Font("Arial", 8, FontStyle.Regular)
        recx = New Rectangle(corex, corey, tam_ancho, Fuentes.GetHeight(ev.Graphics))
        ev.Graphics.DrawString(DirEmpresa.ToString, Fuentes, Brushes.Black, recx, sfl)
        corey += Fuentes.GetHeight(ev.Graphics) + 2
        recx = New Rectangle(corex, corey, tam_ancho, Fuentes.GetHeight(ev.Graphics))
        ev.Graphics.DrawString("Teléfonos: " & TelEmpresa.ToString, Fuentes, Brushes.Black, recx, sfl)
        corey += Fuentes.GetHeight(ev.Graphics)

        If mensajeOtro.Length > 1 Then
            Dim layout1 As Integer
            Dim xlest1 As Integer
            ' Estimates wrapped lines: a line is counted each time the character counter reaches
            ' isizes, and one more at the last index; then one extra line is added. With isizes
            ' 20, a 50-character message counts 3 lines plus 1, giving a 4-line box.
            For a As Integer = 0 To Len(mensajeOtro.ToString)
                If xlest1 = isizes Or a = mensajeOtro.ToString.Length Then
                    layout1 += 1
                    xlest1 = 0
                Else
                    xlest1 += 1
                End If
            Next
            layout1 += 1
            recx = New Rectangle(corex, corey, tam_ancho, layout1 * Fuentes.GetHeight(ev.Graphics))
            ev.Graphics.DrawString(mensajeOtro.ToString, Fuentes, Brushes.Black, recx, sfl)
            corey = corey + (layout1 * Fuentes.GetHeight(ev.Graphics))
        End If

        ' Same line estimate as above, applied to MensajeINAlldocs, so the centered box is tall
        ' enough for the wrapped text.
        If MensajeINAlldocs.Length > 1 Then
            Dim layout1, xlest1 As Integer
            For a As Integer = 0 To Len(MensajeINAlldocs.ToString)
                If xlest1 = isizes Or a = MensajeINAlldocs.ToString.Length Then
                    layout1 += 1
                    xlest1 = 0
                Else
                    xlest1 += 1
                End If
            Next
            layout1 += 1
            recx = New Rectangle(corex, corey, tam_ancho, layout1 * Fuentes.GetHeight(ev.Graphics))
            ev.Graphics.DrawString(MensajeINAlldocs.ToString, Fuentes, Brushes.Black, recx, sfl)
            corey = corey + (layout1 * Fuentes.GetHeight(ev.Graphics))
        End If
        ' Same estimate again for the fiscal message, which is drawn last in the block.
        If MensajeInAlldocsFiscales.Length > 1 Then
            Dim layout1, xlest1 As Integer
            For a As Integer = 0 To Len(MensajeInAlldocsFiscales.ToString)
                If xlest1 = isizes Or a = MensajeInAlldocsFiscales.ToString.Length Then
                    layout1 += 1
                    xlest1 = 0
                Else
                    xlest1 += 1
                End If
            Next
            layout1 += 1
            recx = New Rectangle(corex, corey, tam_ancho, layout1 * Fuentes.GetHeight(ev.Graphics))
            ev.Graphics.DrawString(MensajeInAlldocsFiscales.ToString, Fuentes, Brushes.Black, recx, sfl)
            corey = corey + (layout1 * Fuentes.GetHeight(ev.Graphics))
        End If

        ' Leaves one blank line of 8 pt height below the block before returning.
        corey = corey + Fuentes.GetHeight(ev.Graphics)
            Return corey
        

    End Function

End Class
