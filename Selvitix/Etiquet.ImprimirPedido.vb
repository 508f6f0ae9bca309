' Manages a list of labels for printing: each product typed into the entry fields is checked and
' added as a row of the Db1 grid, and the quantity column is totalled into lbltotalA. The list can
' be saved to or loaded from .prc files. Adjustetiquet turns the selected label format into scaled
' width and height values kept in Vwidth and Vheigh, and Imp_E later uses Vheigh as the height of
' custom thermal paper. To print, Imp_E chooses a page handler and a labels-per-page count by
' template name. Before the print dialog or preview starts, it resets the shared counters
' (maximoTotal, ItemsImpresos, ItemsActuales, PorActual, linea, lineamaxima) that it hands to that
' handler.
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports System.Data.Sql


Partial Public Class Etiquet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the size text boxes from the chosen format and derives the scaled size. Non-numeric
    ''' entries first fall back to 5.5 by 3 so the multiplication at the end always has numbers. A
    ''' combo text that matches none of the listed names keeps whatever the user typed, which is how
    ''' a custom size gets through. Matching is by exact string, so a renamed format in the combo
    ''' list must be renamed here too.
    ''' </summary>
    Public Sub Adjustetiquet()
        If Not IsNumeric(txtw.Text) Then txtw.Text = 5.5
        If Not IsNumeric(txth.Text) Then txth.Text = 3
        If cmbcombo.Text = "Termica 1 Rollo (5,5 cm x 3 cm)" Then
            txtw.Text = 5.5
            txth.Text = 3
        ElseIf cmbcombo.Text = "Termica 1 Rollo (3,18 cm x 2,54 cm)" Then
            txtw.Text = 3.18
            txth.Text = 2.54
        ElseIf cmbcombo.Text = "Termica 1 Rollo (5,5 cm x 1,5 cm)" Then
            txtw.Text = 5.5
            txth.Text = 1.5
        ElseIf cmbcombo.Text = "Termica 1 Rollo (2,5 cm x 1,5 cm)" Then
            txtw.Text = 2.5
            txth.Text = 1.5
        ElseIf cmbcombo.Text = "Carta I 30 Etiq. Hoja (5 x 2.5 cm)" Then
            txtw.Text = 5
            txth.Text = 2.5
        ElseIf cmbcombo.Text = "Carta II 50 Etiq. Hoja (3.7 x 2.5 cm)" Then
            txtw.Text = 3.7
            txth.Text = 2.5
        ElseIf cmbcombo.Text = "Carta III 18 Etiq. Hoja (6,7 x 4.2 cm)" Then
            txtw.Text = 6.7
            txth.Text = 4.2
        ElseIf cmbcombo.Text = "Carta IV 4 Etiq. Hoja (10,6 x 13 Cm)" Then
            txtw.Text = 13.8
            txth.Text = 10.4
        ElseIf cmbcombo.Text = "Carta V 2 Etiq. Hoja (21 x 13 Cm)" Then
            txtw.Text = 21
            txth.Text = 13
        ElseIf cmbcombo.Text = "Carta VI 1 Etiq. Hoja con Imagen (21 x 26 Cm)" Then
            txtw.Text = 29
            txth.Text = 22
        ElseIf cmbcombo.Text = "Ticket por Rollo (57 mm)" Then
            txtw.Text = 5.7
            txth.Text = 5
        ElseIf cmbcombo.Text = "Ticket por Rollo (80 mm)" Then
            txtw.Text = 8.0
            txth.Text = 5
        ElseIf cmbcombo.Text = "Ticket por Rollo (57 mm) Multi Precio" Then
            txtw.Text = 5.7
            txth.Text = 5
        ElseIf cmbcombo.Text = "Ticket por Rollo (80 mm) Multi Precio" Then
            txtw.Text = 8.0
            txth.Text = 5
        End If

        ' The centimetre values are multiplied by Vcmts and formatted to two decimals by
        ' My_Formati. Vwidth and Vheigh are then read back from the label text, so they hold the
        ' formatted figure, not the raw product. Vheigh later becomes a PaperSize height in Imp_E,
        ' and PaperSize measures in hundredths of an inch.
        lblw.Text = My_Formati(txtw.Text * Vcmts, 2, 0)
        lblh.Text = My_Formati(txth.Text * Vcmts, 2, 0)
        Vwidth = lblw.Text
        Vheigh = lblh.Text
    End Sub

    ''' <summary>
    ''' Checks the entry fields and appends one product as a grid row. Each failed check shows a
    ''' message, moves focus to the field at fault and stops before anything is added.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If txtcode.Text = "" Then
            MsgBox("" + "¡No existe ningún producto para agregar!", MsgBoxStyle.Exclamation, "Agregar Productos")
            txtcode.Focus()
            Exit Sub
        End If

        If txtdescribe.Text = "" Then
            MsgBox("¡No existe descripción para el producto actual!", MsgBoxStyle.Exclamation, "Agregar Productos")
            txtdescribe.Focus()
            Exit Sub
        End If

        ' A missing or non-numeric quantity silently becomes 1 instead of rejecting the entry,
        ' while the price must be numeric or the add is refused.
        If Not IsNumeric(txtcant.Text) Then txtcant.Text = 1
        If Not IsNumeric(txtprecio.Text) Then
            MsgBox("¡Precio incorrecto!", MsgBoxStyle.Exclamation, "Agregar Productos")
            txtprecio.Focus()
            Exit Sub
        End If


        ' IVApais supplies the tax name shown in the message.
        If Me.cmbiva.Text = "" Then
            MsgBox("¡Debe especificar el Tipo de " + IVApais.ToString + "!", MsgBoxStyle.Exclamation, "Agregar Productos")
            cmbiva.Focus()
            Exit Sub
        End If

        ' Column order matters: index 3 holds the quantity that sumar1 adds up into lbltotalA.
        ' CInt rounds fractional quantities half to even, so "2.5" becomes 2 and "3.5" becomes 4.
        ' Code and description are stored upper-cased, while the price stays as the text typed.
        Db1.Rows.Add(txtcode.Text.ToUpper, txtdescribe.Text.ToUpper, txtprecio.Text, CInt(txtcant.Text), txtref.Text, Me.date1.Value, Me.cmbiva.Text, LblPrecio2.Text, LblPrecio3.Text, LblPrecio4.Text, LblPrecio5.Text, lblpersonlize.Text, lblubicaplace.Text)
        ' The total is recomputed after every add so lbltotalA matches the grid before any save or
        ' print.
        sumar1()
        ' While the form is working on the reserve list, each addition is written straight to
        ' Reserva.prc under RutaLocal, keeping that file in step with the grid without a manual
        ' save.
        If lblreserva.Text = ("Reserva.prc") Then
            LEtiquetasGuarda(RutaLocal.ToString & "Reserva.prc")
        End If

        ' Clearing comes last because the row above is built from the field values before they are
        ' wiped.
        lclear()
    End Sub

    ''' <summary>
    ''' Resets the entry fields for the next product. The extra price labels go to 0 rather than
    ''' empty, so the next row stores a number in those columns. The date returns to the text of
    ''' Main.LblFecaja, which is converted to a date on assignment and throws if that text is not a
    ''' valid date.
    ''' </summary>
    Sub lclear()
        Me.txtcode.Text = ""
        Me.txtdescribe.Text = ""
        Me.txtprecio.Text = ""
        Me.txtcant.Text = ""
        txtref.Text = ""
        Me.cmbiva.Text = ""
        Me.LblPrecio2.Text = 0
        Me.LblPrecio3.Text = 0
        Me.LblPrecio4.Text = 0
        Me.LblPrecio5.Text = 0
        lblubicaplace.Text = ""
        lblpersonlize.Text = ""
        Me.date1.Value = Main.LblFecaja.Text
        Me.txtcode.Focus()
    End Sub

    ''' <summary>
    ''' Adds up the quantity column of every row into lbltotalA. Val reads a leading number and
    ''' gives 0 for empty or non-numeric cells, so such rows add nothing. For rows with quantities
    ''' 2, 5 and 1 the label shows 8. Imp_E reads this label back as maximoTotal, so it must be
    ''' current before printing.
    ''' </summary>
    Sub sumar1()
        Dim i As Integer, Tot1 As Long
        For i = 0 To Db1.RowCount - 1
            Tot1 = Tot1 + Val(Db1.Item(3, i).Value)
        Next
        lbltotalA.Text = Tot1
    End Sub

    ''' <summary>
    ''' Prints the grid with the selected template, passing True so Imp_E opens the printer dialog
    ''' instead of the preview. An empty grid does nothing, and a missing template only shows a
    ''' notice.
    ''' </summary>
    Private Sub ImprimirToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImprimirToolStripMenuItem.Click
        If Db1.Rows.Count = 0 Then Exit Sub

        If lblplantilla.Text = "" Then
            MsgBox("¡No existe ninguna plantilla de configuración Seleccionada!", MsgBoxStyle.Information, "Configurar Etiqueta")
        Else
            Imp_E(lblplantilla.Text, True)
        End If
    End Sub

    ''' <summary>
    ''' Configures a fresh PrintDocument for the template named in enombre. It sends the document to
    ''' the printer when EF is True and the user confirms, or to a preview window when EF is False.
    ''' Every branch sets maxItems, resets maximoTotal and the other counters, and sets lineamaxima
    ''' to the last grid row index with linea at 0. These are fields rather than locals because
    ''' PrintPage is raised once per page, so the handler needs state that lives outside a single
    ''' call.
    ''' </summary>
    Private Sub Imp_E(enombre As String, EF As Boolean)

        Dim defaultPageInfo As New PageSettings
        Dim printPreviewDialog1 As New PrintPreviewDialog()
        Dim printDialog1 As New PrintDialog()
        Dim printDocument1 As New PrintDocument()
        ' Selects the Windows XP-style print dialog.
        printDialog1.UseEXDialog = True
        ' The carta templates are recognised by exact name and differ only in maxItems,
        ' orientation and handler (Rs1 to Rs6). They keep the printer's own paper size rather than
        ' setting one.
        If enombre = "Carta I 30 Etiq. Hoja (5 x 2.5 cm)" Then
            maxItems = 30
            maximoTotal = Val(lbltotalA.Text)
            ItemsImpresos = 0
            ItemsActuales = 0
            PorActual = 0
            ' Rows.Count - 1 is the index of the last row: with 10 rows lineamaxima is 9, and
            ' linea starts at 0.
            lineamaxima = Val(Db1.Rows.Count - 1)
            linea = 0
            Try
                printDocument1.DefaultPageSettings = defaultPageInfo
                printDialog1.Document = printDocument1
                printDocument1.DefaultPageSettings.Landscape = False
                'if EFlag is false then we will use the print preview else we will use the print dialog.
                If EF = True Then
                    ' The handler is attached only after the user confirms, so cancelling leaves
                    ' the document without a PrintPage handler and nothing is printed. A new
                    ' PrintDocument is built on every call, which keeps handlers from piling up
                    ' across repeated prints.
                    Dim dr As DialogResult = printDialog1.ShowDialog()
                    If dr = System.Windows.Forms.DialogResult.OK Then
                        AddHandler printDocument1.PrintPage, AddressOf Rs1
                        ' StandardPrintController prints without the page-progress window that a
                        ' Windows Forms PrintDocument shows by default.
                        printDocument1.PrintController = New StandardPrintController
                        printDocument1.Print()
                    End If
                Else
                    ' In preview mode the same handler draws the pages into the preview window
                    ' instead of sending them to the printer.
                    AddHandler printDocument1.PrintPage, AddressOf Rs1
                    printPreviewDialog1.Document = printDocument1
                    printPreviewDialog1.ShowDialog()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        ElseIf enombre = "Carta II 50 Etiq. Hoja (3.7 x 2.5 cm)" Then
            maxItems = 50
            maximoTotal = Val(lbltotalA.Text)
            ItemsImpresos = 0
            ItemsActuales = 0
            PorActual = 0
            lineamaxima = Val(Db1.Rows.Count - 1)
            linea = 0
            Try
                printDocument1.DefaultPageSettings = defaultPageInfo
                printDialog1.Document = printDocument1
                printDocument1.DefaultPageSettings.Landscape = False
                'if EFlag is false then we will use the print preview else we will use the print dialog.
                If EF = True Then
                    Dim dr As DialogResult = printDialog1.ShowDialog()
                    If dr = System.Windows.Forms.DialogResult.OK Then
                        AddHandler printDocument1.PrintPage, AddressOf Rs2
                        printDocument1.PrintController = New StandardPrintController
                        printDocument1.Print()
                    End If
                Else
                    AddHandler printDocument1.PrintPage, AddressOf Rs2
                    printPreviewDialog1.Document = printDocument1
                    printPreviewDialog1.ShowDialog()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        ElseIf enombre = "Carta III 18 Etiq. Hoja (6,7 x 4.2 cm)" Then

            maxItems = 18
            maximoTotal = Val(lbltotalA.Text)
            ItemsImpresos = 0
            ItemsActuales = 0
            PorActual = 0
            lineamaxima = Val(Db1.Rows.Count - 1)
            linea = 0
            Try
                printDocument1.DefaultPageSettings = defaultPageInfo
                printDialog1.Document = printDocument1
                printDocument1.DefaultPageSettings.Landscape = False
                'if EFlag is false then we will use the print preview else we will use the print dialog.
                If EF = True Then
                    Dim dr As DialogResult = printDialog1.ShowDialog()
                    If dr = System.Windows.Forms.DialogResult.OK Then
                        AddHandler printDocument1.PrintPage, AddressOf Rs3
                        printDocument1.PrintController = New StandardPrintController
                        printDocument1.Print()
                    End If
                Else
                    AddHandler printDocument1.PrintPage, AddressOf Rs3
                    printPreviewDialog1.Document = printDocument1
                    printPreviewDialog1.ShowDialog()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        ElseIf enombre = "Carta IV 4 Etiq. Hoja (10,6 x 13 Cm)" Then
            ' This layout and Carta VI are the only ones printed in landscape; every other
            ' template is portrait.
            maxItems = 4
            maximoTotal = Val(lbltotalA.Text)
            ItemsImpresos = 0
            ItemsActuales = 0
            PorActual = 0
            lineamaxima = Val(Db1.Rows.Count - 1)
            linea = 0
            Try
                printDocument1.DefaultPageSettings = defaultPageInfo
                printDialog1.Document = printDocument1
                printDocument1.DefaultPageSettings.Landscape = True
                'if EFlag is false then we will use the print preview else we will use the print dialog.
                If EF = True Then
                    Dim dr As DialogResult = printDialog1.ShowDialog()
                    If dr = System.Windows.Forms.DialogResult.OK Then
                        AddHandler printDocument1.PrintPage, AddressOf Rs4
                        printDocument1.PrintController = New StandardPrintController
                        printDocument1.Print()
                    End If
                Else
                    AddHandler printDocument1.PrintPage, AddressOf Rs4
                    printPreviewDialog1.Document = printDocument1
                    printPreviewDialog1.ShowDialog()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        ElseIf enombre = "Carta V 2 Etiq. Hoja (21 x 13 Cm)" Then
            maxItems = 2
            maximoTotal = Val(lbltotalA.Text)
            ItemsImpresos = 0
            ItemsActuales = 0
            PorActual = 0
            lineamaxima = Val(Db1.Rows.Count - 1)
            linea = 0
            Try
                printDocument1.DefaultPageSettings = defaultPageInfo
                printDialog1.Document = printDocument1
                printDocument1.DefaultPageSettings.Landscape = False
                'if EFlag is false then we will use the print preview else we will use the print dialog.
                If EF = True Then
                    Dim dr As DialogResult = printDialog1.ShowDialog()
                    If dr = System.Windows.Forms.DialogResult.OK Then
                        AddHandler printDocument1.PrintPage, AddressOf Rs5
                        printDocument1.PrintController = New StandardPrintController
                        printDocument1.Print()
                    End If
                Else
                    AddHandler printDocument1.PrintPage, AddressOf Rs5
                    printPreviewDialog1.Document = printDocument1
                    printPreviewDialog1.ShowDialog()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        ElseIf enombre = "Carta VI 1 Etiq. Hoja con Imagen (21 x 26 Cm)" Then
            maxItems = 2
            maximoTotal = Val(lbltotalA.Text)
            ItemsImpresos = 0
            ItemsActuales = 0
            PorActual = 0
            lineamaxima = Val(Db1.Rows.Count - 1)
            linea = 0
            Try
                printDocument1.DefaultPageSettings = defaultPageInfo
                printDialog1.Document = printDocument1
                printDocument1.DefaultPageSettings.Landscape = True
                'if EFlag is false then we will use the print preview else we will use the print dialog.
                If EF = True Then
                    Dim dr As DialogResult = printDialog1.ShowDialog()
                    If dr = System.Windows.Forms.DialogResult.OK Then
                        AddHandler printDocument1.PrintPage, AddressOf Rs6
                        printDocument1.PrintController = New StandardPrintController
                        printDocument1.Print()
                    End If
                Else
                    AddHandler printDocument1.PrintPage, AddressOf Rs6
                    printPreviewDialog1.Document = printDocument1
                    printPreviewDialog1.ShowDialog()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        ElseIf enombre = "Ticket por Rollo (57 mm)" Or enombre = "Ticket por Rollo (80 mm)" Then
            maxItems = 1
            maximoTotal = Val(lbltotalA.Text)
            ItemsImpresos = 0
            ItemsActuales = 0
            PorActual = 0
            lineamaxima = Val(Db1.Rows.Count - 1)
            linea = 0

            Try
                printDocument1.DefaultPageSettings = defaultPageInfo
                printDialog1.Document = printDocument1
                printDocument1.DefaultPageSettings.Landscape = False
                'if EFlag is false then we will use the print preview else we will use the print dialog.
                If EF = True Then
                    Dim dr As DialogResult = printDialog1.ShowDialog()
                    If dr = System.Windows.Forms.DialogResult.OK Then
                        AddHandler printDocument1.PrintPage, AddressOf Rs7
                        printDocument1.PrintController = New StandardPrintController
                        printDocument1.Print()
                    End If
                Else
                    AddHandler printDocument1.PrintPage, AddressOf Rs7
                    printPreviewDialog1.Document = printDocument1
                    printPreviewDialog1.ShowDialog()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        ElseIf enombre = "Ticket por Rollo (57 mm) Multi Precio" Or enombre = "Ticket por Rollo (80 mm) Multi Precio" Then
            maxItems = 1
            maximoTotal = Val(lbltotalA.Text)
            ItemsImpresos = 0
            ItemsActuales = 0
            PorActual = 0
            lineamaxima = Val(Db1.Rows.Count - 1)
            linea = 0

            Try
                printDocument1.DefaultPageSettings = defaultPageInfo
                printDialog1.Document = printDocument1
                printDocument1.DefaultPageSettings.Landscape = False
                'if EFlag is false then we will use the print preview else we will use the print dialog.
                If EF = True Then
                    Dim dr As DialogResult = printDialog1.ShowDialog()
                    If dr = System.Windows.Forms.DialogResult.OK Then
                        AddHandler printDocument1.PrintPage, AddressOf Rms7
                        printDocument1.PrintController = New StandardPrintController
                        printDocument1.Print()
                    End If
                Else
                    AddHandler printDocument1.PrintPage, AddressOf Rms7
                    printPreviewDialog1.Document = printDocument1
                    printPreviewDialog1.ShowDialog()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        ElseIf enombre = "Termica Personalizada Doble (2 x Linea)" Then
            Dim tipogo As New System.Drawing.Printing.PaperSize(enombre, 208, Vheigh)
            maxItems = 2
            Try
                printDocument1.DefaultPageSettings = defaultPageInfo
                'Le asigna un nuevo PaperSize
                printDocument1.DefaultPageSettings.Landscape = False
                'Printer Side Format
                printDocument1.DefaultPageSettings.PaperSize = tipogo
                'Printer Side Format
                maximoTotal = Val(lbltotalA.Text)
                ItemsImpresos = 0
                ItemsActuales = 0
                PorActual = 0
                lineamaxima = Val(Db1.Rows.Count - 1)
                linea = 0
                printDialog1.Document = printDocument1

                'if EFlag is false then we will use the print preview else we will use the print dialog.
                If EF = True Then
                    Dim dr As DialogResult = printDialog1.ShowDialog()
                    If dr = System.Windows.Forms.DialogResult.OK Then
                        ' The chosen printer's name is stored in lprinterZdl only on the print
                        ' path; previewing leaves its earlier value in place.
                        lprinterZdl = printDocument1.PrinterSettings.PrinterName
                        AddHandler printDocument1.PrintPage, AddressOf TermMultiple
                        printDocument1.PrintController = New StandardPrintController
                        printDocument1.Print()
                    End If
                Else
                    AddHandler printDocument1.PrintPage, AddressOf TermMultiple
                    printPreviewDialog1.Document = printDocument1
                    printPreviewDialog1.ShowDialog()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

        ElseIf enombre = "Termica Personalizada Triple (3 x Linea)" Then
            ' Same as the Double branch, but maxItems is 3, so TermMultiple receives three labels
            ' across.
            Dim tipogo As New System.Drawing.Printing.PaperSize(enombre, 208, Vheigh)
            maxItems = 3

            Try
                printDocument1.DefaultPageSettings = defaultPageInfo
                'Le asigna un nuevo PaperSize
                printDocument1.DefaultPageSettings.Landscape = False
                'Printer Side Format
                printDocument1.DefaultPageSettings.PaperSize = tipogo
                'Printer Side Format
                maximoTotal = Val(lbltotalA.Text)
                ItemsImpresos = 0
                ItemsActuales = 0
                PorActual = 0
                lineamaxima = Val(Db1.Rows.Count - 1)
                linea = 0
                printDialog1.Document = printDocument1

                'if EFlag is false then we will use the print preview else we will use the print dialog.
                If EF = True Then
                    Dim dr As DialogResult = printDialog1.ShowDialog()
                    If dr = System.Windows.Forms.DialogResult.OK Then
                        lprinterZdl = printDocument1.PrinterSettings.PrinterName
                        AddHandler printDocument1.PrintPage, AddressOf TermMultiple
                        printDocument1.PrintController = New StandardPrintController
                        printDocument1.Print()
                    End If
                Else
                    AddHandler printDocument1.PrintPage, AddressOf TermMultiple
                    printPreviewDialog1.Document = printDocument1
                    printPreviewDialog1.ShowDialog()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

        Else
            ' Any template name not matched above, including the "Termica 1 Rollo" formats, ends
            ' up here. It prints a single column on custom paper through Term1 with maxItems 1.
            Dim tipogo As New System.Drawing.Printing.PaperSize(enombre, 208, Vheigh)
            maxItems = 1
            Try
                printDocument1.DefaultPageSettings = defaultPageInfo
                'Le asigna un nuevo PaperSize
                printDocument1.DefaultPageSettings.Landscape = False
                'Printer Side Format
                printDocument1.DefaultPageSettings.PaperSize = tipogo
                'Printer Side Format
                maximoTotal = Val(lbltotalA.Text)
                ItemsImpresos = 0
                ItemsActuales = 0
                PorActual = 0
                lineamaxima = Val(Db1.Rows.Count - 1)
                linea = 0
                printDialog1.Document = printDocument1

                'if EFlag is false then we will use the print preview else we will use the print dialog.
                If EF = True Then
                    Dim dr As DialogResult = printDialog1.ShowDialog()
                    If dr = System.Windows.Forms.DialogResult.OK Then
                        lprinterZdl = printDocument1.PrinterSettings.PrinterName
                        AddHandler printDocument1.PrintPage, AddressOf Term1
                        printDocument1.PrintController = New StandardPrintController
                        printDocument1.Print()
                    End If
                Else
                    AddHandler printDocument1.PrintPage, AddressOf Term1
                    printPreviewDialog1.Document = printDocument1
                    printPreviewDialog1.ShowDialog()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Saves the grid to a .prc file chosen by the user and records its path in lbldress. The
    ''' tlmonea Click handler runs before the dialog opens, so its effect happens even if the user
    ''' then cancels.
    ''' </summary>
    Private Sub GuardarPedidoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GuardarPedidoToolStripMenuItem.Click
        If Db1.Rows.Count = 0 Then Exit Sub
        Dim dialog As New SaveFileDialog
        dialog.Title = "Guardar Grupo de Etiquetas"
        dialog.Filter = "Archivos internos de DordaBex |*.prc"
        Try
            tlmonea.PerformClick()
            If dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                LEtiquetasGuarda(dialog.FileName)
                lbldress.Text = dialog.FileName
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Loads a .prc file into the grid through EtiquetasOpen. The path is recorded only when that
    ''' call returns True. Any exception is swallowed, so a failed load shows no message.
    ''' </summary>
    Private Sub AbrirPedidoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AbrirPedidoToolStripMenuItem.Click
        Dim dialog As New OpenFileDialog
        dialog.Title = "Abrir Grupo de Etiquetas"
        dialog.Filter = "Archivos internos de DordaBex |*.prc"
        Try
            If dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If EtiquetasOpen(dialog.FileName) = True Then
                    lbldress.Text = dialog.FileName
                End If
            End If
            ' The total is recomputed in every case, including a cancelled dialog, so lbltotalA
            ' reflects whatever the grid now holds.
            sumar1()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Starts a new list by forgetting the current file path and emptying the grid, then returns
    ''' focus to the code field for the first entry.
    ''' </summary>
    Private Sub AgregarClienteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AgregarClienteToolStripMenuItem.Click
        lbldress.Text = ""
        Db1.Rows.Clear()
        txtcode.Focus()
    End Sub

End Class
