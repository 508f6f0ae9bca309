' Saves and loads this workstation's local settings as plain text files with one value per line,
' and handles the buttons and fields that edit those settings. Conf_Local_Close writes control
' values in a fixed order, each line starting with "Ü", so the line position is the format.
' Conf_Opt_local_Open reads nfopt.dat back into 66 option check boxes in order, falling back to
' Opt_default when the file is missing or reading fails. PlaINTextVPSTR and PlaINTextVPINT convert
' the template extension between its text and its stored integer code. The printer buttons reuse
' the shared PRT1 dialog, so each one sets its options before showing it.
Partial Public Class Setup
    Inherits Form

    Private Sub Conf_Local_Close()
        Dim Archivo9 As String
        Archivo9 = RutaMain.ToString + EmpFolder + "Data\" + YoSoy + "_con.ini"
        Try
            ' File number 1 is hard-coded here, unlike the FreeFile call in Conf_Opt_local_Open.
            ' Output mode creates or truncates the file, so every run rewrites the whole list. Any
            ' reader must take lines in this exact order: inserting, removing or moving a line
            ' shifts the meaning of every later one.
            FileOpen(1, Archivo9, OpenMode.Output)
            PrintLine(1, "Ü" & chkstartday.CheckState)
            PrintLine(1, "Ü" & chkfacturaraqui.CheckState)
            PrintLine(1, "Ü" & chkYesF4.CheckState)
            PrintLine(1, "Ü" + TxtfiscalIP.Text)
            PrintLine(1, "Ü" & ChkSelEmpresaStart.CheckState)
            PrintLine(1, "Ü" & Chkeste2.CheckState)
            PrintLine(1, "Ü" & Chkeste3.CheckState)
            PrintLine(1, "Ü" + cmbgavetamodelo.Text)
            PrintLine(1, "Ü" + txtpuertogaveta.Text)
            PrintLine(1, "Ü" + cmbdisplay.Text)
            PrintLine(1, "Ü" + txtpuertodisplay.Text)
            PrintLine(1, "Ü" + Txtpuertoprinter.Text)
            PrintLine(1, "Ü" & nucopiremote.Value)
            PrintLine(1, "Ü" + cmbbalanzadigital.Text)
            PrintLine(1, "Ü" + txtpuertobalanza.Text)
            PrintLine(1, "Ü" + TxtSerieNumberA.Text)
            PrintLine(1, "Ü" + cmfacturaaqui.Text)
            PrintLine(1, "Ü" + txtimpresorafact.Text)
            PrintLine(1, "Ü" + CmbpresuModelo.Text)
            PrintLine(1, "Ü" + txtImpresoraRemota.Text)
            PrintLine(1, "Ü" + cmborden.Text)
            PrintLine(1, "Ü" + txtimpresoraorden.Text)
            PrintLine(1, "Ü" + cmbpedido.Text)
            PrintLine(1, "Ü" + txtimpresorapedi.Text)
            PrintLine(1, "Ü" & chkexigectrl.CheckState)
            PrintLine(1, "Ü" & Chkcbhojaser.CheckState)
            PrintLine(1, "Ü" & nucopiafact.Value)
            PrintLine(1, "Ü" & nuordene.Value)
            PrintLine(1, "Ü" & chkotros.CheckState)
            PrintLine(1, "Ü" + cmbremotafact.Text)
            PrintLine(1, "Ü" & Chkpesoint.CheckState)
            PrintLine(1, "Ü" & cdesde.Value)
            PrintLine(1, "Ü" & ndesde.Value)
            PrintLine(1, "Ü" + impresorapres2.Text)
            PrintLine(1, "Ü" & cHasta.Value)
            PrintLine(1, "Ü" & nhasta.Value)
            PrintLine(1, "Ü" + cmbrecip.Text)
            PrintLine(1, "Ü" & Chkdesglosa.CheckState)
            ' One line carries three values joined by "|" plus five empty trailing fields, so
            ' "A|B|C|||||" splits into eight fields.
            PrintLine(1, "Ü" + LblTserver.Text + "|" + LBlTdatabase.Text + "|" + LblTpassRut.Text + "|||||")
            PrintLine(1, "Ü" & chkyesf2.CheckState)
            PrintLine(1, "Ü" + mtime1.Text)
            PrintLine(1, "Ü" & chkMakeBackup.CheckState)
            PrintLine(1, "Ü" & ChkRecomendarBackup.CheckState)
            PrintLine(1, "Ü" & chkvacio3.CheckState)
            PrintLine(1, "Ü" & chkpreciof7.CheckState)
            PrintLine(1, "Ü" & chknomasclave.CheckState)
            PrintLine(1, "Ü" & chkstarptoprinter.CheckState)
            PrintLine(1, "Ü" & chkmnotifica.CheckState)
            PrintLine(1, "Ü" + cmbtiporecibos.Text)
            PrintLine(1, "Ü" + cmbguiadespacho.Text)
            PrintLine(1, "Ü" + txtimpresoraguia.Text)
            PrintLine(1, "Ü" & nuguia.Value)
            PrintLine(1, "Ü" & chkactivarqr.CheckState)
            PrintLine(1, "Ü" & cdesde1.Value)
            PrintLine(1, "Ü" & ndesde1.Value)
            PrintLine(1, "Ü" & chasta1.Value)
            PrintLine(1, "Ü" & nhasta1.Value)
            PrintLine(1, "Ü" + cmbguiatraslado.Text)
            PrintLine(1, "Ü" + txtimpresoratraslado.Text)
            ' Stores the integer code rather than the combo text: ".Txt" is written as 1, ".Xml"
            ' as 2, and anything else as 0.
            PrintLine(1, "Ü" & PlaINTextVPINT(CmbPlantextVP.Text))
            PrintLine(1, "Ü" + CmbLectorHuellas.Text)
            PrintLine(1, "Ü" + CmbOrdenesServicio.Text)
            PrintLine(1, "Ü" + TxtPrinterOrdenservicio.Text)
            PrintLine(1, "Ü" & nutraslado.Value)
            PrintLine(1, "Ü" & NuAutodesgloseB.Value)
            PrintLine(1, "Ü" & ChkLecturaBPesoDesglose.CheckState)
            PrintLine(1, "Ü" & NuAutoBalanzaC.Value)
            PrintLine(1, "Ü" & ChkLecturaCPeso.CheckState)
            PrintLine(1, "Ü" & ChkBiometricoNo.CheckState)
            PrintLine(1, "Ü" + cmfacturaaquiAlterna.Text)
            PrintLine(1, "Ü" + txtimpresorafactAlterna.Text)
            PrintLine(1, "Ü" & nucopiafactAlterna.Value)
            PrintLine(1, "Ü" + TxtpuertoprinterAlterna.Text)
            PrintLine(1, "Ü" + TxtfiscalIPAlterna.Text)
            PrintLine(1, "Ü" + CmbOrdenCompra.Text)
            PrintLine(1, "Ü" + lblRutaPlu.Text)
            PrintLine(1, "Ü" + cmbCharacLineBal.Text)
            PrintLine(1, "Ü" + cmbEquipoDefault.Text)
            PrintLine(1, "Ü" + TxtSerieNumberB.Text)
            ' The last three lines are always written as 0, whatever the form state, which keeps
            ' the file at its fixed line count.
            PrintLine(1, "Ü" & 0)
            PrintLine(1, "Ü" & 0)
            PrintLine(1, "Ü" & 0)
            FileClose(1)

        Catch ex As Exception
            ' Closing number 1 in the handler releases the handle when a write fails partway
            ' through. The lines written before the error stay in the file.
            Errores_locales(Err.Number, ex.Message, "Guardando configuración de valores locales")
            FileClose(1)
        End Try
    End Sub
    ''' <summary>
    ''' Maps 1 to ".Txt" and 2 to ".Xml". Any other code, including the 0 that PlaINTextVPINT
    ''' returns for unknown text, gives "No Definida".
    ''' </summary>
    Public Function PlaINTextVPSTR(nlip As Integer) As String
        If nlip = 1 Then
            PlaINTextVPSTR = ".Txt"
        ElseIf nlip = 2 Then
            PlaINTextVPSTR = ".Xml"
        Else
            PlaINTextVPSTR = "No Definida"
        End If
    End Function
    ''' <summary>
    ''' Inverse of PlaINTextVPSTR. For example, "No Definida" maps to 0, and 0 maps back to "No
    ''' Definida", so unknown values round-trip stably.
    ''' </summary>
    Public Function PlaINTextVPINT(nlip As String) As Integer
        If nlip = ".Txt" Then
            PlaINTextVPINT = 1
        ElseIf nlip = ".Xml" Then
            PlaINTextVPINT = 2
        Else
            PlaINTextVPINT = 0
        End If
    End Function


    ''' <summary>
    ''' Unchecking also resets the connection label to "Sin Conexión". Re-checking only re-enables
    ''' the button and leaves the label as it is.
    ''' </summary>
    Private Sub chkdesglosa_CheckedChanged(sender As Object, e As EventArgs) Handles Chkdesglosa.CheckedChanged
        If Chkdesglosa.CheckState = CheckState.Checked Then
            BtnConfig.Enabled = True
        Else
            BtnConfig.Enabled = False
            LbldataserverTicket.Text = "Sin Conexión"

        End If

    End Sub

    ''' <summary>
    ''' On OK, the chosen printer name goes into impresorapres2, which Conf_Local_Close saves. Reset
    ''' then restores PRT1's defaults for the next button that uses it. Cancel disposes the dialog.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        PRT1.UseEXDialog = True
        PRT1.AllowCurrentPage = False
        PRT1.AllowSomePages = False
        PRT1.ShowHelp = False
        PRT1.AllowPrintToFile = False
        If PRT1.ShowDialog = DialogResult.OK Then
            impresorapres2.Text = PRT1.PrinterSettings.PrinterName
            PRT1.Reset()
        Else
            PRT1.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' An empty selection does nothing. If the first 15 characters are "Factura Digital", as in
    ''' "Factura Digital X", the digital invoice setup opens. Any other choice opens the template
    ''' editor for the "Orden de Entrega" document type.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles BtnConfirgOrdenEntre.Click
        If cmborden.Text = "" Then Exit Sub
        If Strings.Left(cmborden.Text, 15) = "Factura Digital" Then
            Fact_digi_config.PreparaEntorno(cmborden.Text)
            Fact_digi_config.ShowDialog()
        Else
            Plantillado.PreparaEntornoPlantilla("Orden de Entrega", cmborden.Text)
            Plantillado.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' The color is kept twice: as a preview in lblespcolor's background, and as the ARGB integer
    ''' written as text in lblcolorbanners.
    ''' </summary>
    Private Sub btncolofbann_Click(sender As Object, e As EventArgs) Handles btncolofbann.Click
        Dim colors As New ColorDialog
        If colors.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lblespcolor.BackColor = colors.Color
            lblcolorbanners.Text = colors.Color.ToArgb
        End If
    End Sub

    ''' <summary>
    ''' Choosing the fiscal printer for receipts forces the receipt type to "No Aplica".
    ''' </summary>
    Private Sub cmbrecip_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbrecip.SelectedIndexChanged
        If cmbrecip.Text = "Usar Impresora Fiscal" Then
            cmbtiporecibos.Text = "No Aplica"
        End If
    End Sub

    ''' <summary>
    ''' Uses the same routing as the delivery order button, but for "Guía de Despacho".
    ''' </summary>
    Private Sub btnconfigraguia_Click(sender As Object, e As EventArgs) Handles btnconfigraguia.Click
        If cmbguiadespacho.Text = "" Then Exit Sub
        If Strings.Left(cmbguiadespacho.Text, 15) = "Factura Digital" Then
            Fact_digi_config.PreparaEntorno(cmbguiadespacho.Text)
            Fact_digi_config.ShowDialog()
        Else
            Plantillado.PreparaEntornoPlantilla("Guía de Despacho", cmbguiadespacho.Text)
            Plantillado.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Same dialog sequence as Button5_Click; the result goes into txtimpresoraguia, which is saved
    ''' by Conf_Local_Close.
    ''' </summary>
    Private Sub btnpringuia_Click(sender As Object, e As EventArgs) Handles btnpringuia.Click
        PRT1.UseEXDialog = True
        PRT1.AllowCurrentPage = False
        PRT1.AllowSomePages = False
        PRT1.ShowHelp = False
        PRT1.AllowPrintToFile = False
        If PRT1.ShowDialog = DialogResult.OK Then
            txtimpresoraguia.Text = PRT1.PrinterSettings.PrinterName
            PRT1.Reset()
        Else
            PRT1.Dispose()
        End If
    End Sub

    Private Sub btnmoneychangue_Click(sender As Object, e As EventArgs) Handles btnmoneychangue.Click

        'si la persona decidió cambiar la moneda secundaria de recibos de caja, llamo la ventana modal que lo permite. 
        MoneyAllsType.SeriedeAcciLocales(1)

        MoneyAllsType.ShowDialog()

        ' Monex1 and Monex2 are read only after ShowDialog returns, so the labels show their
        ' values as they stand once the modal dialog has closed.
        lblmonedaa.Text = Monex1.ToString()
        lblmonedab.Text = Monex2.ToString()

    End Sub

    Private Sub Txtmax1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtmax1.KeyPress
        ' A decimal point or comma is first replaced by Chr of the value Cambiadecimales returns
        ' for it. The filter below checks the replaced character.
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        ' Allowed keys are the digits 48 to 57, backspace (8), Enter (13), comma and period. Any
        ' other key is replaced with Chr(0), so no printable character is inserted.
        If e.KeyChar >= Chr(48) AndAlso e.KeyChar <= Chr(57) OrElse e.KeyChar = Chr(8) OrElse e.KeyChar = Chr(13) OrElse e.KeyChar = "," OrElse e.KeyChar = "." Then ' comprobamos si se pulsa 
        Else
            e.KeyChar = Chr(0)
        End If
        ' Enter jumps to txtmax2, and txtmax2's Enter jumps back here, so the two fields
        ' alternate.
        If e.KeyChar = Chr(13) Then
            txtmax2.Focus()
        End If
    End Sub

    Private Sub Txtmax2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtmax2.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        ' Same filter as Txtmax1_KeyPress: digits, backspace, Enter, comma and period pass, and
        ' everything else becomes Chr(0).
        If e.KeyChar >= Chr(48) AndAlso e.KeyChar <= Chr(57) OrElse e.KeyChar = Chr(8) OrElse e.KeyChar = Chr(13) OrElse e.KeyChar = "," OrElse e.KeyChar = "." Then ' comprobamos si se pulsa 
        Else
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            txtmax1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only CheckBoxes that are direct children of pnloptnouse are set to Checked. Controls inside
    ''' nested containers are not visited.
    ''' </summary>
    Private Sub Opt_default()
        For Each objControl As Control In pnloptnouse.Controls
            If TypeOf objControl Is CheckBox Then
                CType(objControl, CheckBox).CheckState = CheckState.Checked
            End If
        Next
    End Sub
    Private Sub Conf_Opt_local_Open()


        Dim Archivo11, ProsesoX As String
        ' This file sits under RutaLocal, while Conf_Local_Close writes under RutaMain.
        Archivo11 = RutaLocal.ToString + EmpFolder + "Data\nfopt.dat"
        If My.Computer.FileSystem.FileExists(Archivo11) = False Then
            Opt_default()
            Exit Sub
        End If

        Dim kontar As Integer
        ' numero(101) has 102 slots, 0 to 101. A file with more lines raises an index error, which
        ' the Catch turns into defaults. A shorter file leaves the remaining slots at 0.
        Dim numero(101) As Short
        Dim F As Short = 0
        F = FreeFile()
        Try
            FileOpen(F, Archivo11, OpenMode.Input)
            Do While Not EOF(F)
                ProsesoX = LineInput(F)
                ' Mid(…, 2) drops the first character of each line, and Val parses the rest. For
                ' example, a line whose text after the first character is "1" stores 1, and an
                ' unparsable remainder stores 0.
                numero(kontar) = Val(Mid(ProsesoX, 2))
                kontar += 1
            Loop
            FileClose(F)
            Dim mi As Integer = 0
            ' The values are applied by position: slots 0 to 62 go to chl1 to chl63, and slots 63
            ' to 65 go to chl50e, Chl51e and Chl63e. 0 means Unchecked, 1 Checked and 2
            ' Indeterminate. A missing line leaves its slot at 0, so that box ends up Unchecked.
            chl1.CheckState = numero(mi) : mi = mi + 1
            chl2.CheckState = numero(mi) : mi = mi + 1
            chl3.CheckState = numero(mi) : mi = mi + 1
            chl4.CheckState = numero(mi) : mi = mi + 1
            chl5.CheckState = numero(mi) : mi = mi + 1
            chl6.CheckState = numero(mi) : mi = mi + 1
            chl7.CheckState = numero(mi) : mi = mi + 1
            chl8.CheckState = numero(mi) : mi = mi + 1
            chl9.CheckState = numero(mi) : mi = mi + 1
            chl10.CheckState = numero(mi) : mi = mi + 1
            chl11.CheckState = numero(mi) : mi = mi + 1
            chl12.CheckState = numero(mi) : mi = mi + 1
            chl13.CheckState = numero(mi) : mi = mi + 1
            chl14.CheckState = numero(mi) : mi = mi + 1
            chl15.CheckState = numero(mi) : mi = mi + 1
            chl16.CheckState = numero(mi) : mi = mi + 1
            chl17.CheckState = numero(mi) : mi = mi + 1
            chl18.CheckState = numero(mi) : mi = mi + 1
            chl19.CheckState = numero(mi) : mi = mi + 1
            chl20.CheckState = numero(mi) : mi = mi + 1
            chl21.CheckState = numero(mi) : mi = mi + 1
            chl22.CheckState = numero(mi) : mi = mi + 1
            chl23.CheckState = numero(mi) : mi = mi + 1
            chl24.CheckState = numero(mi) : mi = mi + 1
            chl25.CheckState = numero(mi) : mi = mi + 1
            chl26.CheckState = numero(mi) : mi = mi + 1
            chl27.CheckState = numero(mi) : mi = mi + 1
            chl28.CheckState = numero(mi) : mi = mi + 1
            chl29.CheckState = numero(mi) : mi = mi + 1
            chl30.CheckState = numero(mi) : mi = mi + 1
            chl31.CheckState = numero(mi) : mi = mi + 1
            chl32.CheckState = numero(mi) : mi = mi + 1
            chl33.CheckState = numero(mi) : mi = mi + 1
            chl34.CheckState = numero(mi) : mi = mi + 1
            chl35.CheckState = numero(mi) : mi = mi + 1
            chl36.CheckState = numero(mi) : mi = mi + 1
            chl37.CheckState = numero(mi) : mi = mi + 1
            chl38.CheckState = numero(mi) : mi = mi + 1
            chl39.CheckState = numero(mi) : mi = mi + 1
            chl40.CheckState = numero(mi) : mi = mi + 1
            chl41.CheckState = numero(mi) : mi = mi + 1
            chl42.CheckState = numero(mi) : mi = mi + 1
            chl43.CheckState = numero(mi) : mi = mi + 1
            chl44.CheckState = numero(mi) : mi = mi + 1
            chl45.CheckState = numero(mi) : mi = mi + 1
            chl46.CheckState = numero(mi) : mi = mi + 1
            chl47.CheckState = numero(mi) : mi = mi + 1
            chl48.CheckState = numero(mi) : mi = mi + 1
            chl49.CheckState = numero(mi) : mi = mi + 1
            chl50.CheckState = numero(mi) : mi = mi + 1
            chl51.CheckState = numero(mi) : mi = mi + 1
            chl52.CheckState = numero(mi) : mi = mi + 1
            chl53.CheckState = numero(mi) : mi = mi + 1
            chl54.CheckState = numero(mi) : mi = mi + 1
            chl55.CheckState = numero(mi) : mi = mi + 1
            chl56.CheckState = numero(mi) : mi = mi + 1
            chl57.CheckState = numero(mi) : mi = mi + 1
            chl58.CheckState = numero(mi) : mi = mi + 1
            chl59.CheckState = numero(mi) : mi = mi + 1
            chl60.CheckState = numero(mi) : mi = mi + 1
            chl61.CheckState = numero(mi) : mi = mi + 1
            chl62.CheckState = numero(mi) : mi = mi + 1
            chl63.CheckState = numero(mi) : mi = mi + 1
            chl50e.CheckState = numero(mi) : mi = mi + 1
            Chl51e.CheckState = numero(mi) : mi = mi + 1
            Chl63e.CheckState = numero(mi) : mi = mi + 1
        Catch ex As Exception
            ' Any failure, while reading or while assigning a value outside the CheckState range,
            ' falls back to Opt_default. Boxes assigned before the error keep their loaded state
            ' unless Opt_default reaches them.
            FileClose(F)
            Opt_default()
        End Try
    End Sub
End Class
