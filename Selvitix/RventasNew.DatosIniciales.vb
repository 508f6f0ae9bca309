' Prepares the report form from values handed in by the caller: it fills the two combo lists,
' copies the caller's values into the form's controls, resets the report, then loads the documents
' for those values. The close menu item shuts and disposes the form.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Drawing.Imaging
Imports System.Data.OleDb
Imports Selvitix.DtFacturar


Partial Public Class RventasNew
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

#End Region

    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Friend Sub SetDatosIniciales(ncaja As String, nusuario As String, nfecha1 As String, nfecha2 As String, TituloI As String, movindstr As String, elcriterio As String, lamonedal As String, OpcionesGlobales As Byte)
        Call ListarEstaciones()
        Call ListarOperadores()
        CmbCaja.Text = ncaja
        CmbUsuario.Text = nusuario
        If ncaja = "" Then
            CmbCaja.Text = "Todos"
        End If
        If nusuario = "" Then
            CmbUsuario.Text = "Todos"
        End If
        Mnuseeproductos.Text = "Ver los Items incluidos en Documentos"
        Me.Text = TituloI
        Call InicioKitMonedas()
        Call InicioReporte()
        Call LocalClear()
        ' CDate throws if either date string cannot be parsed.
        Me.Date1.Value = CDate(nfecha1)
        Date2.Value = CDate(nfecha2)
        Me.LblTipoDocs.Text = OpcionesGlobalesDetalleStr(OpcionesGlobales)
        CmbMoving.Text = movindstr
        Me.lblCriterio.Text = elcriterio
        Me.Lblmoneda.Text = lamonedal
        Call CargarRepDocs(nusuario, ncaja, nfecha1, nfecha2, Me.CmbMoving.Text, Me.lblCriterio.Text, False, False, lamonedal, OpcionesGlobales)
        Me.Location = New Point(3, 5)
    End Sub

End Class
