''' <summary>
''' Looks up a sales document in the ventas table and records or cancels a tax withholding on it,
''' with an optional hand-off to the RetIslr form for an ISLR withholding. The search button maps
''' the chosen operation to FCT, NDB or NCD and calls FindDoc. FindDoc fills the labels from the
''' first matching row. When that row already has a voucher number, it also fills the withholding
''' fields and enables cancel. Apply and cancel re-check the loaded labels and typed fields, write
''' one UPDATE keyed on the type, number, fpedid and date held in the labels, then reset the form
''' through clearTx. Enter keys move focus through the search fields and then through the
''' withholding fields.
''' </summary>
Public Class retener
    Private Sub retener_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing runs this hand-off only while the apply button's caption equals this exact
        ' string. RetIslr's ToolStripButton1 is clicked before any of its fields are set. Its
        ' btnprop is clicked after the type, date, number and serial are in place but before the
        ' retained total is copied.
        If btnaplic.Text = "Aplicar Retenciones" Then
            'Aplicacion de las Retenciones
            RetIslr.ToolStripButton1.PerformClick()
            RetIslr.cmbtipo.Text = Me.cmboperacion.Text
            RetIslr.datefecha1.Value = datefecha1.Value
            RetIslr.txtnro.Text = txtnum.Text
            RetIslr.txtserial.Text = txtserial.Text
            RetIslr.btnprop.PerformClick()
            RetIslr.txtretenido.Text = lblretenidoislr.Text
            ' ShowDialog is modal, so this form does not finish closing until RetIslr is
            ' dismissed.
            RetIslr.ShowDialog()
        End If
    End Sub

    Private Sub retener_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Label113.BackColor = MyColorDordaBex
        Me.Label13.BackColor = MyColorDordaBex

        ' These captions are built from the globals IDpais, IVApais and Mone, so they show
        ' whatever those hold when the form loads.
        Me.Label28.Text = IDpais.ToString + " Agente:"
        Me.Label17.Text = "Total " + IVApais.ToString + " a retener:"

        Me.Label16.Text = "Total Exento " + Mone.ToString
        Me.Label4.Text = "Total Base Imp. " + Mone.ToString
        Me.Label20.Text = "Total Documento " + Mone.ToString
        Me.Label24.Text = "Total " + IVApais.ToString + " " + Mone.ToString

        ' The operation list is rebuilt on every load. Its three entries must match the exact
        ' strings that Button4_Click, Button3_Click and FindDoc's message compare against or cut.
        Me.cmboperacion.Text = ""
        cmboperacion.Items.Clear()
        cmboperacion.Items.Add(("01 Factura"))
        cmboperacion.Items.Add(("02 Nota de Débito"))
        cmboperacion.Items.Add(("03 Nota de Crédito"))
        cmboperacion.Focus()
        clearTx()
        Me.Location = New Point(5, 7)
    End Sub

    Private Sub cmboperacion_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmboperacion.GotFocus
        ' This empties the system clipboard, not just this field, each time the combo gets focus.
        ' Anything the user copied elsewhere is lost.
        My.Computer.Clipboard.Clear()
    End Sub
    Private Sub cmboperacion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmboperacion.KeyPress

        ' Every key except Enter is discarded, so the combo's text can only change by picking a
        ' list entry. Enter then moves on to the document number.
        Select Case e.KeyChar
            Case Chr(13)
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = Chr(13) Then
            txtnum.Focus()
        End If
    End Sub

    ''' <summary>
    ''' clearTx resets the document labels and withholding fields. It does not touch txtnum or the
    ''' enabled state of gp4, btnaplic and btndel, so callers reset those themselves.
    ''' </summary>
    Sub clearTx()
        Me.lblfecha.Text = ""
        ' lblpedido goes back to "0" rather than empty. The value is converted to text, and the
        ' UPDATEs use it as the fpedid key.
        Me.lblpedido.Text = 0
        Me.lbldoc.Text = ""
        Me.lbltipo.Text = ""
        Me.lblctrl.Text = ""
        Me.lblidprovee.Text = ""
        Me.lblprovee.Text = ""
        Me.lblserial.Text = ""
        Me.lblbase.Text = ""
        Me.lbltotal1.Text = ""
        Me.lblex.Text = ""
        Me.lbliva.Text = ""

        ' Both the retention date and the application date default to the trimmed date shown on
        ' Main.
        Me.txtaplica.Text = Trim(Main.LblFecaja.Text)
        Me.date1.Text = Trim(Main.LblFecaja.Text)

        Me.txtserial.Text = ""
        Me.cmboperacion.Text = ""
        Me.txtctrl.Text = ""
        Me.txtmonto.Text = ""
    End Sub

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        ' Close raises FormClosing first, so the RetIslr hand-off can run before Dispose.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' ftipo is the stored type code and bfind the document number. bfecha is converted by
    ''' FechaFormatedYMD before it is compared with fdate. btipe 0 searches without the serial; any
    ''' other value also requires the serial to match.
    ''' </summary>
    Friend Sub FindDoc(ByVal ftipo As String, ByVal bfind As String, ByVal bserial As String, ByVal bfecha As String, ByVal btipe As Integer)
        Dim dbbusqueda As String = DBGlobal

        ' If the connection cannot be opened, the method returns silently and the form keeps its
        ' previous contents.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, dbbusqueda) = False Then
            Exit Sub
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        ' MyCommand, MyData and MyAdapter are shared objects, so parameters left from an earlier
        ' query are cleared before new ones are added.
        MyCommand.Parameters.Clear()

        If btipe = 0 Then
            '1. Si me escogen Buscar
            MyCommand.CommandText = ("select fpedid, fdate, fclienterif, fclienten, ftipo, fnumero, fnfact2, ftotal, fbase1, fbase2, fbase3, fexento, fiva1, fiva2, fiva3, ffctcontrol, fempty, fretiva, fretisrl, fnumret, fdatea from ventas where ftipo =@ftipo and fnumero = @fnumero and fdate=@fdate;")
        Else
            '1. Si me escogen Buscar
            MyCommand.CommandText = ("select fpedid, fdate, fclienterif, fclienten, ftipo, fnumero, fnfact2, ftotal, fbase1, fbase2, fbase3, fexento, fiva1, fiva2, fiva3, ffctcontrol, fempty, fretiva, fretisrl, fnumret, fdatea from ventas where ftipo =@ftipo and fnumero = @fnumero and fdate=@fdate and replace(ffctcontrol,' ','') =@serial;")
            ' Spaces are stripped from the stored control number but only trimmed from the typed
            ' serial. For example, a stored "00 123" matches a typed "00123", but a typed "00 123"
            ' does not.
            MyCommand.Parameters.AddWithValue("@serial", Trim(bserial))
        End If
        MyCommand.Parameters.AddWithValue("@ftipo", ftipo)
        MyCommand.Parameters.AddWithValue("@fnumero", bfind)
        MyCommand.Parameters.AddWithValue("@fdate", FechaFormatedYMD(bfecha))

        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()

            ' Only the first row is used if more than one matches.
            If MyData.Rows.Count > 0 Then
                Me.lblfecha.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("fdate").ToString)
                Me.lblpedido.Text = Val(MyData.Rows(0).Item("fpedid").ToString)
                Me.lbldoc.Text = MyData.Rows(0).Item("fnumero").ToString
                Me.lbltipo.Text = MyData.Rows(0).Item("ftipo").ToString
                Me.lblctrl.Text = MyData.Rows(0).Item("ffctcontrol").ToString
                Me.lblidprovee.Text = MyData.Rows(0).Item("fclienterif").ToString
                Me.lblprovee.Text = MyData.Rows(0).Item("fclienten").ToString
                Me.lblserial.Text = MyData.Rows(0).Item("ffctcontrol").ToString
                ' Minus signs are removed from each part before the three bases are added, so the
                ' labels show absolute amounts. For example, fbase1 "-100", fbase2 "50" and fbase3
                ' "0" give 150, formatted to DecTot decimals.
                Me.lblbase.Text = My_Formati(CDbl(Reemplazardecimales(Replace(MyData.Rows(0).Item("fbase1").ToString, "-", ""))) + CDbl(Reemplazardecimales(Replace(MyData.Rows(0).Item("fbase2").ToString, "-", ""))) + CDbl(Reemplazardecimales(Replace(MyData.Rows(0).Item("fbase3").ToString, "-", ""))), DecTot, 0)
                Me.lblex.Text = Reemplazardecimales(Replace(MyData.Rows(0).Item("fexento").ToString, "-", ""))

                Me.lbltotal1.Text = Reemplazardecimales(Replace(MyData.Rows(0).Item("ftotal").ToString, "-", ""))
                ' The displayed tax is the sum of fiva1 to fiva3, with signs removed the same way.
                ' The apply and cancel buttons use it as the upper bound for the withheld amount.
                Me.lbliva.Text = My_Formati(CDbl(Reemplazardecimales(Replace(MyData.Rows(0).Item("fiva1").ToString, "-", ""))) + CDbl(Reemplazardecimales(Replace(MyData.Rows(0).Item("fiva2").ToString, "-", ""))) + CDbl(Reemplazardecimales(Replace(MyData.Rows(0).Item("fiva3").ToString, "-", ""))), DecTot, 0)

                ' A non-empty fnumret marks a withholding already recorded. Its amount, its
                ' retention date (stored in fretisrl) and its application date are loaded, and
                ' cancel is enabled.
                If MyData.Rows(0).Item("fnumret").ToString <> "" Then
                    Me.txtctrl.Text = MyData.Rows(0).Item("fnumret").ToString
                    Me.txtmonto.Text = Reemplazardecimales(Replace(MyData.Rows(0).Item("fretiva").ToString, "-", ""))
                    Me.date1.Text = Trim(FechaFormatedCustomFromYMD(MyData.Rows(0).Item("fretisrl").ToString))
                    ' The application date is replaced only when fdatea formats to a non-empty
                    ' string; otherwise the default from clearTx stays.
                    If FechaFormatedCustomFromYMD(MyData.Rows(0).Item("fdatea").ToString) <> "" Then
                        Me.txtaplica.Text = Trim(FechaFormatedCustomFromYMD(MyData.Rows(0).Item("fdatea").ToString))
                    End If
                    btndel.Enabled = True
                Else
                    Me.txtctrl.Text = ""
                    Me.txtmonto.Text = ""
                    ' With no withholding recorded, both dates fall back to Main's date and cancel
                    ' stays disabled.
                    Me.date1.Text = Trim(Main.LblFecaja.Text)
                    Me.txtaplica.Text = Trim(Main.LblFecaja.Text)
                    btndel.Enabled = False
                End If

                Me.gp4.Enabled = True
                Me.btnaplic.Enabled = True
                Me.date1.Focus()
            Else
                Me.lblfecha.Text = ""
                Me.lblpedido.Text = 0
                Me.lbldoc.Text = ""
                Me.lbltipo.Text = ""
                Me.lblctrl.Text = ""
                Me.lblidprovee.Text = ""
                Me.lblprovee.Text = ""
                Me.lblserial.Text = ""
                Me.lblbase.Text = ""
                Me.lbltotal1.Text = ""
                Me.lblex.Text = ""
                Me.lbliva.Text = ""
                Me.gp4.Enabled = False
                ' Mid from position 4 drops the numeric prefix. "02 Nota de Débito" is shown as
                ' "Nota de Débito".
                MsgBox("¡" + Mid(cmboperacion.Text, 4) + " (" + txtnum.Text + ") No  Encontrada!", MsgBoxStyle.Exclamation, "Buscar documentos")
            End If

            ' The connection is closed on both paths. An exception leaves the form as it was and
            ' shows the error message.
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Buscar documentos")
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnaplic.Click
        ' lbltotal1 is empty after clearTx or a failed search, so apply does nothing until a
        ' document has been loaded.
        If IsNumeric(Me.lbltotal1.Text) Then
        Else
            Exit Sub

        End If

        If Me.txtctrl.Text = "" Then
            MsgBox("¡Falta el Numero de comprobante de Retención!", MsgBoxStyle.Exclamation, "Datos incompletos")
            Me.txtctrl.Focus()
            Exit Sub
        End If

        If IsNumeric(Me.txtmonto.Text) Then
        Else
            Me.txtmonto.Focus()
            Exit Sub
        End If

        If IsNumeric(Me.lbliva.Text) Then
        Else
            Exit Sub
        End If

        ' A document whose summed tax is zero or less cannot take a withholding.
        If CDbl(Me.lbliva.Text) <= 0 Then
            MsgBox("¡Este documento no posee " + IVApais.ToString + "!", MsgBoxStyle.Information, "Datos incorrectos")
            Exit Sub
        End If

        ' The amount may equal the tax but not exceed it. With a tax of 160, 160 is accepted and
        ' 160.01 is rejected.
        If CDbl(Me.txtmonto.Text) > CDbl(Me.lbliva.Text) Then
            MsgBox("¡No puede Retener un monto mayor al impuesto del documento!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            Me.txtmonto.Focus()
            Exit Sub
        End If

        Dim MiFE As DateTime = EformatTime(Main.LblFecaja.Text)
        Dim MiFR As DateTime = EformatTime(Me.txtaplica.Text)
        Dim MiFP As DateTime = EformatTime(Me.date1.Text)

        ' Neither the retention date nor the application date may be later than Main's date.
        If EformatTime(Me.date1.Text) > MiFE Then
            MsgBox("¡La fecha seleccionada es mayor a la fecha actual!", MsgBoxStyle.Exclamation, "Retenciones")
            Me.date1.Focus()
            Exit Sub
        End If

        If MiFR > MiFE Then
            MsgBox("¡La fecha de Registro es mayor a la fecha actual!", MsgBoxStyle.Exclamation, "Retenciones")
            Me.txtaplica.Focus()
            Exit Sub
        End If

        If MiFR > MiFE Then
            MsgBox("¡No puede Registrar una Retención con fecha de Aplicación superior a la fecha actual!", MsgBoxStyle.Exclamation, "Fecha de Registro: " + Me.txtaplica.Text + " -  Fecha de Hoy: " + Main.LblFecaja.Text)
            Me.txtaplica.Focus()
            Exit Sub
        End If

        Dim p As String = ""
        ' Credit notes store the withheld amount as a negative number, so an entry of 25 is
        ' written as -25.
        If Me.cmboperacion.Text = "03 Nota de Crédito" Then
            p = "-"
        End If
        ' CStr follows the current culture, so a comma decimal is turned into a dot for the SQL
        ' literal; for example, "12,5" becomes 12.5. Every text value goes through SqlLiteral and
        ' is placed inside single quotes.
        If CrearVarios("UPDATE VENTAS set fretiva=" + p + Replace(CStr(CDbl(Me.txtmonto.Text)), ",", ".") + ",fretisrl='" + SqlLiteral(FechaFormatedYMD(Me.date1.Text)) + "',fnumret='" + SqlLiteral(Me.txtctrl.Text) + "',fdatea='" + SqlLiteral(FechaFormatedYMD(Me.txtaplica.Text)) + "' where ftipo='" + SqlLiteral(lbltipo.Text) + "' and fnumero ='" + SqlLiteral(lbldoc.Text) + "' and fpedid='" + SqlLiteral(lblpedido.Text) + "' and fdate='" + SqlLiteral(FechaFormatedYMD(Me.lblfecha.Text)) + "';", 0) = True Then
            MsgBox("¡Retención Aplicada Satisfactoriamente!", MsgBoxStyle.Information, "Retención Aplicada")
            ' MsgBox's Yes/No result is converted to Short and compared with vbYes.
            Dim cc As Short = CShort(MsgBox("¿Desea registrar una retención de ISLR tambien?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aplicar tambien en ISLR"))
            If cc = vbYes Then
                ' This path prepares RetIslr with NewRetenISLR and passes the stored type code
                ' from lbltipo. The close path instead passes the combo's text. The dialog is
                ' modal, so the reset below waits for it.
                RetIslr.NewRetenISLR()
                RetIslr.txtnro.Text = Me.txtnum.Text
                RetIslr.datefecha1.Value = Me.datefecha1.Value
                RetIslr.cmbtipo.Text = Me.lbltipo.Text
                RetIslr.ShowDialog()
            End If
            clearTx()
            Me.txtnum.Text = ""
            Me.gp4.Enabled = False
            Me.btnaplic.Enabled = False
            cmboperacion.Focus()

        Else
            MsgBox("¡Imposible Aplicar Retención!", MsgBoxStyle.Exclamation, "Retención No Aplicada")
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        If Me.cmboperacion.Text = "" Then
            MsgBox("¡Seleccione el tipo de documento!", MsgBoxStyle.Exclamation, "datos incompletos")
            Me.cmboperacion.Focus()
            Exit Sub
        End If
        If Me.txtnum.Text = "" Then
            MsgBox("¡Escriba el Número de Documento!", MsgBoxStyle.Exclamation, "datos incompletos")
            Me.txtnum.Focus()
            Exit Sub
        Else
            ' Apostrophes are removed and the result is written back, so the number shown is the
            ' one searched.
            txtnum.Text = Trim(Replace(txtnum.Text, "'", ""))

            If Me.cmboperacion.Text = "01 Factura" Then
                ' Every search passes 1, so the serial always takes part. An empty serial only
                ' matches rows whose control number is blank after spaces are removed.
                FindDoc("FCT", Me.txtnum.Text, Me.txtserial.Text, Me.datefecha1.Text, 1) '2. Si me escogen Buscar Factura
            ElseIf Me.cmboperacion.Text = "02 Nota de Débito" Then
                FindDoc("NDB", Me.txtnum.Text, Me.txtserial.Text, Me.datefecha1.Text, 1)  '2. Si me escogen Buscar Nota de Debito
            ElseIf Me.cmboperacion.Text = "03 Nota de Crédito" Then
                FindDoc("NCD", Me.txtnum.Text, Me.txtserial.Text, Me.datefecha1.Text, 1)  '2. Si me escogen Buscar Nota de Credito
            Else
            End If
        End If
    End Sub

    Private Sub date1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles date1.KeyPress
        If e.KeyChar = Chr(13) Then
            Me.txtctrl.Focus()
        End If
    End Sub

    Private Sub Txtctrl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtctrl.KeyPress
        If e.KeyChar = Chr(13) Then
            Me.txtmonto.Focus()
        End If
    End Sub

    Private Sub Txtmonto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmonto.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            ' Either decimal key is replaced by the character whose code Cambiadecimales returns,
            ' before the filter below checks it.
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If

        Select Case e.KeyChar
            ' Only digits, backspace, Enter and the two separators pass. Several separators can
            ' still be typed, which the IsNumeric check on Enter catches.
            Case "0" To "9", Chr(Keys.Back), Chr(Keys.Enter), ",", "."

            Case Else
                e.KeyChar = ""
        End Select

        If e.KeyChar = Chr(13) Then
            If Not IsNumeric(Me.txtmonto.Text) Then
                ' A non-numeric amount becomes 0 when Enter is pressed, and focus stays on the
                ' field.
                Me.txtmonto.Text = 0
                Exit Sub
            End If

            Me.txtaplica.Focus()
        End If
    End Sub

    Private Sub NuevaCompraToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevaCompraToolStripMenuItem.Click

        clearTx()
        Me.txtnum.Text = ""
        Me.gp4.Enabled = False
        cmboperacion.Focus()
        btnaplic.Enabled = False
        btndel.Enabled = False
    End Sub

    Private Sub Txtnum_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnum.KeyPress
        If e.KeyChar = Chr(13) Then
            Me.datefecha1.Focus()
        End If
    End Sub

    Private Sub Txtserial_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtserial.KeyPress
        If e.KeyChar = Chr(13) Then
            Me.Button4.PerformClick()
        End If
    End Sub

    Private Sub date1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles date1.ValueChanged
        ' Only the months are compared, not the years. While the application date is in the same
        ' month number as the retention date, it follows every change to the retention date. For
        ' example, moving the retention date within month 3 copies it, while moving it to month 4
        ' leaves the application date alone.
        If txtaplica.Value.Month = date1.Value.Month Then
            txtaplica.Text = date1.Text
        End If
    End Sub

    ''' <summary>
    ''' Cancel repeats the apply checks on the loaded amount and dates before it clears the
    ''' withholding.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btndel.Click
        If IsNumeric(Me.lbltotal1.Text) Then
        Else
            Exit Sub

        End If

        If Me.txtctrl.Text = "" Then
            MsgBox("¡Falta el Numero de comprobante de Retención!", MsgBoxStyle.Exclamation, "Datos incompletos")
            Me.txtctrl.Focus()
            Exit Sub
        End If

        If IsNumeric(Me.txtmonto.Text) Then
        Else
            Me.txtmonto.Focus()
            Exit Sub
        End If

        If IsNumeric(Me.lbliva.Text) Then
        Else
            Exit Sub
        End If

        If CDbl(Me.lbliva.Text) <= 0 Then
            MsgBox("¡Este documento no posee " + IVApais.ToString + "!", MsgBoxStyle.Information, "Datos incorrectos")
            Exit Sub
        End If

        If CDbl(Me.txtmonto.Text) > CDbl(Me.lbliva.Text) Then
            MsgBox("¡No puede Retener un monto mayor al impuesto del documento!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            Me.txtmonto.Focus()
            Exit Sub
        End If

        Dim MiFE As DateTime = EformatTime(Main.LblFecaja.Text)
        Dim MiFR As DateTime = EformatTime(Me.txtaplica.Text)
        Dim MiFP As DateTime = EformatTime(Me.date1.Text)

        If EformatTime(Me.date1.Text) > MiFE Then
            MsgBox("¡La fecha seleccionada es mayor a la fecha actual!", MsgBoxStyle.Exclamation, "Retenciones")
            Me.date1.Focus()
            Exit Sub
        End If

        If MiFR > MiFE Then
            MsgBox("¡La fecha de Registro es mayor a la fecha actual!", MsgBoxStyle.Exclamation, "Retenciones")
            Me.txtaplica.Focus()
            Exit Sub
        End If

        If MiFR > MiFE Then
            MsgBox("¡No puede Registrar una Retención con fecha de Aplicación superior a la fecha actual!", MsgBoxStyle.Exclamation, "Fecha de Registro: " + Me.txtaplica.Text + " -  Fecha de Hoy: " + Main.LblFecaja.Text)
            Me.txtaplica.Focus()
            Exit Sub
        End If

        ' The months are compared together with their years.
        If MiFR.Year * 12 + MiFR.Month < MiFP.Year * 12 + MiFP.Month Then
            MsgBox("¡El Mes (Fecha)de Aplicación de esta Retención es menor a la fecha del Comprobante!", MsgBoxStyle.Exclamation, "Fecha de Registro: " + CStr(Me.txtaplica.Value) + " Fecha de Retención: " + Me.date1.Text)
            Exit Sub
        End If

        ' When the application month is later than the retention month, the application date is
        ' moved back to the first day of its own month. EF_fechas picks month-first or day-first
        ' text; for month 5 this gives "05/01/YYYY" or "01/05/YYYY".
        If MiFR.Month > MiFP.Month Then
            Dim nfr As String = ""
            If EF_fechas(Me.txtaplica.Text) Then
                nfr = Format(MiFR.Month, "00") + "/01/" + CStr(MiFR.Year)
            Else
                nfr = "01/" + Format(MiFR.Month, "00") + "/" + CStr(MiFR.Year)
            End If

            Me.txtaplica.Text = nfr
        End If

        ' Cancelling resets the amount to 0, both dates to '1999-01-01' and fnumret to ''. The
        ' row is matched on type, number, fpedid and date. With fnumret
        ' empty, a later search no longer offers cancel.
        If CrearVarios("UPDATE VENTAS set fretiva = 0, fretisrl='1999-01-01', fnumret ='', fdatea='1999-01-01'  where Ftipo ='" + SqlLiteral(lbltipo.Text) + "' and fnumero = '" + SqlLiteral(lbldoc.Text) + "' and fpedid='" + SqlLiteral(lblpedido.Text) + "' and fdate='" + SqlLiteral(FechaFormatedYMD(Me.lblfecha.Text)) + "'; ", 0) = True Then
            MsgBox("¡Retención Eliminada Satisfactoriamente!", MsgBoxStyle.Information, "Retención Aplicada")
            ' After a successful cancel the form is cleared, so a new search is needed before
            ' another action.
            clearTx()
            Me.txtnum.Text = ""
            Me.gp4.Enabled = False
            Me.btndel.Enabled = False
            cmboperacion.Focus()
        Else
            MsgBox("¡Imposible Aplicar Retención!", MsgBoxStyle.Exclamation, "Retención No Aplicada")
        End If
    End Sub

    ''' <summary>
    ''' MySqlHelper.EscapeString escapes quote and backslash characters, and Nothing is turned into
    ''' an empty string first. The result is meant to go between single quotes in the concatenated
    ''' UPDATE statements above.
    ''' </summary>
    Private Shared Function SqlLiteral(ByVal value As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(value, ""))
    End Function

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Help is requested under the key "retener".
        Showhelp1("retener", "")
    End Sub

    Private Sub Txtaplica_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtaplica.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Enter only moves focus to the apply button when a document is loaded and the button
            ' is enabled.
            If btnaplic.Enabled = True Then
                btnaplic.Focus()
            End If
        End If
    End Sub

    Private Sub datefecha1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles datefecha1.KeyPress
        If e.KeyChar = Chr(13) Then
            ' When the serial box is disabled, Enter on the date runs the search directly.
            If txtserial.Enabled = True Then
                txtserial.Focus()
            Else
                Button4.PerformClick()
            End If
        End If
    End Sub

    Private Sub cmboperacion_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmboperacion.SelectedIndexChanged

    End Sub
End Class
