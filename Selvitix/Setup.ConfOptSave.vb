' Partial Setup form code that saves the local checkbox options to a text file and handles several
' setup buttons. Conf_Opt_local_Save writes one line per option in a fixed order, so only a line's
' position tells which option it holds. The two printer buttons share the print dialog PRT1 and
' copy the chosen printer name into a text box. Other handlers fill and open auxiliary dialogs.
' The password reset and database rollback run only while the shared flag SopDeclneNot is True,
' and they append a tab-separated log entry on success; closing the form clears that flag.
Partial Public Class Setup
    Inherits Form

    ''' <summary>
    ''' Overwrites the options file on each call and writes exactly 100 lines in a fixed order,
    ''' through the legacy VB file-number I/O with handle 1. Any failure, such as handle 1 already
    ''' being open elsewhere or a missing folder, is reported through Errores_locales.
    ''' </summary>
    Private Sub Conf_Opt_local_Save()
        Dim FilOJ As String

#Disable Warning BC42016 ' Posible conversión de tipo implícita de "Integer" a "String".
        ' The path is built by plain concatenation, so any directory separators must already be
        ' part of RutaLocal and EmpFolder.
        FilOJ = RutaLocal.ToString + EmpFolder + "Data\nfopt.dat"
#Enable Warning BC42016 ' Posible conversión de tipo implícita de "Integer" a "String".
        Try
            ' OpenMode.Output creates the file or truncates an existing one, so earlier contents
            ' are always replaced.
            FileOpen(1, FilOJ, OpenMode.Output)
            ' CStr on a CheckState enum gives its numeric value, so each line is the marker
            ' character followed by 0 (unchecked), 1 (checked) or 2 (indeterminate), for example
            ' "Ü1".
            PrintLine(1, "Ü" + CStr(chl1.CheckState))
            PrintLine(1, "Ü" + CStr(chl2.CheckState))
            PrintLine(1, "Ü" + CStr(chl3.CheckState))
            PrintLine(1, "Ü" + CStr(chl4.CheckState))
            PrintLine(1, "Ü" + CStr(chl5.CheckState))
            PrintLine(1, "Ü" + CStr(chl6.CheckState))
            PrintLine(1, "Ü" + CStr(chl7.CheckState))
            PrintLine(1, "Ü" + CStr(chl8.CheckState))
            PrintLine(1, "Ü" + CStr(chl9.CheckState))
            PrintLine(1, "Ü" + CStr(chl10.CheckState))
            PrintLine(1, "Ü" + CStr(chl11.CheckState))
            PrintLine(1, "Ü" + CStr(chl12.CheckState))
            PrintLine(1, "Ü" + CStr(chl13.CheckState))
            PrintLine(1, "Ü" + CStr(chl14.CheckState))
            PrintLine(1, "Ü" + CStr(chl15.CheckState))
            PrintLine(1, "Ü" + CStr(chl16.CheckState))
            PrintLine(1, "Ü" + CStr(chl17.CheckState))
            PrintLine(1, "Ü" + CStr(chl18.CheckState))
            PrintLine(1, "Ü" + CStr(chl19.CheckState))
            PrintLine(1, "Ü" + CStr(chl20.CheckState))
            PrintLine(1, "Ü" + CStr(chl21.CheckState))
            PrintLine(1, "Ü" + CStr(chl22.CheckState))
            PrintLine(1, "Ü" + CStr(chl23.CheckState))
            PrintLine(1, "Ü" + CStr(chl24.CheckState))
            PrintLine(1, "Ü" + CStr(chl25.CheckState))
            PrintLine(1, "Ü" + CStr(chl26.CheckState))
            PrintLine(1, "Ü" + CStr(chl27.CheckState))
            PrintLine(1, "Ü" + CStr(chl28.CheckState))
            PrintLine(1, "Ü" + CStr(chl29.CheckState))
            PrintLine(1, "Ü" + CStr(chl30.CheckState))
            PrintLine(1, "Ü" + CStr(chl31.CheckState))
            PrintLine(1, "Ü" + CStr(chl32.CheckState))
            PrintLine(1, "Ü" + CStr(chl33.CheckState))
            PrintLine(1, "Ü" + CStr(chl34.CheckState))
            PrintLine(1, "Ü" + CStr(chl35.CheckState))
            PrintLine(1, "Ü" + CStr(chl36.CheckState))
            PrintLine(1, "Ü" + CStr(chl37.CheckState))
            PrintLine(1, "Ü" + CStr(chl38.CheckState))
            PrintLine(1, "Ü" + CStr(chl39.CheckState))
            PrintLine(1, "Ü" + CStr(chl40.CheckState))
            PrintLine(1, "Ü" + CStr(chl41.CheckState))
            PrintLine(1, "Ü" + CStr(chl42.CheckState))
            PrintLine(1, "Ü" + CStr(chl43.CheckState))
            PrintLine(1, "Ü" + CStr(chl44.CheckState))
            PrintLine(1, "Ü" + CStr(chl45.CheckState))
            PrintLine(1, "Ü" + CStr(chl46.CheckState))
            PrintLine(1, "Ü" + CStr(chl47.CheckState))
            PrintLine(1, "Ü" + CStr(chl48.CheckState))
            PrintLine(1, "Ü" + CStr(chl49.CheckState))
            PrintLine(1, "Ü" + CStr(chl50.CheckState))
            PrintLine(1, "Ü" + CStr(chl51.CheckState))
            PrintLine(1, "Ü" + CStr(chl52.CheckState))
            PrintLine(1, "Ü" + CStr(chl53.CheckState))
            PrintLine(1, "Ü" + CStr(chl54.CheckState))
            PrintLine(1, "Ü" + CStr(chl55.CheckState))
            PrintLine(1, "Ü" + CStr(chl56.CheckState))
            PrintLine(1, "Ü" + CStr(chl57.CheckState))
            PrintLine(1, "Ü" + CStr(chl58.CheckState))
            PrintLine(1, "Ü" + CStr(chl59.CheckState))
            PrintLine(1, "Ü" + CStr(chl60.CheckState))
            PrintLine(1, "Ü" + CStr(chl61.CheckState))
            PrintLine(1, "Ü" + CStr(chl62.CheckState))
            PrintLine(1, "Ü" + CStr(chl63.CheckState))
            ' After chl1 to chl63 come five extra boxes at positions 64 to 68. Inserting a line
            ' anywhere shifts every following position in the file.
            PrintLine(1, "Ü" + CStr(chl50e.CheckState))
            PrintLine(1, "Ü" + CStr(Chl51e.CheckState))
            PrintLine(1, "Ü" + CStr(Chl63e.CheckState))
            PrintLine(1, "Ü" + CStr(chlPedTineVirt.CheckState))
            PrintLine(1, "Ü" + CStr(chlFormProvee.CheckState))
            ' Positions 69 to 100 all repeat chl1's state, so the file keeps a total of 100 lines.
            PrintLine(1, "Ü" + CStr(chl1.CheckState))
            PrintLine(1, "Ü" + CStr(chl1.CheckState))
            PrintLine(1, "Ü" + CStr(chl1.CheckState))
            PrintLine(1, "Ü" + CStr(chl1.CheckState))
            PrintLine(1, "Ü" + CStr(chl1.CheckState))
            PrintLine(1, "Ü" + CStr(chl1.CheckState))
            PrintLine(1, "Ü" + CStr(chl1.CheckState))
            PrintLine(1, "Ü" + CStr(chl1.CheckState))
            PrintLine(1, "Ü" + CStr(chl1.CheckState))
            PrintLine(1, "Ü" + CStr(chl1.CheckState))
            PrintLine(1, "Ü" + CStr(chl1.CheckState))
            PrintLine(1, "Ü" + CStr(chl1.CheckState))
            PrintLine(1, "Ü" + CStr(chl1.CheckState))
            PrintLine(1, "Ü" + CStr(chl1.CheckState))
            PrintLine(1, "Ü" + CStr(chl1.CheckState))
            PrintLine(1, "Ü" + CStr(chl1.CheckState))
            PrintLine(1, "Ü" + CStr(chl1.CheckState))
            PrintLine(1, "Ü" + CStr(chl1.CheckState))
            PrintLine(1, "Ü" + CStr(chl1.CheckState))
            PrintLine(1, "Ü" + CStr(chl1.CheckState))
            PrintLine(1, "Ü" + CStr(chl1.CheckState))
            PrintLine(1, "Ü" + CStr(chl1.CheckState))
            PrintLine(1, "Ü" + CStr(chl1.CheckState))
            PrintLine(1, "Ü" + CStr(chl1.CheckState))
            PrintLine(1, "Ü" + CStr(chl1.CheckState))
            PrintLine(1, "Ü" + CStr(chl1.CheckState))
            PrintLine(1, "Ü" + CStr(chl1.CheckState))
            PrintLine(1, "Ü" + CStr(chl1.CheckState))
            PrintLine(1, "Ü" + CStr(chl1.CheckState))
            PrintLine(1, "Ü" + CStr(chl1.CheckState))
            PrintLine(1, "Ü" + CStr(chl1.CheckState))
            PrintLine(1, "Ü" + CStr(chl1.CheckState))
            FileClose(1)
        Catch ex As Exception
            ' Passes the VB error number, the exception message and a context string to the shared
            ' error handler.
            Errores_locales(Err.Number, ex.Message, "Guardando configuración de valores locales")
            ' Closes handle 1 on the error path as well, so a later FileOpen(1, ...) does not fail
            ' because the handle is still open.
            FileClose(1)
        End Try
    End Sub

    Private Sub btnconfiguratraslado_Click(sender As Object, e As EventArgs) Handles btnconfiguratraslado.Click
        ' Hands the fixed title and the template currently selected in the combo to Plantillado,
        ' then shows it modally.
        Plantillado.PreparaEntornoPlantilla("Guía de Traslado", cmbguiatraslado.Text)
        Plantillado.ShowDialog()
    End Sub

    Private Sub btnprinttraslado_Click(sender As Object, e As EventArgs) Handles btnprinttraslado.Click
        ' Uses the extended dialog and hides page-range, help and print-to-file options, so only a
        ' printer is chosen.
        PRT1.UseEXDialog = True
        PRT1.AllowCurrentPage = False
        PRT1.AllowSomePages = False
        PRT1.ShowHelp = False
        PRT1.AllowPrintToFile = False
        If PRT1.ShowDialog() = DialogResult.OK Then
            ' Only the printer name is kept. Reset then returns PRT1 to its default settings so
            ' the next button starts clean.
            txtimpresoratraslado.Text = PRT1.PrinterSettings.PrinterName
            PRT1.Reset()
        Else
            PRT1.Dispose()
            Exit Sub
        End If
    End Sub

    Private Sub Txtpromo2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtpromo2.KeyPress
        ' A period (46) or comma (44) goes through Cambiadecimales, and its numeric result is
        ' turned back into a character with Chr.
        If e.KeyChar = Chr(46) Or e.KeyChar = Chr(44) Then
#Disable Warning BC42016 ' Posible conversión de tipo implícita de "Char" a "String".
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
#Enable Warning BC42016 ' Posible conversión de tipo implícita de "Char" a "String".
        End If
        ' Allows digits, backspace (8), Enter (13), comma and period. Every other key becomes
        ' Chr(0), so the box does not insert it.
        Select Case e.KeyChar
            Case "0" To "9", Chr(8), Chr(13), Chr(44), Chr(46)

            Case Else
                e.KeyChar = Chr(0)
        End Select
        ' Enter keeps focus in the same box instead of moving on.
        If e.KeyChar = Chr(13) Then
            txtpromo2.Focus()
        End If

    End Sub

    Private Sub BtnTestVPplain_Click(sender As Object, e As EventArgs) Handles BtnTestVPplain.Click
        ' Stops when no output type is chosen, whether the combo is empty or shows the "No
        ' Definida" placeholder.
        If CmbPlantextVP.Text = "No Definida" Or CmbPlantextVP.Text = "" Then
            MsgBox("¡Debe seleccionar el tipo de salida de archivo!", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If
        Try
            ' PlaINTextVPINT converts the combo text into the argument for MakeListProdTXTorXML. A
            ' True result shows the PRD + RifEmpresa + combo-text name in the message.
            If MakeListProdTXTorXML(PlaINTextVPINT(CmbPlantextVP.Text)) Then
                MsgBox("¡El archivo se almacenó satisfactoriamente en la ruta principal del sistema, de Nombre (PRD" + RifEmpresa.ToString + CmbPlantextVP.Text + ")!", MsgBoxStyle.Information, "Proceso Satisfactorio")
            Else
                MsgBox("¡No se pudo preparar el archivo solicitado!", MsgBoxStyle.Exclamation, "Datos incompletos")
                Exit Sub
            End If
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Preparando archivo de productos")
        End Try
    End Sub

    Private Sub BtnOrdenServicio_Click(sender As Object, e As EventArgs) Handles BtnOrdenServicio.Click
        Exit Sub
    End Sub

    ''' <summary>
    ''' Same printer selection as the transfer-guide button, but the chosen name goes to
    ''' TxtPrinterOrdenservicio.
    ''' </summary>
    Private Sub BtnSelectprintordencser_Click(sender As Object, e As EventArgs) Handles BtnSelectprintordencser.Click
        PRT1.UseEXDialog = True
        PRT1.AllowCurrentPage = False
        PRT1.AllowSomePages = False
        PRT1.ShowHelp = False
        PRT1.AllowPrintToFile = False
        If PRT1.ShowDialog() = DialogResult.OK Then
            TxtPrinterOrdenservicio.Text = PRT1.PrinterSettings.PrinterName
            PRT1.Reset()
        Else
            PRT1.Dispose()
            Exit Sub
        End If
    End Sub

    Private Sub BtnConfig_Click(sender As Object, e As EventArgs) Handles BtnConfig.Click
        ' Any state other than Unchecked, including indeterminate, opens the dialog.
        If Chkdesglosa.CheckState = CheckState.Unchecked Then
            Exit Sub
        Else
            ' Copies the server, database and password-route labels into DataTicketServer before
            ' showing it, so the dialog starts from the current values.
            DataTicketServer.Txtserver.Text = LblTserver.Text
            DataTicketServer.Txtdatabase.Text = LBlTdatabase.Text
            DataTicketServer.TxtRutPass.Text = LblTpassRut.Text
            DataTicketServer.ShowDialog()
        End If
    End Sub

    Private Sub BtnMakeMedios_Click(sender As Object, e As EventArgs) Handles BtnMakeMedios.Click
        ConfMediosPagos.ShowDialog()
    End Sub

    Private Sub BtnCajas_Click(sender As Object, e As EventArgs) Handles BtnCajas.Click
        CajaMain.PreparaCosa(False)
        CajaMain.ShowDialog()
    End Sub

    Private Sub LinkLabel4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        ' Applies a fixed preset of options, but only while the save control tlsave is enabled.
        If Not tlsave.Enabled Then Exit Sub
        Chkeste2.Checked = False
        chkmnotifica.Checked = False
        chkYesF4.Checked = True
        chkyesf2.Checked = True
        chkpreciof7.Checked = True
        chknomasclave.Checked = True
        ChkSelEmpresaStart.Checked = False
    End Sub

    Private Sub Setup_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Clears the shared flag so the reset and rollback actions stay blocked until it is set
        ' again.
        SopDeclneNot = False
        MyBase.Dispose()
    End Sub

    Private Sub BtnResetKets_Click(sender As Object, e As EventArgs) Handles BtnResetKets.Click
        Dim DatoReset As Short

        ' MsgBox returns a MsgBoxResult, which is stored as a Short and compared with
        ' MsgBoxResult.No.
        DatoReset = MsgBox("¿Desea resetear todas las claves y accesos de seguridad?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Resetear Claves")
        If DatoReset = MsgBoxResult.No Then Exit Sub
        ' Even after the user answers Yes, nothing happens unless SopDeclneNot is True.
        If Not SopDeclneNot Then Exit Sub

        Dim ResetProceso As SoportePrivAction = New SoportePrivAction
        If ResetProceso.YouClearPasword Then
            ' The log name is RutaMain + EmpFolder + "Cuentas\Log" + the label text from its
            ' fourth character with "/" removed, plus ".log". For example, "AB/CD/EF" becomes
            ' "CD/EF", then "CDEF", giving LogCDEF.log. Each entry holds the label text, time,
            ' temporary user, shift operator, YoSoy, an action description and the Windows user,
            ' separated by tabs and ending in an empty field.
            GuardarCualquierDato_Append(RutaMain.ToString + EmpFolder + "Cuentas\Log" + Replace(Mid(Main.LblFecaja.Text, 4), "/", "") + ".log", Main.LblFecaja.Text + vbTab + TimeOfDay + vbTab + UsuarioEnMemoriaTemporal + vbTab + OperadorDiariodeTurno + vbTab + YoSoy + vbTab + "Cambio maestro de Password(Todos los Uusarios)" + vbTab + UsuarioWin + vbTab + "")
            MsgBox("¡Cambio realizado Satisfactoriamente!", MsgBoxStyle.Information, "Cambio Realizado en Cliente")
        Else
            MsgBox("¡Cambio No Realizado!", MsgBoxStyle.Exclamation, "Cambio No Realizado")
        End If
    End Sub

    Private Sub btnAtrasar1_Click(sender As Object, e As EventArgs) Handles btnAtrasar1.Click
        ' The answer is kept as Object, and the comparison with MsgBoxResult.No below relies on
        ' late binding.
        Dim YesAstrass As Object = MsgBox("¿Esta seguro que desea atrasar 1 nivel de la versión de la Base de Datos?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Atrasar Versión Base de Datos")
        ' The flag is checked before the answer, so when it is False the method returns whatever
        ' the user chose.
        If Not SopDeclneNot Then Exit Sub
        If YesAstrass = MsgBoxResult.No Then Exit Sub
        Dim conupdatestr As SoportePrivAction = New SoportePrivAction
        ' Passes 1 as the number of levels to move the database version back. The log entry and
        ' success message appear only when the call returns True.
        If conupdatestr.UpGradeDataBase(1) Then
            GuardarCualquierDato_Append(RutaMain.ToString + EmpFolder + "Cuentas\Log" + Replace(Mid(Main.LblFecaja.Text, 4), "/", "") + ".log", Main.LblFecaja.Text + vbTab + TimeOfDay + vbTab + UsuarioEnMemoriaTemporal + vbTab + OperadorDiariodeTurno + vbTab + YoSoy + vbTab + "Reparación atrasada a la base de Datos" + vbTab + UsuarioWin + vbTab + "")
            MsgBox("Base de Datos atrasada a 1 nivel Satisfactoriamente", MsgBoxStyle.Information, "Corregido")
        Else
            MsgBox("¡Cambio No Realizado!", MsgBoxStyle.Exclamation, "Cambio No Realizado")
        End If
    End Sub
End Class
