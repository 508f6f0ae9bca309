' Runs the employee payroll window. Loading labels the totals with the currency, fills the
' pay-period list, opens the profile and payroll settings and lists the employees. Creating an
' employee passes guard checks, unlocks the fields through Bloq(False), clears them with Lclear,
' refills the salary profiles from the database and disables the toolbar until save or cancel.
' CONF_perfil_closed writes the profile settings to a flat file with one "Ü"-prefixed value per
' line.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Math
Imports System.Data.Common
Imports ZXing
Imports System

Partial Public Class Empleados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The form is closed and then explicitly disposed, so it cannot be shown again after Salir.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Dispose()
    End Sub
    ''' <summary>
    ''' Turns the toolbar's employee actions on or off as one group; the new-employee flow passes
    ''' False so no other action can start while a record is being edited.
    ''' </summary>
    Public Sub Iconosact(ByVal truep As Boolean)
        tleditemp.Enabled = truep
        tlkillemp.Enabled = truep
        tlDeuda.Enabled = truep
        tlabonar.Enabled = truep
        tlPrepararpagos.Enabled = truep
        tlnuevoemp.Enabled = truep
    End Sub
    ''' <summary>
    ''' Order matters: the profile configuration and profiles load before payroll "01" is opened and
    ''' the full employee list (empty filter) is shown. The two date pickers take
    ''' Main.LblFecaja.Text through implicit conversion, so that label must hold a valid date.
    ''' </summary>
    Private Sub Empleados_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label86.BackColor = MyColorDordaBex
        Label2.Text = IDpais.ToString
        Label16.Text = "Deudas " & Mone.ToString
        Label15.Text = "Ultimo Pago por " & Mone.ToString
        Label38.Text = "Total Cargos " & Mone.ToString
        Label36.Text = "Total Deducciones " & Mone.ToString
        Label35.Text = "Total Pago " & Mone.ToString
        Label52.Text = "Total Pago acumulado en Mes " & Mone.ToString
        Label37.Text = "Sueldo Base " & Mone.ToString
        cmbperiodo.Items.Clear()
        cmbperiodo.Items.Add("Semanal")
        cmbperiodo.Items.Add("Quincenal")
        cmbperiodo.Items.Add("Mensual")
        CONF_Perfil_Open()
        Listar_Perfiles()
        Abrir_Nomina("01")
        Listar_Empleados("")
        lempBorrar()
        Me.TextBox1.Focus()
        Me.Location = New Point(4, 6)
        Text = "Nómina de Empleados"
        date1.Value = Main.LblFecaja.Text
        date2.Value = Main.LblFecaja.Text
    End Sub
    ''' <summary>
    ''' Fills cmbsueldo with "id-DETAIL" entries; for example, a row with emprid 3 and emprdet
    ''' "base" becomes "3-BASE". If the connection cannot be made, the list is left empty and
    ''' nothing is reported. It uses the shared MyData, MyCommand, MyAdapter and CoN objects.
    ''' </summary>
    Private Sub Listar_Sueldos()
        cmbsueldo.Items.Clear()
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select emprid,emprdet from emprofile order by emprid asc;"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim idcant As Integer = 0
            If MyData.Rows.Count > 0 Then
                Dim Con As Integer
                For Con = 0 To MyData.Rows.Count - 1
                    cmbsueldo.Items.Add(MyData.Rows(Con).Item("emprid").ToString & "-" & MyData.Rows(Con).Item("emprdet").ToString.ToUpper)
                Next
            End If
            ' The connection is closed on both the success path and the error path, so the shared
            ' CoN is not left open.
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
            Errores_locales(Err.Number, ex.Message, "Listando perfiles de sueldo")
        End Try
    End Sub
    ''' <summary>
    ''' The handler does nothing while a save is pending (tlsalvar enabled) or a receipt is being
    ''' prepared. It is also blocked with a message while profile setup has tlmodifperfil disabled.
    ''' nuevo = 1 marks the pending save as an insert.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles tlnuevoemp.Click
        If tlsalvar.Enabled = True Then Exit Sub
        If lblestado.Text = "Preparando Recibo" Then Exit Sub
        If tlmodifperfil.Enabled = False Then MsgBox("No puede ejecutar ningún cambio mientras se configura el perfil del módulo", MsgBoxStyle.Exclamation, "Perfil en configuración") : Exit Sub
        nuevo = 1
        lblestado.Text = "Nuevo Empleado"
        Bloq(False)
        Lclear()
        TabC3.SelectTab(0)
        ' The salary profiles load after Lclear, so the combo starts with empty text and a fresh
        ' list.
        Listar_Sueldos()
        Iconosact(False)
        tlnuevoemp.Enabled = False
        Text = "Empleados - Creando Nuevo"
        Me.txtnombre.Focus()
    End Sub
    ''' <summary>
    ''' The first group takes truep directly: ReadOnly for the text boxes and Enabled for the
    ''' deduction controls. Bloq(False) therefore makes the text boxes editable and disables the
    ''' deduction controls.
    ''' </summary>
    Private Sub Bloq(ByVal truep As Boolean)
        txtnombre.ReadOnly = truep
        txtrif.ReadOnly = truep
        txtdir.ReadOnly = truep
        txttel.ReadOnly = truep
        txtcorreo.ReadOnly = truep
        txtobserva.ReadOnly = truep
        chkdescdeuda.Enabled = truep
        chkdiasfalta.Enabled = truep
        chkhorasfalta.Enabled = truep
        ndiasfaltados.Enabled = truep
        nhorasfaltadas.Enabled = truep
        txtdescuentadeuda.Enabled = truep
        lbltotvalor1.Enabled = truep
        lbltotvalor2.Enabled = truep
        lbltotvalor3.Enabled = truep
        lbltotvalor4.Enabled = truep
        lbltotvalor5.Enabled = truep
        ' From here the flag is inverted, so the pay setup controls and the save/cancel buttons
        ' take the opposite state. tlsalvar.Enabled then serves as the "edit in progress" marker
        ' checked by the new-employee handler.
        If truep = True Then truep = False Else truep = True
        cmbsueldo.Enabled = truep
        cmbperiodo.Enabled = truep
        txtfecini.Enabled = truep
        TXTFECHAVACACION.Enabled = truep
        chkdivide.Enabled = truep
        chkprv1.Enabled = truep
        chkprv2.Enabled = truep
        chkprv3.Enabled = truep
        chkprv4.Enabled = truep
        chkprv5.Enabled = truep
        chkprv9.Enabled = truep
        txtislr.Enabled = truep
        tlsalvar.Enabled = truep
        tlcancel.Enabled = truep
    End Sub
    ''' <summary>
    ''' Numeric fields are reset to 0 rather than blank. The start date defaults to the
    ''' cash-register date from Main.LblFecaja, and splitting is checked by default. The receipt
    ''' area is cleared as well through ClearReciboE.
    ''' </summary>
    Private Sub Lclear()
        txtnombre.Text = ""
        txtrif.Text = ""
        txtdir.Text = ""
        txttel.Text = ""
        txtcorreo.Text = ""
        txtobserva.Text = ""
        cmbsueldo.Text = ""
        txtsueldo.Text = 0
        cmbperiodo.Text = ""
        txtquincena.Text = 0
        txtdeuda.Text = 0
        txtfecini.Text = Main.LblFecaja.Text
        chkdivide.CheckState = CheckState.Checked
        txtFechaUltpago.Text = ""
        txtultimopagoS.Text = 0
        txtfechapresta.Text = ""
        TXTFECHAVACACION.Text = ""
        txtdiasfaltados.Text = 0
        txtHorasDescon.Text = 0
        txtperiodoAntes.Text = ""
        TXTPERIODITO.Text = 0
        txtFechaPeriA.Text = ""
        chkprv1.CheckState = CheckState.Unchecked
        chkprv2.CheckState = CheckState.Unchecked
        chkprv3.CheckState = CheckState.Unchecked
        chkprv4.CheckState = CheckState.Unchecked
        chkprv5.CheckState = CheckState.Unchecked
        chkprv9.CheckState = CheckState.Unchecked
        txtislr.Text = 0
        txtacumulamonth.Text = 0
        ClearReciboE()
    End Sub
    ''' <summary>
    ''' Returns True once the file is written. On any error it logs the problem, releases file
    ''' number 1 and returns False. OpenMode.Output replaces the whole file each time.
    ''' </summary>
    Private Function CONF_perfil_closed() As Boolean
        Dim telArch As String = RutaMain.ToString & EmpFolder & "Data\perfilE_01E_.dat"
        Try
            FileOpen(1, telArch, OpenMode.Output)
            ' Line position defines the format: ten tx values (tx8 fills slots 8 to 10), then ten
            ' txp, then ten txa, then numax1-3, cmcal1-8 and numax4.
            PrintLine(1, "Ü" & tx1.Text)
            PrintLine(1, "Ü" & tx2.Text)
            PrintLine(1, "Ü" & tx3.Text)
            PrintLine(1, "Ü" & tx4.Text)
            PrintLine(1, "Ü" & tx5.Text)
            PrintLine(1, "Ü" & tx6.Text)
            PrintLine(1, "Ü" & tx7.Text)
            PrintLine(1, "Ü" & tx8.Text)
            PrintLine(1, "Ü" & tx8.Text)
            PrintLine(1, "Ü" & tx8.Text)
            PrintLine(1, "Ü" & txp1.Text)
            PrintLine(1, "Ü" & txp2.Text)
            PrintLine(1, "Ü" & txp3.Text)
            PrintLine(1, "Ü" & txp4.Text)
            PrintLine(1, "Ü" & txp5.Text)
            PrintLine(1, "Ü" & txp6.Text)
            PrintLine(1, "Ü" & txp7.Text)
            PrintLine(1, "Ü" & txp8.Text)
            PrintLine(1, "Ü" & txp8.Text)
            PrintLine(1, "Ü" & txp8.Text)
            PrintLine(1, "Ü" & txa1.Text)
            PrintLine(1, "Ü" & txa2.Text)
            PrintLine(1, "Ü" & txa3.Text)
            PrintLine(1, "Ü" & txa4.Text)
            PrintLine(1, "Ü" & txa5.Text)
            PrintLine(1, "Ü" & txa6.Text)
            PrintLine(1, "Ü" & txa7.Text)
            PrintLine(1, "Ü" & txa8.Text)
            PrintLine(1, "Ü" & txa8.Text)
            PrintLine(1, "Ü" & txa8.Text)
            PrintLine(1, "Ü" & numax1.Text)
            PrintLine(1, "Ü" & numax2.Text)
            PrintLine(1, "Ü" & numax3.Text)
            PrintLine(1, "Ü" & cmcal1.Text)
            PrintLine(1, "Ü" & cmcal2.Text)
            PrintLine(1, "Ü" & cmcal3.Text)
            PrintLine(1, "Ü" & cmcal4.Text)
            PrintLine(1, "Ü" & cmcal5.Text)
            PrintLine(1, "Ü" & cmcal6.Text)
            PrintLine(1, "Ü" & cmcal7.Text)
            PrintLine(1, "Ü" & cmcal8.Text)
            PrintLine(1, "Ü" & numax4.Text)
            ' Three marker-only lines pad the file to a fixed 45 lines.
            PrintLine(1, "Ü")
            PrintLine(1, "Ü")
            PrintLine(1, "Ü")
            FileClose(1)
            Return True
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Guardando configuración de valores locales")
            ' Closing file number 1 in the handler frees that number, so a later FileOpen(1, ...)
            ' does not fail with the file already open.
            FileClose(1)
            Return False
        End Try
    End Function

End Class
