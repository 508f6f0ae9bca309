Imports System.Globalization
Imports System.IO
Imports System.Threading
Imports MySql.Data.MySqlClient
Imports Selvitix

' The product search (Busqueda) that sales, quotes, purchases, transfers and adjustments open,
' on the schema the program ships (Database/selvitix.sql) loaded into selvitix_sales_db.
Public Class SalesFormsTests
    ''' <summary>
    ''' xUnit builds a new instance of this class for each Fact, so every test starts from a
    ''' database the constructor has just recreated.
    ''' </summary>
    Private Const Base As String = "selvitix_sales_db"

    Public Sub New()
        ' The forms run under the es-ES culture, where the decimal separator is a comma.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-ES")
        ' The program builds its own connections from these ModMain globals, so they must match
        ' Cadena for the forms and the helpers below to reach the same database.
        ModMain.Ser_localHost = "localhost"
        ModMain.UserDordaBexRoot = "root_admin"
        ModMain.PassDordaBexRoot = "secret"
        ModMain.DBGlobal = Base
        ' Runs without a database in the connection string because the database does not exist
        ' yet; the DROP first discards whatever an earlier test left behind.
        Ejecutar("DROP DATABASE IF EXISTS " & Base & "; CREATE DATABASE " & Base, False)
        Using con As New MySqlConnection(Cadena(True))
            ' MySqlScript runs the whole shipped dump statement by statement, giving the test the
            ' program's real tables.
            Call New MySqlScript(con, File.ReadAllText(Path.Combine(Fuente(), "Database", "selvitix.sql"))).Execute()
        End Using
        ' '100' has CABLE in its description and '200' has it in its reference (CABLE-RJ), which
        ' the search test relies on; '300' is under another department and brand.
        Ejecutar("INSERT INTO productos(pcode,pdescribe,preferencia,pexiste,pventa1,piva,pdepartamento,pmarca,pden) VALUES" &
                 "('100','CABLE UTP CAT6','R-77',10,5.5,1,'REDES','ACME',0)," &
                 "('200','CONECTOR RJ45','CABLE-RJ',50,0.25,1,'REDES','ACME',0)," &
                 "('300','TECLADO USB','T-1',3,12,1,'COMPUTACION','OTRA',0)")
    End Sub

    ''' <summary>
    ''' conBase False leaves out the database, as CREATE DATABASE needs.
    ''' </summary>
    Private Shared Function Cadena(conBase As Boolean) As String
        Return "server=localhost;user id=root_admin;password=secret" & If(conBase, ";database=" & Base, "")
    End Function

    ''' <summary>
    ''' Opens a new connection per call and returns the first column of the first row, or Nothing
    ''' for statements that return no rows.
    ''' </summary>
    Private Shared Function Ejecutar(sql As String, Optional conBase As Boolean = True) As Object
        Using con As New MySqlConnection(Cadena(conBase))
            con.Open()
            Return New MySqlCommand(sql, con).ExecuteScalar()
        End Using
    End Function

    <Fact>
    Public Sub BusquedaListsTheProductsWhoseCodeDescriptionOrReferenceHoldTheText()
        Using f As New Busqueda
            ' "CABLE" is in one description and in another product's reference, ordered by description.
            Assert.Equal(2, f.BuscarProductos("cable"))
            ' The grid is indexed as (column, row), with the code in column 0; CABLE UTP CAT6
            ' sorts before CONECTOR RJ45, so '100' comes first.
            Assert.Equal("100", f.Db1.Item(0, 0).Value)
            Assert.Equal("200", f.Db1.Item(0, 1).Value)
            Assert.Equal("ACME", f.Db1.Item(7, 0).Value)
            ' A code matches as well, and the grid's first row now holds the new result.
            Assert.Equal(1, f.BuscarProductos("300"))
            Assert.Equal("TECLADO USB", f.Db1.Item(1, 0).Value)
            ' A quote in the text is a value, not SQL.
            Assert.Equal(0, f.BuscarProductos("x' or '1'='1"))
        End Using
    End Sub

    <Fact>
    Public Sub ACustomerCreatedFromTheSaleIsActive()
        Using f As New ClienteSet
            ' Opens the form for a new customer with ID V99887766, which the query below looks up.
            f.PreparoEntorno(1, "V99887766", 0, "", "", "", "", 0, 0, 0, "")
            f.TxtNombre.Text = "ANA RIVAS"
            ' Accepting saves the customer and also writes its name onto the default ventas form.
            f.btnaceptar.PerformClick()
        End Using
        ' An inactive one (cestado 0) could not be invoiced from PagoNew.
        Assert.Equal(1, CInt(Ejecutar("select cestado from clientes where crif='V99887766'")))
        Assert.Equal("ANA RIVAS", Selvitix.My.MyProject.Forms.ventas.LblNcliente.Text)
    End Sub

    <Fact>
    Public Sub TheKioskListsTheProductsWithTheirPriceAndTakesTheIDFromItsKeypad()
        ModMain.DecTot = 2
        Using f As New AutoPagoPedido
            f.Show()
            ' Setting the text runs the search; "conec" matches only CONECTOR RJ45.
            f.txtSearchProducts.Text = "conec"
            Assert.Equal(1, f.DbBuscar.RowCount)
            ' In this grid the code is in column 1 and the price in column 3.
            Assert.Equal("200", f.DbBuscar.Item(1, 0).Value)
            Assert.Equal(0.25, CDbl(f.DbBuscar.Item(3, 0).Value))
            ' An empty text empties the list instead of listing every product.
            f.txtSearchProducts.Text = ""
            Assert.Equal(0, f.DbBuscar.RowCount)
            ' The customer's ID typed on the keypad.
            f.MontarPanelMain(False)
            f.TabMain.SelectTab(0)
            ' V, 1 and 2 on the keypad build the ID in lbladd.
            f.BtnV.PerformClick()
            f.btn1.PerformClick()
            f.btn2.PerformClick()
            Assert.Equal("V12", f.lbladd.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ACardSaleThroughTheSiTefBridgeIsApprovedWithAReferenceAndRefusedOverTheCardsBalance()
        ModMain.DecTot = 2
        ' The bridge's stand-in at the address the program names, its card holding 100.
        Dim servidor As New Thread(Sub() Puente.Servir(100D, 5000)) With {.IsBackground = True}
        ' A background thread does not keep the test process alive, and the pause lets the bridge
        ' start before the first sale.
        servidor.Start() : Thread.Sleep(500)
        Dim Cobrar = Sub()
                         Using f As New Tpay_GetDatosCard
                             ' Each sale charges 58, so the first fits within the card's 100 and
                             ' leaves 42.
                             f.PrepararEspacios(0, "V12345678", 58, 0, "", "", "", "", "", "77", 5, 0)
                             f.CompraCards_Sitef("12345678", "Corriente", 58, "", "14/12/2026")
                         End Using
                     End Sub
        Cobrar()
        ' The record MediosPagosAdd reads: approved, the operation number as reference, the card type.
        Dim aprobado() As String = Split(New MchSePotocols().ValidarRespuestasPasarellas(5, 1, ModMain.NMerchantParam.ToString(), False), "|")
        Assert.Equal("1", aprobado(0))
        Assert.Equal("000001", aprobado(3))
        Assert.Equal("DEBITO", aprobado(5))
        ' The second sale is more than the 42 left: denied, after the bridge's message box.
        Using t As New System.Windows.Forms.Timer With {.Interval = 200}
            AddHandler t.Tick, Sub()
                                   ' ToList copies OpenForms, so the loop does not run over the
                                   ' live collection while boxes close.
                                   For Each v As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form).ToList()
                                       If v.Modal Then v.DialogResult = System.Windows.Forms.DialogResult.OK
                                   Next
                               End Sub
            t.Start()
            Cobrar()
        End Using
        ' After a refusal, NMerchantParam holds the 199 status and the word rechazado instead of
        ' an approval.
        Assert.StartsWith("199|", ModMain.NMerchantParam.ToString())
        Assert.Contains("|rechazado|", ModMain.NMerchantParam.ToString())
    End Sub
End Class
