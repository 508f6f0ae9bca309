' Saves the current document-template settings of this form to a text file, one value per line.
' The toolbar button builds a file name from the type and model labels and passes it to
' Guarda_Conf_Doc. Guarda_Conf_Doc writes every checkbox, numeric control and text field in a
' fixed order, each line prefixed with "#", and reports success or failure back to the button
' handler. The menu exit item closes and disposes the form without saving.
Partial Public Class Plantillado
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Closes and disposes the form; any template changes not yet saved through the toolbar button
    ''' are lost.
    ''' </summary>
    Private Sub mnuexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuexit.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click


        Dim X As New Facturacion
        ' The file base name is DevolverAl's result for the document-type label text followed by
        ' the model label text. Guarda_Conf_Doc then upper-cases it.
        Dim r As String = DevolverAl(lbltipo.Text)
        ' 64 shows the information icon with only an OK button. When the save fails, the
        ' function shows the error itself and returns False.
        If Guarda_Conf_Doc(r + lblmodel.Text) Then MsgBox("¡Plantilla almacenada satisfactoriamente!", 64 + 0, "Plantilla de documento")

    End Sub

    ''' <summary>
    ''' Values are identified only by their line position, never by a key. Any code that reads the
    ''' file back must expect exactly this order, and inserting a line in the middle shifts every
    ''' later value by one. Returns True once the file has been written and closed.
    ''' </summary>
    Private Function Guarda_Conf_Doc(ByVal PRintDonde As String) As Boolean

        Try

            ' Output mode creates the file or truncates an existing one. For example, a name of
            ' "faca1" gives RutaMain + EmpFolder + "Servicios\FACA1.dll". The fixed file number 1
            ' must not already be open elsewhere, or the open fails and the Catch branch runs.
            FileOpen(1, RutaMain.ToString + EmpFolder + "Servicios\" + PRintDonde.ToUpper + ".dll", OpenMode.Output)

            ' CInt of a CheckState gives 0 for Unchecked, 1 for Checked and 2 for Indeterminate,
            ' so checkbox lines read "#0", "#1" or "#2".
            PrintLine(1, "#" + CInt(Chkserie.CheckState).ToString)
            ' Val turns the control's Decimal value into a Double before formatting it, so a value
            ' of 5 is written as "#5".
            PrintLine(1, "#" + Val(nudocnumber.Value).ToString)
            PrintLine(1, "#" + CInt(chkmedios.CheckState).ToString)
            PrintLine(1, "#" + CInt(chktotal.CheckState).ToString)
            PrintLine(1, "#" + CInt(chktitulo.CheckState).ToString)
            PrintLine(1, "#" + CInt(chkmaxitems.CheckState).ToString)
            PrintLine(1, "#" + CInt(chkvended.CheckState).ToString)
            PrintLine(1, "#" + CInt(chkcajasbul.CheckState).ToString)
            PrintLine(1, "#" + CInt(chktransporte.CheckState).ToString)
            PrintLine(1, "#" + CInt(chkblack.CheckState).ToString)
            ' Val reads only the leading numeric part of the label text. "12abc" is written as 12,
            ' and text with no leading number is written as 0.
            PrintLine(1, "#" + Val(lblcomnderio.Text).ToString)
            PrintLine(1, "#" + CInt(chklotes.CheckState).ToString)
            PrintLine(1, "#" + CInt(chkprefijo.CheckState).ToString)
            ' The prefix is written as typed. It must not contain a line break, or it would take
            ' two lines and every later value would move down one position.
            PrintLine(1, "#" + txtprefijo.Text)

            PrintLine(1, "#" + CInt(chkx5.CheckState).ToString)
            PrintLine(1, "#" + CInt(chkx6.CheckState).ToString)
            PrintLine(1, "#" + cx5.Value.ToString)
            PrintLine(1, "#" + cx6.Value.ToString)
            PrintLine(1, "#" + CInt(ChkCodeBarDoc.CheckState).ToString)

            PrintLine(1, "#" + t1.Value.ToString)
            PrintLine(1, "#" + t2.Value.ToString)
            PrintLine(1, "#" + CInt(chkTituloItems.CheckState).ToString)
            PrintLine(1, "#" + t3.Value.ToString)
            PrintLine(1, "#" + t4.Value.ToString)
            PrintLine(1, "#" + e1.Value.ToString)
            PrintLine(1, "#" + e2.Value.ToString)
            PrintLine(1, "#" + e3.Value.ToString)
            PrintLine(1, "#" + epstotalgen.Value.ToString)
            PrintLine(1, "#" + CInt(chk1.CheckState).ToString)
            PrintLine(1, "#" + CInt(chk2.CheckState).ToString)
            PrintLine(1, "#" + CInt(chk3.CheckState).ToString)
            PrintLine(1, "#" + CInt(chk4.CheckState).ToString)
            PrintLine(1, "#" + CInt(chk5.CheckState).ToString)
            PrintLine(1, "#" + CInt(chk6.CheckState).ToString)
            PrintLine(1, "#" + CInt(chk7.CheckState).ToString)
            PrintLine(1, "#" + c1.Value.ToString)
            PrintLine(1, "#" + c2.Value.ToString)
            PrintLine(1, "#" + c3.Value.ToString)
            PrintLine(1, "#" + c4.Value.ToString)
            PrintLine(1, "#" + c5.Value.ToString)
            PrintLine(1, "#" + c6.Value.ToString)
            PrintLine(1, "#" + c7.Value.ToString)
            PrintLine(1, "#" + Val(nu1logo.Value).ToString)
            PrintLine(1, "#" + Val(nu2logo.Value).ToString)
            PrintLine(1, "#" + nc3.Value.ToString)
            PrintLine(1, "#" + nc4.Value.ToString)

            PrintLine(1, "#" + CInt(chkIncluirLogo.CheckState).ToString)
            PrintLine(1, "#" + CInt(chk9.CheckState).ToString)
            PrintLine(1, "#" + c9.Value.ToString)
            PrintLine(1, "#" + tf1.Value.ToString)
            PrintLine(1, "#" + tf2.Value.ToString)
            PrintLine(1, "#" + CInt(chktipouni.CheckState).ToString)

            PrintLine(1, "#" + CInt(chk8.CheckState).ToString)
            PrintLine(1, "#" + c8.Value.ToString)
            ' A constant zero fills this slot so the values after it stay at their expected
            ' positions.
            PrintLine(1, "#" + 0.ToString)
            PrintLine(1, "#" + tf3.Value.ToString)
            PrintLine(1, "#" + epdestot.Value.ToString)
            PrintLine(1, "#" + CInt(chkmostrartotales.CheckState).ToString)
            PrintLine(1, "#" + CInt(chkdatacambio.CheckState).ToString)
            PrintLine(1, "#" + CInt(chkelaborado.CheckState).ToString)
            PrintLine(1, "#" + CInt(chkrecuadros.CheckState).ToString)
            PrintLine(1, "#" + CInt(chkinotra.CheckState).ToString)
            PrintLine(1, "#" + NafterTotal.Value.ToString)
            PrintLine(1, "#" + CInt(ChkNroPedidoIMpreso.CheckState).ToString)

            PrintLine(1, "#" + e1v.Value.ToString)
            PrintLine(1, "#" + e2v.Value.ToString)
            PrintLine(1, "#" + e3v.Value.ToString)
            PrintLine(1, "#" + e4v.Value.ToString)
            PrintLine(1, "#" + e5v.Value.ToString)
            PrintLine(1, "#" + CInt(chkCliente.CheckState).ToString)
            PrintLine(1, "#" + CInt(chkRif.CheckState).ToString)
            PrintLine(1, "#" + CInt(ChkDirección.CheckState).ToString)
            PrintLine(1, "#" + CInt(ChkTelefono.CheckState).ToString)
            PrintLine(1, "#" + CInt(chkFecha.CheckState).ToString)
            PrintLine(1, "#" + CInt(ChkCondición.CheckState).ToString)
            PrintLine(1, "#" + CInt(chkNroPedido.CheckState).ToString)

            PrintLine(1, "#" + epdestot1.Value.ToString)
            PrintLine(1, "#" + epdestot2.Value.ToString)
            PrintLine(1, "#" + epstotalgen1.Value.ToString)
            PrintLine(1, "#" + epstotalgen2.Value.ToString)
            PrintLine(1, "#" + CInt(chkshowsubtot.CheckState).ToString)
            PrintLine(1, "#" + CInt(chkshowtaxes.CheckState).ToString)
            PrintLine(1, "#" + CInt(chkshowtotPay.CheckState).ToString)
            ' These eight zero lines fill the last positions of the file, giving every saved
            ' template the same line count.
            PrintLine(1, "#" + 0.ToString)
            PrintLine(1, "#" + 0.ToString)
            PrintLine(1, "#" + 0.ToString)
            PrintLine(1, "#" + 0.ToString)
            PrintLine(1, "#" + 0.ToString)
            PrintLine(1, "#" + 0.ToString)
            PrintLine(1, "#" + 0.ToString)
            PrintLine(1, "#" + 0.ToString)

            ' Closing flushes the written lines and frees file number 1. The function returns True
            ' only after this succeeds.
            FileClose(1)
            Return True

        Catch ex As Exception
            ' Any failure while opening or writing ends up here. File number 1 is closed so the
            ' next save can open it again, the error is shown, and the caller gets False.
            FileClose(1)
            MsgBox("No se pudo almacenar la plantilla: " + ex.Message, MsgBoxStyle.Critical, "Plantilla de documento")
            Return False
        End Try

    End Function


End Class
