Imports MySql.Data.MySqlClient
''' <summary>
''' Correction dialog whose Label3 text picks the mode: "Ventas" edits a VENTAS row and its
''' docventas date, "Compras" edits an lbcompras row, and any other text writes a number back into
''' the Libros summary grid. After a successful change, each path clicks Libros.btnshow so the book
''' on screen reloads.
''' </summary>
Public Class Corregir
    ''' <summary>
    ''' Closes the dialog without saving anything.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Asks for confirmation first, then runs the branch for the current mode. Nothing is written
    ''' if the user answers No.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim answer As Short = MsgBox("¿Seguro que desea Ejecutar esta Corrección?", MsgBoxStyle.Question + vbYesNo, "Corregir Datos")
        If answer = vbNo Then
            Exit Sub
        End If
        If Me.Label3.Text = "Ventas" Then
            ' HrespA is cleared before Seguro runs so that a True left over from an earlier call
            ' cannot let this change through. The update goes ahead only if HrespA is True after
            ' Seguro(71, "") returns.
            HrespA = False
            Seguro(71, "")
            If HrespA = True Then

                Dim CondiDia As DateTime
                ' Both dates go through EformatTime before CDate, so the typed issue date and the
                ' date in Main.LblFecaja are compared as real dates, not as text.
                Dim FeH As DateTime = CDate(EformatTime(txtemite.Text))
                CondiDia = CDate(FeH)
                Dim CondiDia2 As DateTime = CDate(EformatTime(Main.LblFecaja.Text))
                ' An issue date later than the date in Main.LblFecaja is refused, and no table is
                ' touched.
                If CondiDia > CondiDia2 Then
                    MsgBox("¡No puede Colocar una Fecha superior a la Fecha de Hoy " & Main.LblFecaja.Text & "!", MsgBoxStyle.Exclamation + vbOKOnly, "Fecha a Cambiar: " & txtemite.Value & " Fecha de Hoy: " & (Main.LblFecaja.Text))
                    Exit Sub
                End If

                ' Label13 text picks the document kind: credit notes match Ftipo 'NCD', debit
                ' notes match 'NDB', and anything else is treated as an invoice 'FCT'. Only the
                ' two note kinds also write fnafec from txtna.
                If Label13.Text = "Nota de Credito #" Then
                    ' Free-text fields pass through MySqlHelper.EscapeString, and the date is
                    ' reformatted by FechaFormatedYMD before it goes into the statement.
                    If CrearVarios("UPDATE VENTAS set fdate='" & FechaFormatedYMD(txtemite.Text) & "', fnumero ='" & MySqlHelper.EscapeString(Trim(txtnumfac.Text)) _
                                   & "', fnfact2 ='" & MySqlHelper.EscapeString(Trim(txtcontrol.Text)) & "', fnafec ='" & MySqlHelper.EscapeString(txtna.Text) _
                                   & "',fempty='" & MySqlHelper.EscapeString(Trim(TxtRepZ.Text)) & "' where Ftipo ='NCD' and fpedid = '" & lblpedido.Text & "'; ", 0) = True Then


                        ' The docventas row is found by order id plus the byte code that
                        ' DevTipoDocumentoSoloPagosByte gives for the same kind, and its
                        ' dv_dateseals is set to the new issue date. The success message appears
                        ' whatever this second update returns.
                        Dim tipodenota As Byte = DevTipoDocumentoSoloPagosByte("NCD")
                        If CrearVarios("UPDATE docventas set dv_dateseals='" & FechaFormatedYMD(txtemite.Text) & "' where dv_idpedido=" & lblpedido.Text & " and dv_freenow=" & tipodenota, 0) = True Then
                        End If
                        MsgBox("¡Cambios Realizados Satisfactoriamente!", MsgBoxStyle.Information + vbOKOnly, "Corregir Libro de Ventas")
                        ' Reloads the sales book so the corrected row shows.
                        Libros.btnshow.PerformClick()
                    Else

                        MsgBox("¡Imposible Aplicar Cambios!", MsgBoxStyle.Exclamation + vbOKOnly, "Corregir Libro de Ventas")
                    End If
                ElseIf Label13.Text = "Nota de Debito #" Then
                    If CrearVarios("UPDATE VENTAS set fdate='" & FechaFormatedYMD(txtemite.Text) & "', fnumero ='" & MySqlHelper.EscapeString(Trim(txtnumfac.Text)) & "', fnfact2 ='" & MySqlHelper.EscapeString(Trim(txtcontrol.Text)) & "', fnafec ='" & MySqlHelper.EscapeString(txtna.Text) & "',fempty='" & MySqlHelper.EscapeString(Trim(TxtRepZ.Text)) & "' where Ftipo ='NDB' and fpedid = '" & lblpedido.Text & "'; ", 0) = True Then
                        MsgBox("¡Cambios Realizados Satisfactoriamente!", MsgBoxStyle.Information + vbOKOnly, "Corregir Libro de Ventas")
                        ' In this branch the book reloads before the docventas date update below
                        ' runs.
                        Libros.btnshow.PerformClick()
                        Dim NDTipoByte As Byte = DevTipoDocumentoSoloPagosByte("NDB")
                        If CrearVarios("UPDATE docventas set dv_dateseals='" & FechaFormatedYMD(txtemite.Text) & "' where dv_idpedido=" & lblpedido.Text & " and dv_freenow=" & NDTipoByte, 0) = True Then

                        End If
                    Else
                        MsgBox("¡Imposible Aplicar Cambios!", MsgBoxStyle.Exclamation + vbOKOnly, "Corregir Libro de Ventas")
                    End If
                Else
                    ' Invoices update the same VENTAS columns as the notes, except fnafec.
                    If CrearVarios("UPDATE VENTAS set fdate='" & FechaFormatedYMD(txtemite.Text) & "', fnumero ='" & MySqlHelper.EscapeString(Trim(txtnumfac.Text)) & "', fnfact2 ='" & MySqlHelper.EscapeString(Trim(txtcontrol.Text)) & "',fempty='" & MySqlHelper.EscapeString(Trim(TxtRepZ.Text)) & "' where Ftipo ='FCT' and fpedid = '" & lblpedido.Text & "'; ", 0) = True Then
                        MsgBox("¡Cambios Realizados Satisfactoriamente!", MsgBoxStyle.Information + vbOKOnly, "Corregir Libro de Ventas")

                        Dim FacTipoByte As Byte = DevTipoDocumentoSoloPagosByte("FCT")
                        If CrearVarios("UPDATE docventas set dv_dateseals='" & FechaFormatedYMD(txtemite.Text) & "' where dv_idpedido=" & lblpedido.Text & " and dv_freenow=" & FacTipoByte, 0) = True Then

                        End If

                        Libros.btnshow.PerformClick()
                    Else
                        MsgBox("¡Imposible Aplicar Cambios!", MsgBoxStyle.Exclamation + vbOKOnly, "Corregir Libro de Ventas")
                    End If

                End If


            End If


        ElseIf Me.Label3.Text = "Compras" Then
            HrespA = False
            Seguro(71, "")
            If HrespA = True Then
                ' In purchase mode the issue date and the application date are edited separately.
                Dim fec As Date = CDate(EformatTime(txtemite.Text))
                Dim fem As Date = CDate(EformatTime(txtaplica.Text))
                ' Year*12+Month turns each date into a single month count, so months compare
                ' correctly across years. For example, December of year Y gives Y*12+12, which is
                ' exactly one less than January of Y+1, (Y+1)*12+1. An application month earlier
                ' than the issue month warns the user, who may still allow it.
                If fem.Year * 12 + fem.Month < fec.Year * 12 + fec.Month Then
                    MsgBox("¡El Mes (Fecha)de Aplicación de esta compra es menor al mes(Periodo) en curso!", MsgBoxStyle.Exclamation + vbOKOnly, "Fecha de Registro: " & txtaplica.Value & " Fecha de Hoy: " & (Main.LblFecaja.Text))
                    Dim answer2 As Short = MsgBox("Fecha de Emisión: " & txtemite.Value & ", Fecha de Aplicación: " & txtaplica.Value & vbCrLf & "¿Desea Permitir este Cambio? ", MsgBoxStyle.Question + vbYesNo, "Fecha de Aplicación distinta a Emisión")
                    ' Choosing No puts the cursor back on the application date and cancels the
                    ' update.
                    If answer2 = vbNo Then
                        Me.txtaplica.Focus()
                        Exit Sub
                    End If

                ElseIf fem.Year * 12 + fem.Month > fec.Year * 12 + fec.Month Then
                    ' An application month later than the issue month is moved to the first day of
                    ' that month.
                    Dim fecgua As String
                    ' EF_fechas decides the text layout. When it returns True the date is written
                    ' month first (MM/01/YYYY); otherwise it is written day first (01/MM/YYYY).
                    If EF_fechas(txtaplica.Text) = True Then
                        fecgua = Format(fem.Month, "00") & "/01/" & fem.Year
                    Else
                        fecgua = "01/" & Format(fem.Month, "00") & "/" & fem.Year
                    End If

                    ' The field is rewritten before the update so that FechaFormatedYMD below
                    ' reads the adjusted first-of-month date.
                    txtaplica.Text = fecgua
                End If
                If Label13.Text = "Nota de Credito #" Then
                    ' Credit notes are rows with lbtipo '1' and store their number in lbnnc, plus
                    ' the affected document from txtna in lbnafec.
                    If CrearVarios("UPDATE lbcompras SET lbfechaa='" & FechaFormatedYMD(txtaplica.Text) & "', lbfecha='" & FechaFormatedYMD(txtemite.Text) & "', lbnnc = '" & MySqlHelper.EscapeString(txtnumfac.Text) & "', lbctrl ='" & MySqlHelper.EscapeString(Trim(txtcontrol.Text)) & "', lbnafec ='" & MySqlHelper.EscapeString(txtna.Text) & "' where lbtipo ='" & "1" & "' and lbref = '" & lblpedido.Text & "'; ", 0) = True Then
                        MsgBox("¡Cambios Realizados Satisfactoriamente!", MsgBoxStyle.Information + vbOKOnly, "Corregir Libro de Ventas")
                        Libros.btnshow.PerformClick()
                    Else

                        MsgBox("¡Imposible Aplicar Cambios!", MsgBoxStyle.Exclamation + vbOKOnly, "Corregir Libro de Compras")
                    End If

                Else
                    ' Other purchases are rows with lbtipo '0' and store their number in lbnfac.
                    If CrearVarios("UPDATE lbcompras SET lbfechaa='" & FechaFormatedYMD(txtaplica.Text) & "', lbfecha='" & FechaFormatedYMD(txtemite.Text) & "', lbnfac = '" & MySqlHelper.EscapeString(txtnumfac.Text) & "', lbctrl ='" & MySqlHelper.EscapeString(Trim(txtcontrol.Text)) & "' where lbtipo ='" & "0" & "' and lbref = '" & lblpedido.Text & "'; ", 0) = True Then
                        MsgBox("¡Cambios Realizados Satisfactoriamente!", MsgBoxStyle.Information + vbOKOnly, "Corregir Libro de Ventas")
                        Libros.btnshow.PerformClick()
                    Else

                        MsgBox("¡Imposible Aplicar Cambios!", MsgBoxStyle.Exclamation + vbOKOnly, "Corregir Libro de Compras")
                    End If
                End If
            End If

        Else


            ' Summary mode: a value that is not numeric is reset to 0 and focus goes back to the
            ' field, with nothing written.
            If IsNumeric(txtnumfac.Text) = False Then
                txtnumfac.Text = 0
                txtnumfac.Focus()
            Else

                ' The target cell is addressed first by lblpedido.Tag and then by lblpedido.Text.
                ' Val yields 0 for text that is not numeric, so such text points at index 0.
                Libros.dbresumen(CInt(Val(lblpedido.Tag)), CInt(Val(lblpedido.Text))).Value = CDbl(txtnumfac.Text)
                Dim fema As DateTime = CDate(EformatTime(txtemite.Value))
                Dim fecagua As String = Format(fema.Month, "00") & "/" & fema.Year
                Libros.btnshow.PerformClick()
            End If


        End If

    End Sub

    ''' <summary>
    ''' Key filtering applies only in summary mode. Period or comma is first passed through
    ''' Cambiadecimales. After that only digits, Backspace, Enter, comma and period are kept; any
    ''' other key is replaced with ChrW(0) so it is not typed.
    ''' </summary>
    Private Sub Txtnumfac_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnumfac.KeyPress
        If Me.Label3.Text = "Resumen" Then
            Dim numeros As Boolean

            If e.KeyChar = "."c Or e.KeyChar = ","c Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            numeros = e.KeyChar >= ChrW(48) AndAlso e.KeyChar <= ChrW(57) OrElse e.KeyChar = ChrW(Keys.Back) OrElse e.KeyChar = ChrW(Keys.Enter) OrElse e.KeyChar = "," OrElse e.KeyChar = "."
            If Not numeros Then e.KeyChar = ChrW(0)
        End If
    End Sub

    ''' <summary>
    ''' Same key filter as the number field, applied to TxtRepZ in summary mode.
    ''' </summary>
    Private Sub TxtRepZ_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtRepZ.KeyPress
        If Me.Label3.Text = "Resumen" Then
            Dim numeros As Boolean

            If e.KeyChar = "."c Or e.KeyChar = ","c Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            numeros = e.KeyChar >= ChrW(48) AndAlso e.KeyChar <= ChrW(57) OrElse e.KeyChar = ChrW(Keys.Back) OrElse e.KeyChar = ChrW(Keys.Enter) OrElse e.KeyChar = "," OrElse e.KeyChar = "."
            If Not numeros Then e.KeyChar = ChrW(0)
        End If
    End Sub

    ''' <summary>
    ''' In sales mode the application date always follows the issue date, so the two cannot differ.
    ''' </summary>
    Private Sub Txtemite_ValueChanged(sender As Object, e As EventArgs) Handles txtemite.ValueChanged
        If Me.Label3.Text = "Ventas" Then
            txtaplica.Text = txtemite.Text
        End If

    End Sub

    Private Sub Corregir_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
