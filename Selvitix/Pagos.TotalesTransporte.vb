Imports MySql.Data.MySqlClient
Partial Friend Class Pagos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copia otra vez los totales de la venta recalculada (ventas.AutosumaFac) a la pantalla.
    ''' </summary>
    Friend Sub IClonInf()
        lblsub.Text = ventas.LBLSUBtotal.Text
        lblfinal.Text = ventas.Lbltotalventa.Text
        lblprd.Text = Format(CDbl(ventas.lbldpor.Text), "0.00")
        lbliva.Text = ventas.lblimpuestos.Text
        lbldesc1.Text = ventas.lbldesc.Text
        lblrecar.Text = ventas.lblrecarga.Text
    End Sub

    ''' <summary>
    ''' Llena cmbtramsporte con los transportes ya usados en las ventas (ventas.ftransporte).
    ''' </summary>
    Private Sub IniciarTransporte()
        Dim Actual As String = cmbtramsporte.Text
        cmbtramsporte.Items.Clear()
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Dim Comando As New MySqlCommand("select distinct ftransporte from ventas where ftransporte<>@vacio order by ftransporte", CoN)
        Comando.Parameters.AddWithValue("@vacio", "")
        Try
            Using Lector As MySqlDataReader = Comando.ExecuteReader()
                While Lector.Read()
                    cmbtramsporte.Items.Add(Lector("ftransporte").ToString)
                End While
            End Using
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        End Try
        cmbtramsporte.Text = Actual
    End Sub
End Class
