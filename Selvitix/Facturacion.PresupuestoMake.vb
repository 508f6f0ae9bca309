' Prints quotes and a plain-text receipt through System.Drawing.Printing. PresupuestoMake turns
' the model name into a configuration key and loads it. It then resets the page counters, copies
' every document argument into class-level fields, and attaches one PrintPage handler for that
' model. Finally it prints straight to the assigned printer, prints through a print dialog, or
' shows a preview. The fields and Cory must be set before Print or ShowDialog, because the handler
' runs only during those calls. ReciboPosV is a separate page handler that draws a text file's
' lines from the shared Cory position.
Imports System.Drawing.Printing
Imports System.Text
Imports MySql.Data.MySqlClient

Partial Public Class Facturacion

    ''' <summary>
    ''' PrintPage handler that reads the file named by VarIstrD and draws its lines one under
    ''' another on a single page. Drawing starts at the class-level Cory, so the first line lands
    ''' wherever earlier code left that position.
    ''' </summary>
    Private Sub ReciboPosV(ByVal sender As Object, ByVal ev As PrintPageEventArgs)

        Dim prnFont As New Font("Arial", 8, FontStyle.Regular)
        ' Vertical step per line, in the page Graphics units: starting from Cory = 20, the third
        ' line is drawn at 44.
        Dim fila As Integer = 12
        ' Maximum characters drawn per line; Strings.Left clips a 50-character line to its first
        ' 40.
        Dim TamLetra As Short = 40

        Try

            ' A missing file ends the handler here; the Finally below still disposes the font, but
            ' the HasMorePages assignment at the end is skipped.
            If My.Computer.FileSystem.FileExists(VarIstrD.ToString) = False Then
                Exit Sub
            End If

            Dim ArchivoVx As New StringBuilder
            ArchivoVx.Length = 0

            Try

                ' Uses legacy file number 1 in Input mode; the empty Catch swallows read errors,
                ' so a failure partway keeps only the lines already read.
                FileOpen(1, VarIstrD.ToString, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)

                Dim Linealeidad As String
                Dim X1() As String = New String(6) {}

                Do Until EOF(1)

                    Linealeidad = LineInput(1)
                    ' Joins the lines with "|" as separator, so lines "A" and "B" become "A|B|".
                    ArchivoVx.Append(Linealeidad + "|")

                Loop
                FileClose(1)

            Catch ex As Exception

            Finally
                ' Closes the file also when reading throws.
                FileClose(1)
            End Try

            ' An empty or unreadable file leaves the builder empty, which VB string comparison
            ' treats as equal to Nothing, so nothing is drawn.
            If ArchivoVx.ToString = Nothing Then
                Exit Sub
            End If

            Dim ArrayLista() As String

            ' The extra "|" makes "A|B|" into "A|B||", which splits into A, B and two empty
            ' entries; with UBound 3 the loop covers indices 0 to 2, drawing A, B and one blank
            ' line.
            ArrayLista = Split(ArchivoVx.ToString + "|", "|")

            prnFont.Dispose()
            prnFont = New Font("Arial", 8, FontStyle.Regular)

            For i As Integer = 0 To UBound(ArrayLista) - 1

                ev.Graphics.DrawString(Strings.Left(ArrayLista(i), TamLetra), prnFont, Brushes.Black, 0, Cory)
                ' Draws first and then advances, so each line uses the current position and the
                ' next handler continues below the last line.
                Cory += fila 'El orden es importante

            Next

        Catch ex As Exception

        Finally
            ' Runs on every exit from the Try, including the early exits above.
            prnFont.Dispose()
        End Try

        ' Everything is drawn on one page; lines past the bottom edge are not carried to another
        ' page.
        ev.HasMorePages = False

    End Sub


    ''' <summary>
    ''' Returns False only when direct or dialog printing throws. Preview errors show a message and
    ''' still return True, and so does cancelling the print dialog. A model name that matches no
    ''' case also returns True and prints nothing.
    ''' </summary>
    Public Function PresupuestoMake(ByVal nrft As String, ByVal ModelodeImpresionDoc As String, ByVal ImpresoraAsignada As String, ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal b1a As Double, ByVal b2a As Double, ByVal b3a As Double, ByVal b4a As Double, ByVal bea As Double, ByVal i1a As Double, ByVal i2a As Double, ByVal i3a As Double, ByVal MoneDa As String, ByVal MoneTCambio As Double, ByVal tasac As Double, ByVal retencionIva As Double, ByVal retencionislr As Double, ByVal VeroImprimir As Boolean) As Boolean

        ' Maps "Tipo 3" to "Completo" and "Tipo 1" or "Tipo 2" to "Estandar"; other names such as
        ' "Ticket" pass through, and the result also chooses the Select Case branch below.
        If ModelodeImpresionDoc = "Tipo 3" Then
            ModelodeImpresionDoc = "Completo"
        ElseIf ModelodeImpresionDoc = "Tipo 2" Or ModelodeImpresionDoc = "Tipo 1" Then
            ModelodeImpresionDoc = "Estandar"
        End If

        ' The key is "PR" plus the mapped name, for example "PRCompleto".
        CargarConfDoc("PR" + ModelodeImpresionDoc)
        ' Val turns non-numeric option text into 0.
        MaxItems = Val(Plt_Opciones(20))
        ' Counters and the start position are reset on every call so a previous job does not carry
        ' over into this one.
        ItemsImpresos = 0
        ItemsActuales = 0
        CorX = 0
        Cory = 20
        Encabeza1 = True

        ' Obji is late bound and must expose Rows, since MaximoTotal below reads Objtt.Rows.Count.
        Objtt = Obji

        ' Each text field is a reused StringBuilder: it is cleared with Length = 0 and then
        ' refilled, rather than replaced.
        Det_pago1.Length = 0
        Det_pago1.Append(det_Pago)

        Clinti1.Length = 0
        Dim AdmR As String = ""
        ' Outside the licensed state the client name gets a prefix, so "cliente" prints as "DEMO
        ' CLIENTE".
        If ModMain.Ltrue = False And ModMain.LdemoX <> 2 Then
            AdmR = "DEMO "
        End If
        Clinti1.Append(AdmR + clinti.ToUpper)
        Cii1.Length = 0
        Cii1.Append(cii)
        Diri1.Length = 0
        Diri1.Append(diri)
        Tili1.Length = 0
        Tili1.Append(tili)

        FechaEmite1.Length = 0
        FechaEmite1.Append(FechaEmite)
        FechaVence1.Length = 0
        FechaVence1.Append(FechaVence)
        vendedor1.Length = 0
        vendedor1.Append(vendedor)

        Transportes1.Length = 0
        Transportes1.Append(Transporte)

        CajasBulticos1.Length = 0
        CajasBulticos1.Append(CajasBul)

        mensajeNuevo1.Length = 0
        mensajeNuevo1.Append(mensajeNuevo)


        montoSub = SubTotal
        MontoApagar1 = MontoApagar
        prdes1 = prdes
        Tot_Desc1 = Tot_Desc
        prRec1 = prRec
        Tot_Recargo1 = Tot_Recargo
        RetIva = retencionIva
        RetIslr = retencionislr
        Mipago1 = Mipago
        MonedaSe.Length = 0
        MonedaSe.Append(MoneDa)
        LocalVmoneda1 = MoneTCambio

        B1 = b1a
        B2 = b2a
        B3 = b3a
        B4 = b4a
        Be = bea

        I1 = i1a
        I2 = i2a
        I3 = i3a

        Cond_pago1 = Cond_pago
        ' The order field takes the nrft string.
        PedNum1 = nrft

        ' Index of the last row; an empty table gives -1.
        MaximoTotal = Objtt.Rows.Count - 1

        ' A new PrintDocument per call, so handlers attached in earlier calls do not fire again.
        Dim PDp9 As New PrintDocument

        ' All four cases follow the same pattern and differ only in the attached handler and, for
        ' tickets, TipoTicket.
        Select Case ModelodeImpresionDoc

            Case "Estandar"

                ' False means print; True means show an on-screen preview instead.
                If VeroImprimir = False Then
                    Try

                        ' When ValPrinter accepts the assigned printer, the job goes straight to
                        ' it without a dialog; StandardPrintController prints without the progress
                        ' dialog.
                        If ValPrinter(ImpresoraAsignada) = True Then

                            PDp9.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            AddHandler PDp9.PrintPage, AddressOf Me.ElpresuPuesto
                            PDp9.PrintController = New System.Drawing.Printing.StandardPrintController()
                            PDp9.Print()

                        Else

                            ' A fresh PageSettings replaces the document's defaults before the
                            ' user picks a printer.
                            Dim di1 As New System.Drawing.Printing.PageSettings
                            Dim dialogoP As New PrintPreviewDialog
                            Dim Pdp As New PrintDialog()

                            Pdp.UseEXDialog = True

                            PDp9.DefaultPageSettings = di1

                            Pdp.Document = PDp9
                            ' If the user cancels, no handler is attached and nothing prints.
                            Dim result As DialogResult = Pdp.ShowDialog()

                            If (result = DialogResult.OK) Then
                                AddHandler PDp9.PrintPage, AddressOf Me.ElpresuPuesto

                                PDp9.DefaultPageSettings.Landscape = False

                                PDp9.PrintController = New System.Drawing.Printing.StandardPrintController()
                                PDp9.Print()
                            End If

                        End If

                    Catch ex As System.Exception
                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try

                Else

                    Try

                        Dim di1 As New System.Drawing.Printing.PageSettings
                        Dim dialogoP As New PrintPreviewDialog
                        ' This Landscape value goes to the settings object that the next line
                        ' replaces, so the portrait setting that applies is the one set through
                        ' dialogoP.Document.
                        PDp9.DefaultPageSettings.Landscape = False
                        PDp9.DefaultPageSettings = di1
                        AddHandler PDp9.PrintPage, AddressOf Me.ElpresuPuesto
                        dialogoP.Document = PDp9

                        dialogoP.Document.DefaultPageSettings.Landscape = False
                        ' The modal preview runs the attached PrintPage handler to render its
                        ' pages; both objects are disposed once it closes.
                        dialogoP.ShowDialog()
                        dialogoP.Dispose()
                        PDp9.Dispose()

                    Catch ex As Exception
                        ' Preview errors are only shown; execution continues to Return True.
                        MessageBox.Show(ex.Message)
                    End Try

                End If

            ' Same flow as "Estandar", but with the ElpresuPuestoB handler.
            Case "Completo"

                If VeroImprimir = False Then

                    Try

                        If ValPrinter(ImpresoraAsignada) = True Then
                            PDp9.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            AddHandler PDp9.PrintPage, AddressOf Me.ElpresuPuestoB
                            PDp9.PrintController = New System.Drawing.Printing.StandardPrintController()
                            PDp9.Print()
                        Else

                            Dim di1 As New System.Drawing.Printing.PageSettings
                            Dim dialogoP As New PrintPreviewDialog
                            Dim Pdp As New PrintDialog()

                            Pdp.UseEXDialog = True

                            PDp9.DefaultPageSettings = di1

                            Pdp.Document = PDp9
                            Dim result As DialogResult = Pdp.ShowDialog()

                            If (result = DialogResult.OK) Then
                                AddHandler PDp9.PrintPage, AddressOf Me.ElpresuPuestoB

                                PDp9.DefaultPageSettings.Landscape = False

                                PDp9.PrintController = New System.Drawing.Printing.StandardPrintController()
                                PDp9.Print()
                            End If

                        End If

                    Catch ex As System.Exception
                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try

                Else

                    Try

                        Dim di1 As New System.Drawing.Printing.PageSettings
                        Dim dialogoP As New PrintPreviewDialog
                        PDp9.DefaultPageSettings.Landscape = False
                        PDp9.DefaultPageSettings = di1
                        AddHandler PDp9.PrintPage, AddressOf Me.ElpresuPuestoB
                        dialogoP.Document = PDp9

                        dialogoP.Document.DefaultPageSettings.Landscape = False
                        dialogoP.ShowDialog()
                        dialogoP.Dispose()
                        PDp9.Dispose()

                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try

                End If


            Case "Ticket"

                ' Both ticket models share ElPresupuestoTicket; TipoTicket, 0 here and 1 for
                ' "Ticket Mini", is set before any printing starts.
                TipoTicket = 0

                If VeroImprimir = False Then

                    Try

                        If ValPrinter(ImpresoraAsignada) = True Then

                            PDp9.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            AddHandler PDp9.PrintPage, AddressOf Me.ElPresupuestoTicket
                            PDp9.PrintController = New System.Drawing.Printing.StandardPrintController()
                            PDp9.Print()

                        Else
                            Dim di1 As New System.Drawing.Printing.PageSettings
                            Dim dialogoP As New PrintPreviewDialog
                            Dim Pdp As New PrintDialog()

                            Pdp.UseEXDialog = True

                            PDp9.DefaultPageSettings = di1

                            Pdp.Document = PDp9
                            Dim result As DialogResult = Pdp.ShowDialog()

                            If (result = DialogResult.OK) Then
                                AddHandler PDp9.PrintPage, AddressOf Me.ElPresupuestoTicket
                                PDp9.DefaultPageSettings.Landscape = False
                                PDp9.PrintController = New System.Drawing.Printing.StandardPrintController()
                                PDp9.Print()
                            End If

                        End If

                    Catch ex As System.Exception
                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try

                Else

                    Try
                        Dim di1 As New System.Drawing.Printing.PageSettings
                        Dim dialogoP As New PrintPreviewDialog
                        PDp9.DefaultPageSettings.Landscape = False
                        PDp9.DefaultPageSettings = di1

                        AddHandler PDp9.PrintPage, AddressOf Me.ElPresupuestoTicket
                        dialogoP.Document = PDp9

                        dialogoP.Document.DefaultPageSettings.Landscape = False
                        dialogoP.ShowDialog()
                        dialogoP.Dispose()
                        PDp9.Dispose()

                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try

                End If

            Case "Ticket Mini"

                ' Mini variant of the shared ticket handler.
                TipoTicket = 1

                If VeroImprimir = False Then

                    Try

                        If ValPrinter(ImpresoraAsignada) = True Then
                            PDp9.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            AddHandler PDp9.PrintPage, AddressOf Me.ElPresupuestoTicket
                            PDp9.PrintController = New System.Drawing.Printing.StandardPrintController()
                            PDp9.Print()
                        Else
                            Dim di1 As New System.Drawing.Printing.PageSettings
                            Dim dialogoP As New PrintPreviewDialog
                            Dim Pdp As New PrintDialog()

                            Pdp.UseEXDialog = True

                            PDp9.DefaultPageSettings = di1

                            Pdp.Document = PDp9
                            Dim result As DialogResult = Pdp.ShowDialog()

                            If (result = DialogResult.OK) Then
                                AddHandler PDp9.PrintPage, AddressOf Me.ElPresupuestoTicket

                                PDp9.DefaultPageSettings.Landscape = False
                                PDp9.PrintController = New System.Drawing.Printing.StandardPrintController()
                                PDp9.Print()
                            End If

                        End If

                    Catch ex As System.Exception
                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try

                Else

                    Try
                        Dim di1 As New System.Drawing.Printing.PageSettings
                        Dim dialogoP As New PrintPreviewDialog
                        PDp9.DefaultPageSettings.Landscape = False
                        PDp9.DefaultPageSettings = di1

                        AddHandler PDp9.PrintPage, AddressOf Me.ElPresupuestoTicket
                        dialogoP.Document = PDp9

                        dialogoP.Document.DefaultPageSettings.Landscape = False
                        dialogoP.ShowDialog()
                        dialogoP.Dispose()
                        PDp9.Dispose()

                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try

                End If


        End Select

        ' Reached after a successful print, a cancelled dialog, any preview, or an unmatched model
        ' name.
        Return True

    End Function

End Class
