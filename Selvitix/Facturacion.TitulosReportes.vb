' Draws the printed headers and thermal-ticket pages for the Facturacion class, using company
' fields shared across the partial class (NombreEmpresa, RifEmpresa, DirEmpresa, TelEmpresa,
' mensajeOtro) and an optional logo.png under RutaMain & EmpFolder & "Servicios\". Each header
' routine takes the page graphics and a starting y, draws its lines and returns the y below the
' last one, so page handlers can keep drawing from there. ReporteXoZ sets the shared TipoTicket
' and attaches PrXZLocalReportBest or PrXZLocalReportSF as the print handler. Both handlers read
' rows from Lreports.Dbh and then close and dispose Lreports. CuponSorteo hands its data to its
' print handler through the shared VarIstrD buffer.
Imports System.Data.OleDb
Imports Selvitix.AdicionaRows
Imports System.Drawing.Printing
Imports imExportD
Imports DFiscalCOM
Imports Selvitix.ModMain
Imports System.Text
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates

Partial Public Class Facturacion

    '********************************Inicio Funciones de impresion ***************************************************


    Friend Function TituloReportes(ByVal ev As System.Drawing.Printing.PrintPageEventArgs, ByVal Corey As Integer, ByVal Corex As Integer, ByVal IubicaLogoX As Short, ByVal NsizeLogoH As Integer, ByVal NsizeLogoW As Integer, ByVal LaPagina As Integer, ByVal siIMprimeLogo As Byte) As Integer

        Dim NombrEmpresa_Font As New Font("Arial", 12, FontStyle.Bold)
        Dim RifEmpresa_font As New Font("Arial", 8, FontStyle.Bold)

        Dim p1 As New StringFormat        'Alineamiento del Pie De Pagina
        Dim p2 As New StringFormat(StringFormatFlags.NoClip)
        Dim p3 As New StringFormat(StringFormatFlags.NoClip)
        p2.Alignment = StringAlignment.Center   'Centro
        p3.Alignment = StringAlignment.Near     'Izquierda
        p1.Alignment = StringAlignment.Far      'Derecha

        'Imagen
        Dim CorrSunoRifx, CorSunoRifxxxy, CoraA, CorsunoTot As Integer
        CorrSunoRifx = 0
        CorSunoRifxxxy = 0
        CoraA = 0
        CorsunoTot = 0

        ' A logo height of 0 means no size was configured, so both dimensions fall back to a 100 x
        ' 100 box.
        If NsizeLogoH = 0 Then
            NsizeLogoH = 100
            NsizeLogoW = 100
        End If

        ' The logo is drawn only when the file exists and siIMprimeLogo is exactly 1. Otherwise
        ' all offsets stay 0 and the text starts at Corex, Corey.
        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") And siIMprimeLogo = 1 Then
            Dim ImagenCorX As Integer = Corex
            ' IubicaLogoX picks the layout. 1 puts the logo on the left and shifts the text right
            ' by NsizeLogoH+1 on the same rows. 2, 3 and 4 put it left, centered or right and push
            ' the text down by NsizeLogoW. Any other value puts it at the right and shortens the
            ' rule and right-hand column by NsizeLogoH.
            If IubicaLogoX = 1 Then
                'Izquierda 
                CorrSunoRifx = NsizeLogoH + 1
                ImagenCorX = Corex
                CorsunoTot = 0
            ElseIf IubicaLogoX = 2 Then
                CorrSunoRifx = 0
                ImagenCorX = Corex
                CorsunoTot = NsizeLogoW
            ElseIf IubicaLogoX = 3 Then
                CorrSunoRifx = 0
                ' With MarginBounds.Width 650 and NsizeLogoH 100, this gives (710/2) - 50 = 305.
                ' The Double result is rounded when stored in the Integer.
                ImagenCorX = ((ev.MarginBounds.Width + 60) / 2) - (NsizeLogoH / 2)
                CorsunoTot = NsizeLogoW
            ElseIf IubicaLogoX = 4 Then
                CorrSunoRifx = 0
                ' With width 650 and a 100-unit logo, x = 650 + 60 - 0 = 710. A larger logo moves
                ' left by its extra size, so its right edge stays put.
                ImagenCorX = ev.MarginBounds.Width + 60 - (NsizeLogoH - 100)
                CorsunoTot = NsizeLogoW
            Else
                CoraA = NsizeLogoH
                CorsunoTot = 0
                ImagenCorX = ev.MarginBounds.Width + 60 - (NsizeLogoH - 100)
            End If
            Using ImagenLogo As Image = Image.FromFile(RutaMain.ToString & EmpFolder & "Servicios\logo.png")
                ' DrawImage takes (x, y, width, height), so NsizeLogoH sets the drawn width and
                ' NsizeLogoW sets the drawn height.
                ev.Graphics.DrawImage(ImagenLogo, ImagenCorX, Corey, NsizeLogoH, NsizeLogoW)
            End Using
        End If
        Corey = Corey + CorsunoTot
        ev.Graphics.DrawString(NombreEmpresa.ToString, NombrEmpresa_Font, Brushes.DarkBlue, Corex + CorrSunoRifx, Corey)
        ' GetHeight returns a Single, and adding it to the Integer Corey rounds to a whole unit on
        ' each step.
        Corey += NombrEmpresa_Font.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(IDpais.ToString & " " & RifEmpresa.ToString, RifEmpresa_font, Brushes.Black, Corex + CorrSunoRifx, Corey)
        Corey += RifEmpresa_font.GetHeight(ev.Graphics) + 3
        ' CorX2 is the right edge shared by the blue rule and the right-aligned date and page
        ' lines. CoraA is non-zero only in the fallback logo layout, where it stops the rule short
        ' of the logo.
        Dim CorX2 As Integer = ev.MarginBounds.Width + 140 - CoraA
        ev.Graphics.DrawLine(Pens.Blue, Corex + CorrSunoRifx, Corey, CorX2, Corey)
        Corey += 1

        RifEmpresa_font = New Font("Arial", 6, FontStyle.Regular)
        ev.Graphics.DrawString(DirEmpresa.ToString, RifEmpresa_font, Brushes.Black, Corex + CorrSunoRifx, Corey)
        Corey += RifEmpresa_font.GetHeight(ev.Graphics) + 1

        ev.Graphics.DrawString("Teléfonos: " & TelEmpresa.ToString, RifEmpresa_font, Brushes.Black, Corex + CorrSunoRifx, Corey)
        ' The extra message line is printed only when it has more than one character. Corey
        ' advances only in that case, so the date that follows lands on the same row as the last
        ' left-hand line.
        If mensajeOtro.ToString.Length > 1 Then
            Corey += RifEmpresa_font.GetHeight(ev.Graphics)
            ev.Graphics.DrawString(mensajeOtro.ToString, RifEmpresa_font, Brushes.Black, Corex + CorrSunoRifx, Corey)
        End If
        RifEmpresa_font = New Font("Arial", 8, FontStyle.Regular)
        ' p1 uses Far alignment, so the text ends at CorX2 rather than starting there.
        ev.Graphics.DrawString("Fecha: " & Main.LblFecaja.Text, RifEmpresa_font, Brushes.Black, CorX2, Corey, p1)
        Corey += RifEmpresa_font.GetHeight(ev.Graphics)

        RifEmpresa_font = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString("Pagina: " & LaPagina, RifEmpresa_font, Brushes.Black, CorX2, Corey, p1)
        Corey += RifEmpresa_font.GetHeight(ev.Graphics)

        ' The returned y lies below the page line, ready for the caller's report body.
        Return Corey

    End Function

    ''' <summary>
    ''' Builds a plain ticket header, left-aligned at x 0 with a fixed step of tam_espaciado per
    ''' line. Text is cut to isizes characters. The name and address may wrap to one more line. With
    ''' isizes 40, a 55-character name prints characters 1–40, then 41–55. Anything past 80
    ''' characters is dropped.
    ''' </summary>
    Friend Function TituloReportesTicket(ByVal ev As System.Drawing.Printing.PrintPageEventArgs, ByVal corey As Integer, ByVal corex As Integer, ByVal isizes As Integer, ByVal tam_espaciado As Integer) As Integer

        Dim fontfuente As String = "Arial"
        Dim NombrEmpresa_Font As New Font(fontfuente, 8, FontStyle.Regular)

        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(NombreEmpresa.ToString, isizes), NombrEmpresa_Font, Brushes.Black, 0, corey)
        If NombreEmpresa.ToString.Length > isizes Then
            corey = corey + tam_espaciado
            ev.Graphics.DrawString(Microsoft.VisualBasic.Mid(NombreEmpresa.ToString, isizes + 1, isizes), NombrEmpresa_Font, Brushes.Black, 0, corey)
        End If

        corey = corey + tam_espaciado
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(IDpais.ToString & ": " & RifEmpresa.ToString, isizes), NombrEmpresa_Font, Brushes.Black, 0, corey)

        corey = corey + tam_espaciado
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(DirEmpresa.ToString, isizes), NombrEmpresa_Font, Brushes.Black, 0, corey)
        If DirEmpresa.ToString.Length > isizes Then
            corey = corey + tam_espaciado
            ev.Graphics.DrawString(Microsoft.VisualBasic.Mid(DirEmpresa.ToString, isizes + 1, isizes), NombrEmpresa_Font, Brushes.Black, 0, corey)
        End If

        corey = corey + tam_espaciado
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(TelEmpresa.ToString, isizes), NombrEmpresa_Font, Brushes.Black, 0, corey)

        corey = corey + tam_espaciado
        ' The message line and its extra step are added only for messages longer than one
        ' character. A final 10-unit gap then separates the header from the body.
        If mensajeOtro.Length > 1 Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(mensajeOtro.ToString, isizes), NombrEmpresa_Font, Brushes.Black, 0, corey)
            corey = corey + tam_espaciado
        End If
        corey = corey + 10
        Return corey

    End Function
    ''' <summary>
    ''' Builds a centered ticket header of width tam_ancho. isizes is the number of characters per
    ''' line, used to estimate how many lines the extra message needs. PrXZLocalReportBest calls it
    ''' with 40 characters over 280 units, or 30 over 190.
    ''' </summary>
    Friend Function TituloReportesTicket_Best(ByVal ev As System.Drawing.Printing.PrintPageEventArgs, ByVal corey As Integer, ByVal corex As Integer, ByVal isizes As Integer, ByVal tam_ancho As Integer, ByVal siIMprimeLogo As Byte) As Integer

        Dim NombrEmpresa_Font As New Font("Arial", 10, FontStyle.Bold)
        Dim RifEmpresa_font As New Font("Arial", 8, FontStyle.Bold)

        Dim p1 As New StringFormat        'Alineamiento del Pie De Pagina
        Dim p2 As New StringFormat(StringFormatFlags.NoClip)
        Dim p3 As New StringFormat(StringFormatFlags.NoClip)
        p2.Alignment = StringAlignment.Center   'Centro
        p3.Alignment = StringAlignment.Near     'Izquierda
        p1.Alignment = StringAlignment.Far      'Derecha

        Dim rect As Drawing.Rectangle
        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") And siIMprimeLogo = 1 Then
            Dim ImagenCorX As Integer
            ' Centers the fixed 130 x 130 logo. For tam_ancho 280, x = 140 - 65 = 75. The header
            ' then moves down 140, leaving a 10-unit gap under the image.
            ImagenCorX = (tam_ancho / 2) - 65
            Using ImagenLogo As Image = Image.FromFile(RutaMain.ToString & EmpFolder & "Servicios\logo.png")
                ev.Graphics.DrawImage(ImagenLogo, ImagenCorX, corey, 130, 130)
            End Using
            corey = corey + 140
        End If

        ' Each line is drawn into a rectangle one font-height tall and tam_ancho wide, and p2
        ' centers the text horizontally.
        rect = New Drawing.Rectangle(corex, corey, tam_ancho, NombrEmpresa_Font.GetHeight(ev.Graphics))
        ev.Graphics.DrawString(NombreEmpresa.ToString, NombrEmpresa_Font, Brushes.Black, rect, p2)
        corey += NombrEmpresa_Font.GetHeight(ev.Graphics)

        rect = New Drawing.Rectangle(corex, corey, tam_ancho, NombrEmpresa_Font.GetHeight(ev.Graphics))
        ev.Graphics.DrawString(IDpais.ToString & " " & RifEmpresa.ToString, NombrEmpresa_Font, Brushes.Black, rect, p2)
        corey += NombrEmpresa_Font.GetHeight(ev.Graphics) + 2
        Dim CorX2 As Integer = tam_ancho
        ev.Graphics.DrawLine(Pens.Blue, corex, corey, CorX2, corey)
        corey += 1

        RifEmpresa_font = New Font("Arial", 8, FontStyle.Regular)
        rect = New Drawing.Rectangle(corex, corey, tam_ancho, RifEmpresa_font.GetHeight(ev.Graphics))
        ev.Graphics.DrawString(DirEmpresa.ToString, RifEmpresa_font, Brushes.Black, rect, p2)
        corey += RifEmpresa_font.GetHeight(ev.Graphics) + 2

        rect = New Drawing.Rectangle(corex, corey, tam_ancho, RifEmpresa_font.GetHeight(ev.Graphics))
        ev.Graphics.DrawString("Teléfonos: " & TelEmpresa.ToString, RifEmpresa_font, Brushes.Black, rect, p2)
        corey += RifEmpresa_font.GetHeight(ev.Graphics)

        ' The loop estimates the wrapped line count for the message. With isizes 30 and 70
        ' characters, a line is counted at index 30, at index 61 and at index 70 (the end), giving
        ' 3. The +1 after the loop makes 4, so the box and the y advance allow one spare line.
        If mensajeOtro.Length > 1 Then
            Dim Cadena As Integer = Microsoft.VisualBasic.Len(mensajeOtro.ToString)
            Dim Nvta As Integer
            Dim temp, Lineas As Integer
            For Nvta = 0 To Cadena
                If temp = isizes Or Nvta = mensajeOtro.ToString.Length Then
                    Lineas += 1
                    temp = 0
                Else
                    temp += 1
                End If
            Next
            Lineas += 1
            rect = New Drawing.Rectangle(corex, corey, tam_ancho, Lineas * RifEmpresa_font.GetHeight(ev.Graphics))
            ev.Graphics.DrawString(mensajeOtro.ToString, RifEmpresa_font, Brushes.Black, rect, p2)
            corey += (Lineas * RifEmpresa_font.GetHeight(ev.Graphics))
        End If


        ' One blank line of the regular 8-point font separates the header from the caller's
        ' content.
        corey += RifEmpresa_font.GetHeight(ev.Graphics)
        Return corey

    End Function

    ''' <summary>
    ''' Sends a one-page print job to the named printer, with Gaveta_Secuences as the page handler.
    ''' StandardPrintController prints without the default progress dialog. Any exception is caught
    ''' and ignored.
    ''' </summary>
    Friend Function GavetaByPrinter(ByVal nombreprinter As String) As Boolean
        Dim ImpresionTermica As New PrintDocument()
        Try
            AddHandler ImpresionTermica.PrintPage, AddressOf Gaveta_Secuences
            ImpresionTermica.DefaultPageSettings.PrinterSettings.PrinterName = nombreprinter
            ImpresionTermica.PrintController = New System.Drawing.Printing.StandardPrintController()
            ImpresionTermica.Print()
        Catch ex As Exception
        End Try
    End Function
    Private Sub Gaveta_Secuences(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim ComandosGaveta, Etiq As String

        ' These fixed control-character strings are passed to DrawString like ordinary text. Both
        ' are drawn at the page origin in the same single page.
        ComandosGaveta = Chr(29) + Chr(97) + Chr(1) + Chr(27) + Chr(112) + Chr(48)
        Etiq = Chr(10) + Chr(10) + Chr(10) + Chr(10) + Chr(10) + Chr(10) + Chr(29) + Chr(86) + Chr(49) + Chr(12)
        ev.Graphics.DrawString(ComandosGaveta, New Font("Arial", 8, FontStyle.Regular), Brushes.Black, 0, 0)
        ev.Graphics.DrawString(Etiq, New Font("Arial", 8, FontStyle.Regular), Brushes.Black, 0, 0)
        ev.HasMorePages = False
    End Sub
    ''' <summary>
    ''' Builds the exchange-rate note for a document total. The breakdown groups (B.I. with tax,
    ''' Exento, IGTF) appear only for amounts above 0, so with base 100, tax 16 and nothing else,
    ''' only the B.I. group is added. The rate LocalVmoneda1 is a shared field and is joined to the
    ''' text unformatted.
    ''' </summary>
    Private Function ColetillaTasaCambio(ByVal NmontoTotal As Double, ByVal NBasesA As Double, ByVal NtaxA As Double, ByVal Nexento As Double, ByVal Nigtf As Double) As String
        Dim Retorna, Ret1, NomTasa As String
        Retorna = ""
        Ret1 = "" : NomTasa = ""
        If MyCodeCountry = 862 Then NomTasa = "BCV "

        ' When the sale currency MonedaSe differs from Mone, the rate for MonedaSe is fetched
        ' again, overwriting LocalVmoneda1. The amounts are printed unconverted and labeled in
        ' Mone.
        If MonedaSe.ToString <> Mone.ToString Then
            LocalVmoneda1 = DevMonedaValorcambioDeCobroDBL(MonedaSe.ToString)
            If NBasesA > 0 Then
                Ret1 += " (B.I. " & My_Formati(NBasesA, DecTot, 1) & "   " & IVApais.ToString & " " & My_Formati(NtaxA, DecTot, 1) & ") "
            End If
            If Nexento > 0 Then
                Ret1 += " (Exento " & My_Formati(Nexento, DecTot, 1) & ") "
            End If
            If Nigtf > 0 Then
                Ret1 += " (IGTF " & My_Formati(Nigtf, DecTot, 1) & ") "
            End If
            Retorna = "Total en " & Mone.ToString & " " & My_Formati(NmontoTotal, DecTot, 1) & Ret1 & ", Calculado a Tasa " & NomTasa & Mone.ToString & " " & LocalVmoneda1 & " Por " & MonedaSe.ToString
        Else
            ' Otherwise the amounts are converted with ModMain.LTmonedaCH and labeled in Monex1.
            ' The rate is looked up only when LocalVmoneda1 is still 0, so a rate left by an
            ' earlier call is reused.
            If LocalVmoneda1 = 0 Then LocalVmoneda1 = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
            If NBasesA > 0 Then
                Ret1 += " (B.I. " & My_Formati(ModMain.LTmonedaCH(LocalVmoneda1, NBasesA, Monex1.ToString), DecTot, 1) & "   " & IVApais.ToString & " " & My_Formati(ModMain.LTmonedaCH(LocalVmoneda1, NtaxA, Monex1.ToString), DecTot, 1) & ") "
            End If
            If Nexento > 0 Then
                Ret1 += " (Exento " & My_Formati(ModMain.LTmonedaCH(LocalVmoneda1, Nexento, Monex1.ToString), DecTot, 1) & ") "
            End If
            If Nigtf > 0 Then
                Ret1 += " (IGTF " & My_Formati(ModMain.LTmonedaCH(LocalVmoneda1, Nigtf, Monex1.ToString), DecTot, 1) & ") "
            End If
            Retorna = "Total en " & Monex1.ToString & " " & My_Formati(ModMain.LTmonedaCH(LocalVmoneda1, NmontoTotal, Monex1.ToString), DecTot, 1) & Ret1 & ", Calculado a Tasa " & NomTasa & Mone.ToString & " " & LocalVmoneda1 & " Por " & Monex1.ToString
        End If
        Return Retorna
    End Function
    ''' <summary>
    ''' Prints only if the user confirms the print dialog. TipodePrintin picks the handler and sets
    ''' the shared TipoTicket: 0 gives the 40-character layout and 1 gives the 30-character layout.
    ''' The else branch attaches PrXZLocalReportBest without setting TipoTicket, so it keeps its
    ''' previous value. Errors are shown in a message box.
    ''' </summary>
    Public Function ReporteXoZ(ByVal TipodePrintin As String, ByVal VeroImprimir As Boolean) As Boolean
        Dim ImpresionTermica As New PrintDocument()
        Try
            Dim pagesetup As New PageSettings()
            Dim previewDialog As New PrintPreviewDialog()
            Dim printDialog1 As New PrintDialog()
            printDialog1.UseEXDialog = True
            ImpresionTermica.DefaultPageSettings = pagesetup
            printDialog1.Document = ImpresionTermica
            Dim dr As DialogResult = printDialog1.ShowDialog()
            If dr = System.Windows.Forms.DialogResult.OK Then


                If TipodePrintin = "Ticket" Then
                    TipoTicket = 0
                    AddHandler ImpresionTermica.PrintPage, AddressOf PrXZLocalReportBest
                ElseIf TipodePrintin = "Ticket Mini" Then
                    TipoTicket = 1
                    AddHandler ImpresionTermica.PrintPage, AddressOf PrXZLocalReportBest
                ElseIf TipodePrintin = "Ticket SF 40" Then
                    TipoTicket = 0
                    AddHandler ImpresionTermica.PrintPage, AddressOf PrXZLocalReportSF
                ElseIf TipodePrintin = "Ticket SF 30" Then
                    TipoTicket = 1
                    AddHandler ImpresionTermica.PrintPage, AddressOf PrXZLocalReportSF
                Else
                    AddHandler ImpresionTermica.PrintPage, AddressOf PrXZLocalReportBest
                End If
                ImpresionTermica.PrintController = New System.Drawing.Printing.StandardPrintController()
                ImpresionTermica.Print()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Prints the report in a fixed grid. Rows are a constant 13 units apart, the first starts at y
    ''' 40 and every line is cut to tam_ancho characters (40 or 30, chosen by TipoTicket).
    ''' </summary>
    Private Sub PrXZLocalReportSF(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim impfontLeft1 As Font
        Dim x As Integer
        Dim tam_ancho As Short = 40
        Dim fontfuente As String = "Arial"

        impfontLeft1 = New Font(fontfuente, 8, FontStyle.Bold)

        Dim tamanio As Integer = 13

        If TipoTicket = 0 Then
            tam_ancho = 40
        Else
            tam_ancho = 30
        End If

        Cory = 40
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(NombreEmpresa.ToString, tam_ancho), impfontLeft1, Brushes.Blue, 0, Cory)
        Cory += tamanio

        impfontLeft1 = New Font("Arial", 7, FontStyle.Regular)

        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(IDpais.ToString & ": " & RifEmpresa.ToString, tam_ancho), impfontLeft1, Brushes.Black, 0, Cory)
        Cory += tamanio

        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(DirEmpresa.ToString, tam_ancho), impfontLeft1, Brushes.Black, 0, Cory)
        Cory += tamanio

        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(TelEmpresa.ToString, tam_ancho), impfontLeft1, Brushes.Black, 0, Cory)
        Cory += tamanio

        impfontLeft1 = New Font(fontfuente, 8, FontStyle.Regular)

        ev.Graphics.DrawString(" " & Main.LblFecaja.Text, impfontLeft1, Brushes.Black, 0, Cory)
        Cory += tamanio

        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(StrDup(tam_ancho, "-"), tam_ancho), impfontLeft1, Brushes.Black, 0, Cory)
        Cory += tamanio

        ' Cells whose first column starts with "***" are section titles. The prefix is removed and
        ' the title is printed bold on one row. Other cells take two rows, with the label first
        ' and the value from the second column below it.
        For x = 0 To Lreports.Dbh.Rows.Count - 1
            If Microsoft.VisualBasic.Left(CStr(Lreports.Dbh.Item(0, x).Value), 3) = "***" Then
                impfontLeft1 = New Font(fontfuente, 9, FontStyle.Bold)
                ev.Graphics.DrawString(Microsoft.VisualBasic.Mid(CStr(Lreports.Dbh.Item(0, x).Value), 4, tam_ancho), impfontLeft1, Brushes.Black, 0, Cory)
                impfontLeft1 = New Font(fontfuente, 8, FontStyle.Regular)
            Else
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(CStr(Lreports.Dbh.Item(0, x).Value), tam_ancho), impfontLeft1, Brushes.Black, 0, Cory)
                Cory += tamanio
                ' Pads the value into a right-justified column using spaces. For width 40 this is
                ' 19 spaces, a space, then the last 20 characters of 19 spaces plus the value, 40
                ' characters in all. Values longer than 20 characters keep only their last 20.
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Space(tam_ancho - 21), tam_ancho - 21) & " " & Microsoft.VisualBasic.Right(Space(19) & Lreports.Dbh.Item(1, x).Value, 20), impfontLeft1, Brushes.Black, 0, Cory)
            End If

            Cory += tamanio
        Next

        ' Lreports is closed and disposed as soon as its rows are read. It must be filled before
        ' printing and cannot be read again by a later page.
        Lreports.Close()
        Lreports.Dispose()

        Cory += tamanio
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(StrDup(tam_ancho, "-"), tam_ancho), impfontLeft1, Brushes.Black, 0, Cory)
        ev.Graphics.DrawString("-", impfontLeft1, Brushes.Black, 0, Cory)
        Cory += tamanio
        ev.HasMorePages = False
    End Sub
    ''' <summary>
    ''' Prints the same report rows with measured font heights and right-aligned values. CorXPunto
    ''' is both the right edge and the header width: 280 for TipoTicket 0 and 190 otherwise.
    ''' TamLinea (40 or 30) is the character limit.
    ''' </summary>
    Private Sub PrXZLocalReportBest(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim impfontLeft1 As Font
        Dim x As Integer
        Dim fontfuente As String = "Arial"

        impfontLeft1 = New Font(fontfuente, 8, FontStyle.Bold)
        Dim p1 As New StringFormat        'Alineamiento del Pie De Pagina
        Dim p2 As New StringFormat(StringFormatFlags.NoClip)
        Dim p3 As New StringFormat(StringFormatFlags.NoClip)
        p2.Alignment = StringAlignment.Center   'Centro
        p3.Alignment = StringAlignment.Near     'Izquierda
        p1.Alignment = StringAlignment.Far      'Derecha

        Cory = Plt_Opciones(17) * 20 ' renglon del comienzo del encabezado

        CorX = 0
        Dim TamLinea As Integer = 40
        Dim CorXPunto As Integer = 280
        If TipoTicket = 0 Then
            CorXPunto = 280
            TamLinea = 40
        Else
            CorXPunto = 190
            TamLinea = 30
        End If

        ' Val(Plt_Opciones(44)) becomes the logo flag, so the logo is drawn only when that option
        ' evaluates to 1.
        Cory = TituloReportesTicket_Best(ev, Cory, CorX, TamLinea, CorXPunto, Val(Plt_Opciones(44)))

        impfontLeft1 = New Font(fontfuente, 9, FontStyle.Bold)
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Main.LblFecaja.Text, TamLinea), impfontLeft1, Brushes.Black, CorXPunto, Cory, p1)
        Cory += impfontLeft1.GetHeight(ev.Graphics) + 2
        impfontLeft1 = New Font(fontfuente, 8, FontStyle.Regular)
        Dim impcuadre As Drawing.Rectangle
        impcuadre = New Drawing.Rectangle(0, Cory, CorXPunto, 5)
        ' The separator holds twice TamLinea "=" characters (80 or 60), centered in a 5-unit-high
        ' box. NoClip keeps the text visible even though the box is shorter than the font.
        ev.Graphics.DrawString(Microsoft.VisualBasic.StrDup(TamLinea * 2, "="), impfontLeft1, Brushes.Black, impcuadre, p2)
        Cory += impfontLeft1.GetHeight(ev.Graphics)

        For x = 0 To Lreports.Dbh.Rows.Count - 1
            If Microsoft.VisualBasic.Left(CStr(Lreports.Dbh.Item(0, x).Value), 3) = "***" Then
                impfontLeft1 = New Font(fontfuente, 9, FontStyle.Bold)
                ev.Graphics.DrawString(Microsoft.VisualBasic.Mid(CStr(Lreports.Dbh.Item(0, x).Value), 4, TamLinea), impfontLeft1, Brushes.Black, 0, Cory)
                impfontLeft1 = New Font(fontfuente, 8, FontStyle.Regular)
            Else
                ' Labels use 7-point text and values use 8-point text, right-aligned at CorXPunto
                ' on the next line. Both branches reset the font to 8-point regular, so each row's
                ' final step is one 8-point line.
                impfontLeft1 = New Font(fontfuente, 7, FontStyle.Regular)
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(CStr(Lreports.Dbh.Item(0, x).Value), TamLinea), impfontLeft1, Brushes.Black, 0, Cory)
                Cory += impfontLeft1.GetHeight(ev.Graphics)
                impfontLeft1 = New Font(fontfuente, 8, FontStyle.Regular)
                ev.Graphics.DrawString(CStr(Lreports.Dbh.Item(1, x).Value), impfontLeft1, Brushes.Black, CorXPunto, Cory, p1)
            End If
            Cory += impfontLeft1.GetHeight(ev.Graphics)
        Next
        ' As in the SF layout, Lreports is released right after its rows are printed.
        Lreports.Close()
        Lreports.Dispose()
        Cory += impfontLeft1.GetHeight(ev.Graphics)
        impcuadre = New Drawing.Rectangle(0, Cory, CorXPunto, 5)
        ev.Graphics.DrawString(Microsoft.VisualBasic.StrDup(TamLinea * 2, "="), impfontLeft1, Brushes.Black, impcuadre, p2)
        ' Leaves five line heights of blank space, then draws a single dash at the bottom of the
        ' page.
        Cory += impfontLeft1.GetHeight(ev.Graphics) * 5
        ev.Graphics.DrawString("-", impfontLeft1, Brushes.Black, 0, Cory)
        ev.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Packs the coupon data into the shared VarIstrD buffer in a fixed order: invoice, amount,
    ''' client, ID, address, phone, date, serial, separated by "|". CuponSorteoPRT reads it during
    ''' Print, so the buffer must be filled first. Setting Length to 0 clears any earlier contents.
    ''' </summary>
    Public Function CuponSorteo(ByVal NroFact As String, ByVal ImpresoraAsignada As String, ByVal MontoTotalPropio As Double, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal ElSerialprt As String) As Boolean

        VarIstrD.Length = 0
        VarIstrD.Append(NroFact & "|" & MontoTotalPropio & "|" & clinti & "|" & cii & "|" & diri & "|" & tili & "|" & FechaEmite & "|" & ElSerialprt)

        Try
            Dim ImpresionTermica As New PrintDocument()

            AddHandler ImpresionTermica.PrintPage, AddressOf CuponSorteoPRT
            ' The assigned printer is used only when ValPrinter accepts it. Otherwise the job goes
            ' to the document's default printer.
            If ValPrinter(ImpresoraAsignada) Then ImpresionTermica.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
            ImpresionTermica.PrintController = New System.Drawing.Printing.StandardPrintController()
            ' Returns True once Print finishes without an exception. Any failure shows a critical
            ' message box with the full exception text and returns False.
            ImpresionTermica.Print()
            Return True
        Catch ex As Exception
            MsgBox("No se puede imprimir, Error: " + ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
            Return False
        End Try

    End Function
End Class
