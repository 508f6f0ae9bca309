' Loads the setup form's option lists after confirming that the global database holds
' configuration rows. CargarSetup opens the shared connection CoN through ConectaLe, reads table
' FIJOS into the shared MyData through MyCommand and MyAdapter, and stops with a critical message
' if no row comes back. When rows exist, it rebuilds each combo box from fixed captions or helper
' lookups, several of them keyed by the country code. It then calls Mi_carga(False) followed by
' Mi_carga(True). On both paths the connection is closed before the country data, mail options and
' station list are filled.
Partial Public Class Setup
    Inherits System.Windows.Forms.Form

    Private Sub CargarSetup()
        ' cargando SetUp
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Exit Sub
        End If

        ' A fresh table on each call keeps Fill from adding rows to those of an earlier load.
        MyData = New DataTable   'Create datatable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "Select * FROM FIJOS;"
        MyAdapter.SelectCommand = MyCommand

        Try
            MyAdapter.Fill(MyData)

            ' An empty FIJOS is treated as a missing database; Mi_carga(False) still runs, but
            ' none of the lists below are rebuilt.
            If MyData.Rows.Count = 0 Then
                MsgBox("No se encuentra la Base de Datos", MsgBoxStyle.Critical, "No existe Base de datos")
                Call Mi_carga(False)
            Else

                ' Each list is cleared before its items are added, so calling CargarSetup again
                ' does not duplicate entries; the order of the Add calls sets each entry's index,
                ' e.g. "IBM" is index 2.
                cmbgavetamodelo.Items.Clear()
                cmbgavetamodelo.Items.Add("No Definida")
                cmbgavetamodelo.Items.Add("Genérica")
                cmbgavetamodelo.Items.Add("IBM")


                cmbdisplay.Items.Clear()
                cmbdisplay.Items.Add("No Definido")
                cmbdisplay.Items.Add("LCD 20x20")

                CmbPlantextVP.Items.Clear()
                CmbPlantextVP.Items.Add(PlaINTextVPSTR(0))
                CmbPlantextVP.Items.Add(PlaINTextVPSTR(1))
                CmbPlantextVP.Items.Add(PlaINTextVPSTR(2))

                Dim Losamor As New Balanzas_all
                Losamor.PesoOnly_ListAll(cmbbalanzadigital)

                cmbpedido.Items.Clear()
                cmbpedido.Items.Add("Ticket")
                cmbpedido.Items.Add("Ticket Mini")
                cmbpedido.Items.Add("Ticket SF 40")
                cmbpedido.Items.Add("Ticket SF 30")
                cmbpedido.Items.Add("Carta I")


                CmbpresuModelo.Items.Clear()
                CmbpresuModelo.Items.Add("Estandar")
                CmbpresuModelo.Items.Add("Completo")
                CmbpresuModelo.Items.Add("Ticket")
                CmbpresuModelo.Items.Add("Ticket Mini")

                CmbOrdenesServicio.Items.Clear()
                CmbOrdenesServicio.Items.Add("Estandar")
                CmbOrdenesServicio.Items.Add("Ticket")
                CmbOrdenesServicio.Items.Add("Ticket Mini")

                CmbOrdenCompra.Items.Clear()
                CmbOrdenCompra.Items.Add("Estandar")
                CmbOrdenCompra.Items.Add("Ticket")
                CmbOrdenCompra.Items.Add("Ticket Mini")


                cmbguiatraslado.Items.Clear()
                cmbguiatraslado.Items.Add("Estandar")
                cmbguiatraslado.Items.Add("Completo")
                cmbguiatraslado.Items.Add("Ticket")
                cmbguiatraslado.Items.Add("Ticket Mini")
                cmbguiatraslado.Items.Add("Ticket SF 40")
                cmbguiatraslado.Items.Add("Ticket SF 30")

                cmbremotafact.Items.Clear()
                cmbremotafact.Items.Add("Forma Libre Carta")
                cmbremotafact.Items.Add("Forma Libre Ticket A")
                cmbremotafact.Items.Add("Forma Libre Ticket B")
                cmbremotafact.Items.Add("Ticket Extendido SF 40 Car")
                cmbremotafact.Items.Add("Ticket Extendido SF 30 Car")

                cmbtiporecibos.Items.Clear()
                cmbtiporecibos.Items.Add("Ticket")
                cmbtiporecibos.Items.Add("Ticket Mini")
                cmbtiporecibos.Items.Add("Ticket SF 40")
                cmbtiporecibos.Items.Add("Ticket SF 30")
                cmbtiporecibos.Items.Add("Carta I")
                cmbtiporecibos.Items.Add("No Aplica")

                cmbmonedal.Items.Clear()
                cmbmonedal.Items.Add(DevPromoMonedalStr(0))
                cmbmonedal.Items.Add(DevPromoMonedalStr(1))
                cmbmonedal.Items.Add(DevPromoMonedalStr(2))

                CmbCreditLimit.Items.Clear()
                CmbCreditLimit.Items.Add(DevLimitCreditSTR(0))
                CmbCreditLimit.Items.Add(DevLimitCreditSTR(1))
                CmbCreditLimit.Items.Add(DevLimitCreditSTR(2))
                CmbCreditLimit.Items.Add(DevLimitCreditSTR(3))

                CmbSucursales.Items.Clear()
                CmbSucursales.Items.Add(DevAfiliatedySucursalesSTR(0))
                CmbSucursales.Items.Add(DevAfiliatedySucursalesSTR(1))
                CmbSucursales.Items.Add(DevAfiliatedySucursalesSTR(2))
                ' The first entry is shown as the default text; cmbfiliales gets the same default
                ' below.
                CmbSucursales.Text = DevAfiliatedySucursalesSTR(0)

                cmbfiliales.Items.Clear()
                cmbfiliales.Items.Add(DevAfiliatedySucursalesSTR(0))
                cmbfiliales.Items.Add(DevAfiliatedySucursalesSTR(1))
                cmbfiliales.Items.Add(DevAfiliatedySucursalesSTR(2))

                cmbfiliales.Text = DevAfiliatedySucursalesSTR(0)


                ' The country code goes into the label and comes back out through Val, so the
                ' lookups below read whatever the label holds; Val yields 0 for non-numeric text.
                lblidcountry.Text = CStr(MyCodeCountry)

                Amar.Country_list_integred(cmbcountry)
                Amar.Dev_printerInvoice_integred(cmfacturaaqui, Val(lblidcountry.Text))
                Amar.Dev_printerInvoice_integred(cmfacturaaquiAlterna, Val(lblidcountry.Text))
                Amar.Dev_OrdenEntrega_integred(cmborden, Val(lblidcountry.Text))
                Amar.Dev_OrdenEntrega_integred(cmbguiadespacho, Val(lblidcountry.Text))
                Amar.Dev_HuellaDigitalIntegreted(CmbLectorHuellas)

                Call ListarMonedas(cmbmoneda, 0)
                cmbuseriva.Items.Clear()

                ' Seven slots, 0 to 6, are queried and empty results are skipped, so a combo index
                ' matches its slot only while no earlier slot was empty; e.g. if slot 1 is empty,
                ' slot 2 lands at index 1.
                For cols As Integer = 0 To 6

                    Dim valor As String = ElTipo_Contribuyente(cols, MyCodeCountry)

                    If valor <> "" Then
                        cmbuseriva.Items.Add(valor)
                    End If

                Next

                cmbcontrasenaitems.Items.Clear()
                cmbcontrasenaitems.Items.Add(DevContrasenaDevItemSTR(0))
                cmbcontrasenaitems.Items.Add(DevContrasenaDevItemSTR(1))
                cmbcontrasenaitems.Items.Add(DevContrasenaDevItemSTR(2))


                ' All lists are filled before these two calls, which run in the order False then
                ' True.
                Call Mi_carga(False)
                Call Mi_carga(True)

            End If
            ' This close runs on both branches, so the three calls below run after the connection
            ' is closed, even when FIJOS was empty.
            Call CN_Close(CoN)


            ' The id is read from the label, which is only set on the non-empty branch; otherwise
            ' the label keeps whatever text it had before.
            RellenarDataCountry_ByID(Val(lblidcountry.Text))

            LLenarMailOPTSend(lbldatosenviasend.Text)

            ListarEstacionesAll(cmbEquipoDefault)

        Catch ex As Exception
            ' Any exception, including one from the steps after the If, ends the load with only
            ' the connection closed and the error message shown.
            Call CN_Close(CoN)
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub


End Class
