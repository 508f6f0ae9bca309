Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Partial Public Class Accmore
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs one preparation per click. It reads the mode text in lblqueencontre, checks txtfilt1
    ''' and, for some modes, txtfilt2, then calls a single helper whose returned count decides the
    ''' outcome. A count above zero shows a success message and hands control to the apply button. A
    ''' count of zero or less shows a failure message and ends with "Falló". The modes form one
    ''' If/ElseIf chain, so at most one helper runs per click.
    ''' </summary>
    Private Sub Tlcheck_Click(sender As Object, e As EventArgs) Handles tlcheck.Click
        ' With an empty grid nothing is validated or prepared, and lblresultado and both buttons
        ' stay as they were.
        If dbchargue.RowCount = 0 Then Exit Sub

        ' This local flag is False at the start of every click, so a success from an earlier click
        ' never carries over. Only the success arm of a branch sets it, and the block after the
        ' chain reads it to choose between enabling apply and writing "Falló".
        Dim concambios As Boolean = False

        ' The mode comes from the exact text of lblqueencontre, compared case-sensitively. Each
        ' branch label must match the text set on that label character for character, as spelled
        ' here, or the click falls through to "Falló".
        If lblqueencontre.Text = "Reemplazar" Then
            ' Single and double quotes are stripped from the replacement text before the empty
            ' check. A replacement made only of quotes therefore ends up empty and is rejected.
            ' The search text in txtfilt1 is passed on as typed.
            txtfilt2.Text = Replace(Replace(txtfilt2.Text, "'", ""), Chr(34), "")

            ' The search text is checked after txtfilt2 has already been rewritten. The
            ' quote-stripped replacement therefore stays visible in the box even when this check
            ' ends the handler.
            If txtfilt1.Text = "" Then
                MsgBox("¡Debe definir la palabra a buscar!", MsgBoxStyle.Exclamation, "Falta la palabra a Buscar")
                Exit Sub
            End If
            ' Because quotes were removed first, a replacement typed as just two quote characters
            ' is stopped here with the same message as an empty box.
            If txtfilt2.Text = "" Then
                MsgBox("¡Debe definir la palabra a reemplazar!", MsgBoxStyle.Exclamation, "Falta la palabra a Reemplazar")
                Exit Sub
            End If

            ' The helper returns the number of replacements made, and zero means the search text
            ' was not found in any row.
            Dim reempl = Reemplazalos(txtfilt1.Text, txtfilt2.Text)

            ' Both arms show a message, but only the positive arm sets concambios. For example, a
            ' count of 3 shows "(3)" and prepares the apply step, while a count of 0 ends in
            ' "Falló" below.
            If reempl > 0 Then
                concambios = True
                MsgBox("¡Se realizaron  (" & reempl & ") reemplazos!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                ' The message quotes txtfilt1 exactly as typed, because only txtfilt2 had its
                ' quotes removed.
                MsgBox("¡No se encontró la palabra (" & txtfilt1.Text & ")!", MsgBoxStyle.Exclamation, "¡No se encontraron coincidencias!")

            End If
        ElseIf lblqueencontre.Text = "Descuento PP" Then
            ' IsNumeric runs first so the CDbl calls that follow do not throw on text input. The
            ' value is converted again at each use rather than being stored.
            If Not IsNumeric(txtfilt1.Text) Then
                ' IsNumeric treats an empty box as non-numeric, so a blank percentage stops here
                ' with the same message as letters such as "abc".
                MsgBox("¡Debe definir un porcentaje (%) Válido!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' Discount, commission and direct or indirect cost percentages must lie between 0 and
            ' 99 inclusive. For example, 0 and 99 pass, while 99.5 and -1 are refused.
            If CDbl(txtfilt1.Text) < 0 Then
                ' The lower and upper bounds are checked separately so that each gets its own
                ' message. A value of -0.5 stops here.
                MsgBox("¡El porcentaje no puede ser menor a cero!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' The comparison is strictly greater than 99, so 99 itself passes and 99.01 is
            ' refused.
            If CDbl(txtfilt1.Text) > 99 Then
                MsgBox("¡El porcentaje no puede ser mayor a 99 %!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' The text is converted again for the call. The value checked and the value passed
            ' therefore come from the same text and cannot disagree.
            Dim recomisonado = Descuentalos(CDbl(txtfilt1.Text))
            ' A count of zero gives the generic failure message here, and lblresultado then
            ' becomes "Falló" after the chain.
            If recomisonado > 0 Then
                concambios = True
                MsgBox("¡Se realizaron  (" & recomisonado & ") Descuentos!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Comisiones PP" Then
            ' The commission percentage goes through the same three checks as the discount branch,
            ' in the same order: numeric, not below 0, not above 99.
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un porcentaje de Comisión (%) Válido!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            If CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El porcentaje no puede ser menor a cero!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' For example, 100 is refused here, while 15.5 passes on to Comisionalos.
            If CDbl(txtfilt1.Text) > 99 Then
                MsgBox("¡El porcentaje no puede ser mayor a 99 %!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' Comisionalos receives the percentage as a Double. Its returned count decides
            ' success, just as in the discount branch.
            Dim recomisonado = Comisionalos(CDbl(txtfilt1.Text))
            If recomisonado > 0 Then
                concambios = True
                MsgBox("¡Se asignaron  (" & recomisonado & ") Comisiones!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If

        ElseIf lblqueencontre.Text = "Impuestos I1" Then
            ' The tax branches map their labels to DevTaxNameSTR indexes: I1 to 1, I2 to 2, I3 to
            ' 3, EX to 0 and PP to 5. These branches take no input from the text boxes.
            Dim recomisonado = Impuestalos(ModMain.DevTaxNameSTR(1))
            ' Trace for "Impuestos I1": the value returned by ModMain.DevTaxNameSTR(1) goes to
            ' Impuestalos. A positive count sets concambios and shows the "Impuestos" success
            ' message.
            If recomisonado > 0 Then
                concambios = True
                MsgBox("¡Se asignaron  (" & recomisonado & ") Impuestos!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Impuestos I2" Then
            ' This follows the same flow as I1. Only the index passed to DevTaxNameSTR changes,
            ' here to 2.
            Dim recomisonado = Impuestalos(ModMain.DevTaxNameSTR(2))
            If recomisonado > 0 Then
                concambios = True
                MsgBox("¡Se asignaron  (" & recomisonado & ") Impuestos!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Impuestos I3" Then
            ' For I3 the index is 3, so the first three tax labels keep their number as the index.
            Dim recomisonado = Impuestalos(ModMain.DevTaxNameSTR(3))
            If recomisonado > 0 Then
                concambios = True
                MsgBox("¡Se asignaron  (" & recomisonado & ") Impuestos!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Impuestos EX" Then
            ' EX uses index 0, so the index order does not follow the order of the labels in this
            ' chain.
            Dim recomisonado = Impuestalos(ModMain.DevTaxNameSTR(0))
            If recomisonado > 0 Then
                concambios = True
                MsgBox("¡Se asignaron  (" & recomisonado & ") Impuestos!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Impuestos PP" Then
            ' PP uses index 5. Index 4 is not passed to DevTaxNameSTR by any branch of this
            ' handler.
            Dim recomisonado = Impuestalos(ModMain.DevTaxNameSTR(5))
            If recomisonado > 0 Then
                concambios = True
                MsgBox("¡Se asignaron  (" & recomisonado & ") Impuestos!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Costo Directo" Then
            ' The direct cost percentage reuses the 0 to 99 range of the discount and commission
            ' branches. For example, 12.5 passes all three checks.
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un porcentaje (%) Válido!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            If CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El porcentaje no puede ser menor a cero!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            If CDbl(txtfilt1.Text) > 99 Then
                MsgBox("¡El porcentaje no puede ser mayor a 99 %!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' The second argument of Directalos selects the cost kind: 0 for direct and 1 for
            ' indirect, as used by the next branch.
            Dim cambiodirecto = Directalos(CDbl(txtfilt1.Text), 0)
            ' A positive count reports "Costos Directos" and prepares the apply step. Anything
            ' else falls to the generic failure text.
            If cambiodirecto > 0 Then
                concambios = True
                MsgBox("¡Se realizaron  (" & cambiodirecto & ") Cambios de Costos Directos!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Costo Indirecto" Then
            ' The indirect cost branch checks its input exactly like the direct cost branch. The
            ' two differ only in the second argument given to Directalos.
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un porcentaje (%) Válido!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            If CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El porcentaje no puede ser menor a cero!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            If CDbl(txtfilt1.Text) > 99 Then
                MsgBox("¡El porcentaje no puede ser mayor a 99 %!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' Passing 1 selects the indirect kind. The percentage is the same Double value that
            ' passed the range checks above.
            Dim cambioindirecto = Directalos(CDbl(txtfilt1.Text), 1)
            If cambioindirecto > 0 Then
                concambios = True
                MsgBox("¡Se realizaron  (" & cambioindirecto & ") Cambios de Costos Indirectos!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Aumentar % Todos PVP" Then
            ' Percentage increases and decreases only reject negatives. There is no upper limit,
            ' unlike the discount and commission branches capped at 99.
            If Not IsNumeric(txtfilt1.Text) Then
                ' Only the numeric check and the lower bound apply here. For example, an increase
                ' of 250 passes and is handed on.
                MsgBox("¡Debe definir un porcentaje de AUMENTO (%) Válido!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' Zero is not below zero, so an increase of 0 still reaches CambiarPrecios. Whether
            ' that counts as a change depends on the count it returns.
            If CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El porcentaje no puede ser menor a cero!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' In CambiarPrecios, the second argument selects the target: 0 is all sale prices, 1
            ' is the invoice cost, and 2 to 6 are prices 1 to 5. The third argument is 1 to
            ' increase and 0 to decrease.
            Dim cambioprecio = CambiarPrecios(CDbl(txtfilt1.Text), 0, 1)
            ' The success message says the prices were increased, but the change is only prepared
            ' here. It is committed through tlapplic after the buttons are switched below.
            If cambioprecio > 0 Then
                concambios = True
                MsgBox("¡Se AUMENTARON  (" & cambioprecio & ") Precios de Venta!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If

        ElseIf lblqueencontre.Text = "Aumentar % Costo Factura" Then
            ' The invoice cost increase uses the same numeric and non-negative checks as the
            ' all-prices increase.
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un porcentaje de AUMENTO (%) Válido!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            If CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El porcentaje no puede ser menor a cero!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' Target 1 selects the invoice cost, and the third argument 1 selects an increase.
            Dim cambioprecio = CambiarPrecios(CDbl(txtfilt1.Text), 1, 1)
            If cambioprecio > 0 Then
                concambios = True
                MsgBox("¡Se AUMENTARON  (" & cambioprecio & ") Precios de Costo Factura!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Aumentar % Precio 1" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un porcentaje de AUMENTO (%) Válido!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            If CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El porcentaje no puede ser menor a cero!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' For the numbered prices, the target is the price number plus one. Here "Precio 1"
            ' maps to 2.
            Dim cambioprecio = CambiarPrecios(CDbl(txtfilt1.Text), 2, 1)
            If cambioprecio > 0 Then
                concambios = True
                MsgBox("¡Se AUMENTARON  (" & cambioprecio & ") Precios de Venta 1!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Aumentar % Precio 2" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un porcentaje de AUMENTO (%) Válido!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            If CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El porcentaje no puede ser menor a cero!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' "Precio 2" maps to target 3 following the same plus-one rule, with 1 for an
            ' increase.
            Dim cambioprecio = CambiarPrecios(CDbl(txtfilt1.Text), 3, 1)
            If cambioprecio > 0 Then
                concambios = True
                MsgBox("¡Se AUMENTARON  (" & cambioprecio & ") Precios de Venta 2!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Aumentar % Precio 3" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un porcentaje de AUMENTO (%) Válido!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            If CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El porcentaje no puede ser menor a cero!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' "Precio 3" maps to target 4.
            Dim cambioprecio = CambiarPrecios(CDbl(txtfilt1.Text), 4, 1)
            If cambioprecio > 0 Then
                concambios = True
                MsgBox("¡Se AUMENTARON  (" & cambioprecio & ") Precios de Venta 3!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Aumentar % Precio 4" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un porcentaje de AUMENTO (%) Válido!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            If CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El porcentaje no puede ser menor a cero!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' "Precio 4" maps to target 5.
            Dim cambioprecio = CambiarPrecios(CDbl(txtfilt1.Text), 5, 1)
            If cambioprecio > 0 Then
                concambios = True
                MsgBox("¡Se AUMENTARON  (" & cambioprecio & ") Precios de Venta 4!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Aumentar % Precio 5" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un porcentaje de AUMENTO (%) Válido!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            If CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El porcentaje no puede ser menor a cero!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' "Precio 5" maps to target 6, the highest target index passed to CambiarPrecios.
            Dim cambioprecio = CambiarPrecios(CDbl(txtfilt1.Text), 6, 1)
            If cambioprecio > 0 Then
                concambios = True
                MsgBox("¡Se AUMENTARON  (" & cambioprecio & ") Precios de Venta 5!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Disminuir % Todos PVP" Then
            ' Decreases use the same checks as increases, so there is no upper limit. For example,
            ' a decrease of 150 passes validation unchanged.
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un porcentaje de DISMINUCIÓN (%) Válido!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            If CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El porcentaje no puede ser menor a cero!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' This is the same target mapping as the increase branches, with 0 as the third
            ' argument to decrease.
            Dim cambioprecio = CambiarPrecios(CDbl(txtfilt1.Text), 0, 0)
            If cambioprecio > 0 Then
                concambios = True
                MsgBox("¡Se DISMINUYERON  (" & cambioprecio & ") Precios de Venta!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Disminuir % Costo Factura" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un porcentaje de DISMINUCIÓN (%) Válido!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            If CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El porcentaje no puede ser menor a cero!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' This decreases the invoice cost: target 1 with 0 as the direction argument.
            Dim cambioprecio = CambiarPrecios(CDbl(txtfilt1.Text), 1, 0)
            If cambioprecio > 0 Then
                concambios = True
                MsgBox("¡Se DISMINUYERON  (" & cambioprecio & ") Precios de Costo Factura!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Disminuir % Precio 1" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un porcentaje de DISMINUCIÓN (%) Válido!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            If CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El porcentaje no puede ser menor a cero!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' Price 1 decrease: target 2 and direction 0, mirroring the matching increase branch.
            Dim cambioprecio = CambiarPrecios(CDbl(txtfilt1.Text), 2, 0)
            If cambioprecio > 0 Then
                concambios = True
                MsgBox("¡Se DISMINUYERON  (" & cambioprecio & ") Precios de Venta 1!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Disminuir % Precio 2" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un porcentaje de DISMINUCIÓN (%) Válido!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            If CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El porcentaje no puede ser menor a cero!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' Price 2 decrease: target 3 and direction 0.
            Dim cambioprecio = CambiarPrecios(CDbl(txtfilt1.Text), 3, 0)
            If cambioprecio > 0 Then
                concambios = True
                MsgBox("¡Se DISMINUYERON  (" & cambioprecio & ") Precios de Venta 2!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Disminuir % Precio 3" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un porcentaje de DISMINUCIÓN (%) Válido!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            If CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El porcentaje no puede ser menor a cero!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' Price 3 decrease: target 4 and direction 0.
            Dim cambioprecio = CambiarPrecios(CDbl(txtfilt1.Text), 4, 0)
            If cambioprecio > 0 Then
                concambios = True
                MsgBox("¡Se DISMINUYERON  (" & cambioprecio & ") Precios de Venta 3!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Disminuir % Precio 4" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un porcentaje de DISMINUCIÓN (%) Válido!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            If CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El porcentaje no puede ser menor a cero!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' Price 4 decrease: target 5 and direction 0.
            Dim cambioprecio = CambiarPrecios(CDbl(txtfilt1.Text), 5, 0)
            If cambioprecio > 0 Then
                concambios = True
                MsgBox("¡Se DISMINUYERON  (" & cambioprecio & ") Precios de Venta 4!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Disminuir % Precio 5" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un porcentaje de DISMINUCIÓN (%) Válido!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            If CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El porcentaje no puede ser menor a cero!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' Price 5 decrease: target 6 and direction 0.
            Dim cambioprecio = CambiarPrecios(CDbl(txtfilt1.Text), 6, 0)
            If cambioprecio > 0 Then
                concambios = True
                MsgBox("¡Se DISMINUYERON  (" & cambioprecio & ") Precios de Venta 5!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Establecer Todos los PVP" Then
            ' Setting a fixed price accepts any value of zero or more, with decimals, applied to
            ' every listed product.
            If Not IsNumeric(txtfilt1.Text) Then
                ' Here txtfilt1 holds an absolute price, not a percentage. Only the numeric check
                ' and the lower bound guard it.
                MsgBox("¡Debe definir un Precio Válido!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' A price of 0 passes, since only values below zero are refused.
            If CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El Precio no puede ser menor a cero!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' EstablecePrecios uses the same target indexes as CambiarPrecios: 0 is all sale
            ' prices, 1 is the invoice cost, and 2 to 6 are prices 1 to 5.
            Dim cambioprecio = EstablecePrecios(CDbl(txtfilt1.Text), 0)
            ' The count shown is the number reported by EstablecePrecios, and a zero count falls
            ' to "Falló".
            If cambioprecio > 0 Then
                concambios = True
                MsgBox("¡Se establecieron  (" & cambioprecio & ") Precios de Venta!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Establecer Costo Factura" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un Precio Válido!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            If CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El Precio no puede ser menor a cero!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' Target 1 sets the invoice cost to the typed value. The success message refers to
            ' costs, not sale prices.
            Dim cambioprecio = EstablecePrecios(CDbl(txtfilt1.Text), 1)
            If cambioprecio > 0 Then
                concambios = True
                MsgBox("¡Se establecieron  (" & cambioprecio & ") Costos!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Establecer Precio Venta 1" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un Precio Válido!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            If CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El Precio no puede ser menor a cero!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' "Precio Venta 1" maps to target 2, using the same plus-one rule as the percentage
            ' branches.
            Dim cambioprecio = EstablecePrecios(CDbl(txtfilt1.Text), 2)
            If cambioprecio > 0 Then
                concambios = True
                MsgBox("¡Se establecieron  (" & cambioprecio & ") Precios de Venta 1!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Establecer Precio Venta 2" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un Precio Válido!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            If CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El Precio no puede ser menor a cero!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' "Precio Venta 2" maps to target 3.
            Dim cambioprecio = EstablecePrecios(CDbl(txtfilt1.Text), 3)
            If cambioprecio > 0 Then
                concambios = True
                MsgBox("¡Se establecieron  (" & cambioprecio & ") Precios de Venta 2!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Establecer Precio Venta 3" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un Precio Válido!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            If CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El Precio no puede ser menor a cero!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' "Precio Venta 3" maps to target 4.
            Dim cambioprecio = EstablecePrecios(CDbl(txtfilt1.Text), 4)
            If cambioprecio > 0 Then
                concambios = True
                MsgBox("¡Se establecieron  (" & cambioprecio & ") Precios de Venta 3!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Establecer Precio Venta 4" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un Precio Válido!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            If CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El Precio no puede ser menor a cero!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' "Precio Venta 4" maps to target 5.
            Dim cambioprecio = EstablecePrecios(CDbl(txtfilt1.Text), 5)
            If cambioprecio > 0 Then
                concambios = True
                MsgBox("¡Se establecieron  (" & cambioprecio & ") Precios de Venta 4!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Establecer Precio Venta 5" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir un Precio Válido!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            If CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡El Precio no puede ser menor a cero!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' "Precio Venta 5" maps to target 6.
            Dim cambioprecio = EstablecePrecios(CDbl(txtfilt1.Text), 6)
            If cambioprecio > 0 Then
                concambios = True
                MsgBox("¡Se establecieron  (" & cambioprecio & ") Precios de Venta 5!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Define Moneda A" Then
            ' The currency branches pass Mone, Monex1 or Monex2 as text to ReemplazarMoneda. The
            ' same text also appears in the success message.
            Dim cambioprecio = ReemplazarMoneda(Mone.ToString)
            ' This branch reads no text box. Its only input is Mone converted with ToString, so
            ' the typed filters have no effect on it.
            If cambioprecio > 0 Then
                concambios = True
                MsgBox("¡Se establecieron  (" & cambioprecio & ") Cambios de Moneda " & Mone.ToString & "!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Define Moneda B" Then
            ' Currency B follows the same flow with Monex1 in place of Mone.
            Dim cambioprecio = ReemplazarMoneda(Monex1.ToString)
            If cambioprecio > 0 Then
                concambios = True
                MsgBox("¡Se establecieron  (" & cambioprecio & ") Cambios de Moneda " & Monex1.ToString & "!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Define Moneda C" Then
            ' Currency C follows the same flow with Monex2.
            Dim cambioprecio = ReemplazarMoneda(Monex2.ToString)
            If cambioprecio > 0 Then
                concambios = True
                MsgBox("¡Se establecieron  (" & cambioprecio & ") Cambios de Moneda " & Monex2.ToString & "!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Define EXT Agotada" Then
            ' The threshold for "Define EXT Agotada" comes from txtfilt1. An empty box fails
            ' IsNumeric here before any conversion.
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir una cantidad Válida!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' A value of 0 passes this check, so a threshold of zero reaches ExTAgotada.
            If CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡La cantidad no puede ser menor a cero!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' The threshold only has to be zero or more. Decimal quantities are accepted and
            ' passed on unchanged.
            Dim cambioextagotada = ExTAgotada(CDbl(txtfilt1.Text))
            ' The count returned by ExTAgotada is shown as the number of depleted stock entries
            ' that were defined.
            If cambioextagotada > 0 Then
                concambios = True
                MsgBox("¡Se definieron  (" & cambioextagotada & ") existencias agotadas!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Definir % Gana Precio 1" Then
            ' Margin percentages only reject negatives, so values above 100 are accepted. The
            ' message text reuses the wording about quantities.
            If Not IsNumeric(txtfilt1.Text) Then
                ' The margin branches accept any value of zero or more. For example, 250 passes
                ' and replaces the margin of price 1.
                MsgBox("¡Debe incluir un porcentaje de ganancia Válido!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            If CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡La cantidad no puede ser menor a cero!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' PorcentGanancia indexes 0 to 4 correspond to prices 1 to 5. False means the value
            ' replaces the margin rather than being added to it.
            Dim cambioextagotada = PorcentGanancia(CDbl(txtfilt1.Text), 0, False)
            If cambioextagotada > 0 Then
                concambios = True
                MsgBox("¡Se definieron  (" & cambioextagotada & ") porcentajes de ganancia!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Definir % Gana Precio 2" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe incluir un porcentaje de ganancia Válido!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            If CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡La cantidad no puede ser menor a cero!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' Index 1 selects price 2. The PorcentGanancia index is the price number minus one.
            Dim cambioextagotada = PorcentGanancia(CDbl(txtfilt1.Text), 1, False)
            If cambioextagotada > 0 Then
                concambios = True
                MsgBox("¡Se definieron  (" & cambioextagotada & ") porcentajes de ganancia!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If

        ElseIf lblqueencontre.Text = "Definir % Gana Precio 3" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe incluir un porcentaje de ganancia Válido!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            If CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡La cantidad no puede ser menor a cero!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' Index 2 selects price 3.
            Dim cambioextagotada = PorcentGanancia(CDbl(txtfilt1.Text), 2, False)
            If cambioextagotada > 0 Then
                concambios = True
                MsgBox("¡Se definieron  (" & cambioextagotada & ") porcentajes de ganancia!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If

        ElseIf lblqueencontre.Text = "Definir % Gana Precio 4" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe incluir un porcentaje de ganancia Válido!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            If CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡La cantidad no puede ser menor a cero!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' Index 3 selects price 4.
            Dim cambioextagotada = PorcentGanancia(CDbl(txtfilt1.Text), 3, False)
            If cambioextagotada > 0 Then
                concambios = True
                MsgBox("¡Se definieron  (" & cambioextagotada & ") porcentajes de ganancia!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If

        ElseIf lblqueencontre.Text = "Definir % Gana Precio 5" Then
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe incluir un porcentaje de ganancia Válido!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            If CDbl(txtfilt1.Text) < 0 Then
                MsgBox("¡La cantidad no puede ser menor a cero!", MsgBoxStyle.Exclamation, "Dato o tipo incorrecto")
                Exit Sub
            End If
            ' Index 4 selects price 5, the highest index passed to PorcentGanancia in this
            ' handler.
            Dim cambioextagotada = PorcentGanancia(CDbl(txtfilt1.Text), 4, False)
            If cambioextagotada > 0 Then
                concambios = True
                MsgBox("¡Se definieron  (" & cambioextagotada & ") porcentajes de ganancia!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Quitar Decimeles PVP" Then
            ' This branch, and the two adjustment branches after it, use no input from the text
            ' boxes. Whatever is typed there is ignored.
            Dim cambioextagotada = QuitarDecimales()
            ' QuitarDecimales takes no arguments. Its count alone decides whether the apply step
            ' is prepared.
            If cambioextagotada > 0 Then
                concambios = True
                MsgBox("¡Se quitaron  (" & cambioextagotada & ") decimales a los precios de venta!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Corregir % Gana Todos" Then
            ' AjustaryFixGanancias also takes no arguments. A positive count is reported as
            ' adjusted margins and costs.
            Dim cambioextagotada = AjustaryFixGanancias()
            If cambioextagotada > 0 Then
                concambios = True
                MsgBox("¡Se Ajustaron  (" & cambioextagotada & ") Ganancias y Costos!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "AjustarCostoSalida" Then
            ' The success text refers to both exit costs and historic costs, as reported by the
            ' single count returned here.
            Dim cambioextagotada = AjustarCostosSalidas()
            If cambioextagotada > 0 Then
                concambios = True
                MsgBox("¡Se Ajustaron  (" & cambioextagotada & ") Costos de Salidas y Costos Historicos!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Eliminar productos" Then
            ' The count returned by VerificarProductosSinMovimiento is reported as the number of
            ' products marked for deletion.
            Dim cambioextagotada = VerificarProductosSinMovimiento()
            If cambioextagotada > 0 Then
                concambios = True
                ' sliminarproduct is set on success and explicitly cleared on a zero count, so a
                ' True left over from an earlier run cannot persist after a run that marked
                ' nothing.
                sliminarproduct = True
                ' sliminarproduct is set before the message is shown. The flag is already True
                ' while the success message is open.
                MsgBox("¡Se Marcaron  (" & cambioextagotada & ") Productos para ser eliminados!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                ' A zero count here means no idle products were found, so the message differs from
                ' the generic failure text.
                sliminarproduct = False
                MsgBox("¡No existen actualmente productos sin movimientos!", MsgBoxStyle.Exclamation, "¡No se realizaron las marcas!")

            End If
        ElseIf lblqueencontre.Text = "AjustarCostosNoMigrados" Then
            ' This branch always targets the currency held in Monex1, the one used by "Define
            ' Moneda B", and passes it to the cost-only variant.
            Dim cambioextagotada = ReemplazarMonedaensoloCostos(Monex1.ToString)
            ' The success message names the same Monex1 text that was passed to the helper.
            If cambioextagotada > 0 Then
                concambios = True
                MsgBox("¡Se Ajustaron  (" & cambioextagotada & ") Costos a la Moneda " & Monex1.ToString & "!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If
        ElseIf lblqueencontre.Text = "Cambiar Unidad de Medida" Then
            ' Quotes are stripped here for the same reason as in the text replacement. The cleaned
            ' txtfilt2 is also the value checked against the registered units.
            txtfilt2.Text = Replace(Replace(txtfilt2.Text, "'", ""), Chr(34), "")
            ' The unit being searched for is checked only for emptiness. Quotes are not removed
            ' from it, and it is sent to ReemplazaCampo as typed.
            If txtfilt1.Text = "" Then
                MsgBox("¡Debe definir la Unidad de Medida a buscar!", MsgBoxStyle.Exclamation, "Falta la  Unidad de Medida a Buscar")
                Exit Sub
            End If
            ' As in the text replacement branch, a replacement unit made only of quotes is empty
            ' by now and stops here.
            If txtfilt2.Text = "" Then
                MsgBox("¡Debe definir la  Unidad de Medida a reemplazar!", MsgBoxStyle.Exclamation, "Falta la  Unidad de Medida a Reemplazar")
                Exit Sub
            End If
            ' Only the new unit must already be registered. The unit being searched for is not
            ' checked, and a missing match shows up as a zero count.
            If chequeaTipos(txtfilt2.Text) = False Then
                MsgBox("¡La unidad de medida a reemplazar no está registrada en el sistema de Medidas!", MsgBoxStyle.Exclamation, "Unidad de Medida no registrada")
                Exit Sub
            End If
            ' The fixed argument 20 is passed as-is to ReemplazaCampo along with the old and new
            ' unit.
            Dim reempl = ReemplazaCampo(txtfilt1.Text, txtfilt2.Text, 20)

            ' A positive count enables the apply step. A zero count means the searched unit
            ' matched nothing, and the message names txtfilt1.
            If reempl > 0 Then
                concambios = True
                MsgBox("¡Se realizaron  (" & reempl & ") reemplazos!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se encontró la Unidad de Medida (" & txtfilt1.Text & ")!", MsgBoxStyle.Exclamation, "¡No se encontraron coincidencias!")

            End If
        ElseIf lblqueencontre.Text = "AjustarCostoentre" Then
            ' The empty check comes first so the message asks for a value instead of reporting a
            ' non-numeric one.
            If txtfilt1.Text = "" Then
                ' Only a truly empty box is caught here. Any other non-numeric text goes on to the
                ' IsNumeric check below, which has its own message.
                MsgBox("¡Debe definir el monto valor a dividir (por ejemplo 1.000.000)!", MsgBoxStyle.Exclamation, "Falta el monto valor divisor")
                Exit Sub
            End If
            If Not IsNumeric(txtfilt1.Text) Then
                ' The message asks for a value above zero, but this check only tests that the text
                ' is numeric.
                MsgBox("¡Debe definir un monto valor numerico y superior a Cero!", MsgBoxStyle.Exclamation, "Monto valor divisor incorrecto")
                Exit Sub
            End If
            ' Zero is refused because this value is passed on as a divisor. Only zero is blocked,
            ' so negative and fractional divisors pass.
            If CDbl(txtfilt1.Text) = 0 Then
                MsgBox("¡Debe definir un monto valor numerico superior a Cero!", MsgBoxStyle.Exclamation, "Monto valor divisor incorrecto")
                Exit Sub
            End If
            ' The prompt describes the value as an amount to divide by. For example, a cost of
            ' 2500000 with a divisor of 1000000 would become 2.5.
            Dim reempl = AjustarCostosporDivisor(CDbl(txtfilt1.Text))

            ' Success is reported as replacements, using the count returned by
            ' AjustarCostosporDivisor.
            If reempl > 0 Then
                concambios = True
                MsgBox("¡Se realizaron  (" & reempl & ") reemplazos!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó ningún cambio solicitado!", MsgBoxStyle.Exclamation, "No se realizó ningún cambio")

            End If

        ElseIf lblqueencontre.Text = "Precio Igual a Precio X" Then
            ' Both price numbers must be numeric before any length or range check runs, so letters
            ' never reach Len or Val.
            If Not IsNumeric(txtfilt1.Text) Then
                MsgBox("¡Debe definir el numero de Precio a Igualar, por ejemplo: 1 (esto equivaldria a precio 1)!", MsgBoxStyle.Exclamation, "No ha definido el numero del precio a igualar")
                Exit Sub
            End If
            ' The second box is checked with the same IsNumeric test as the first, but with a
            ' message about the replacement price.
            If Not IsNumeric(txtfilt2.Text) Then
                MsgBox("¡Debe definir el numero de Precio de Reemplazo, por ejemplo: 2 (esto equivaldria a reemplazar el precio X por este precio)!", MsgBoxStyle.Exclamation, "No ha definido el numero del precio a igualar")
                Exit Sub
            End If

            ' The length check runs before the range checks, so inputs such as "01", " 1" or "1.0"
            ' are rejected even though Val would read them as 1. After these checks both values
            ' are single digits from 1 to 5.
            If Len(txtfilt1.Text) <> 1 Then
                MsgBox("¡El Precio a Igualar debe ser representado con un solo digito, por ejemplo: 1 (esto equivaldria a precio 1)!", MsgBoxStyle.Exclamation, "Debe definir un solo digito numérico")
                Exit Sub
            End If
            If Len(txtfilt2.Text) <> 1 Then
                MsgBox("¡El Precio de reemplazo debe ser representado con un solo digito, por ejemplo: 2 (esto equivaldria a precio 2)!", MsgBoxStyle.Exclamation, "Debe definir un solo digito numérico")
                Exit Sub
            End If


            ' Together with the checks below, this leaves only 1 to 5. For example, "0" and "6"
            ' are both refused, and "5" passes.
            If Val(txtfilt1.Text) > 5 Then
                ' A single numeric character above 5 can only be a digit from 6 to 9. For example,
                ' "7" is refused here.
                MsgBox("¡El Precio a Igualar debe ser representado con un solo digito entre 1 y 5, por ejemplo: 1 (esto equivaldria a precio 1)!", MsgBoxStyle.Exclamation, "Debe definir un solo digito numérico")
                Exit Sub
            End If
            If Val(txtfilt2.Text) > 5 Then
                MsgBox("¡El Precio de reemplazo debe ser representado con un solo digito entre 1 y 5, por ejemplo: 2 (esto equivaldria a precio 2)!", MsgBoxStyle.Exclamation, "Debe definir un solo digito numérico")
                Exit Sub
            End If

            ' After the upper check, a single digit of 0 is the case this lower bound still
            ' catches.
            If Val(txtfilt1.Text) < 1 Then
                MsgBox("¡El Precio a Igualar debe ser representado con un solo digito entre 1 y 5, por ejemplo: 1 (esto equivaldria a precio 1)!", MsgBoxStyle.Exclamation, "Debe definir un solo digito numérico entre 1 y 5")
                Exit Sub
            End If
            If Val(txtfilt2.Text) < 1 Then
                MsgBox("¡El Precio de reemplazo debe ser representado con un solo digito entre 1 y 5, por ejemplo: 2 (esto equivaldria a precio 2)!", MsgBoxStyle.Exclamation, "Debe definir un solo digito numérico entre 1 y 5")
                Exit Sub
            End If
            ' Equal indexes are refused because matching a price to itself would change nothing.
            If Val(txtfilt1.Text) = Val(txtfilt2.Text) Then
                ' For example, "2" in both boxes reaches this check and stops here.
                MsgBox("¿En serio? Te diste cuenta que quieres igualar el Precio" & Val(txtfilt1.Text) & " con el mismo Precio" & Val(txtfilt2.Text) & "!", MsgBoxStyle.Exclamation, "No puedes igualar el precio" & Val(txtfilt1.Text) & " consigo mismo")
                Exit Sub
            End If

            ' CShort cannot overflow here because both values are already limited to 1 to 5.
            Dim reempl = IgualaLosPrecios(CShort(Val(txtfilt1.Text)), CShort(Val(txtfilt2.Text)))

            If reempl > 0 Then
                concambios = True
                ' Val is used again to format the numbers, so the message shows the same values
                ' that were passed to IgualaLosPrecios.
                MsgBox("¡Se realizaron  (" & reempl & ") reemplazos de Precio" & Val(txtfilt1.Text) & " por Precio" & Val(txtfilt2.Text) & "!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                ' This failure message quotes txtfilt1 as typed, not its Val result.
                MsgBox("¡No se encontró el Precio" & txtfilt1.Text & ")!", MsgBoxStyle.Exclamation, "¡No se encontraron coincidencias!")

            End If
        ElseIf lblqueencontre.Text = "Aumentar monto a % de Ganancia - todos los precios" Then

            ' Unlike the other percentage branches, this one has no lower bound. A negative amount
            ' passes validation and is handed to PorcentGanancia as it stands.
            If Not IsNumeric(txtfilt1.Text) Then
                ' Only the numeric check applies. For example, -5 passes and is sent to
                ' PorcentGanancia to be added to the margin.
                MsgBox("¡Debe definir un monto valor válido a sumar al porcentaje (%) de ganancia!", MsgBoxStyle.Exclamation, "Dato o valor incorrecto")
                Exit Sub
            End If
            ' The third argument True selects adding the amount to the existing margin. Index 0 is
            ' used here for the all-prices change, while with False the same index 0 sets the
            ' margin for price 1.
            Dim cambioextagotada = PorcentGanancia(CDbl(txtfilt1.Text), 0, True)
            ' A positive count reports changes made on the same margin. A zero count falls to the
            ' generic failure text and "Falló".
            If cambioextagotada > 0 Then
                concambios = True
                MsgBox("¡Se realizaron  (" & cambioextagotada & ") sobre la misma Ganancia!", MsgBoxStyle.Information, "¡Proceso preparado!")
            Else
                MsgBox("¡No se realizó el proceso solicitado", MsgBoxStyle.Exclamation, "¡No se realizaron cambios!")

            End If

        End If

        ' Only a branch whose helper reports at least one changed row reaches this point with
        ' concambios True. The check button is then disabled and the apply button enabled, so the
        ' prepared change is committed in a separate step, and the check cannot run again until
        ' something else re-enables it.
        If concambios Then
            ' MsgBox is modal, so limpiarLocal and the button changes run only after the user
            ' closes the success message.
            limpiarLocal()
            ' "Ok" is written only on this path. The else arm writes "Falló", so the label always
            ' reflects the last click that got past validation.
            lblresultado.Text = "Ok"
            ' Disabling the check button blocks a second preparation until other code enables it
            ' again.
            tlcheck.Enabled = False
            ' Enabling apply after the check is disabled means both buttons are never enabled by
            ' this handler at the same time.
            tlapplic.Enabled = True
        Else
            ' This runs for a zero count and for a label matching no branch. Validation failures
            ' leave through Exit Sub before reaching it, so lblresultado keeps whatever text it
            ' had before.
            lblresultado.Text = "Falló"
        End If

    End Sub

End Class
