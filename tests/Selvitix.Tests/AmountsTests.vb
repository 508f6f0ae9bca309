Imports System.Globalization
Imports System.Threading
Imports System.Linq
Imports MySql.Data.MySqlClient
Imports Selvitix

' Amounts, currencies, taxes, numbering and the catalogues (ModMain.40-44, Prod_listados). The
' database tests use selvitix_test_db on the MariaDB at localhost:3306, as DbHelpersTests does.
<Collection("BaseDeDatos")>
Public Class AmountsTests
    Private Const Base As String = "selvitix_test_db"

    Public Sub New()
        ModMain.Ser_localHost = "localhost"
        ModMain.UserDordaBexRoot = "root_admin"
        ModMain.PassDordaBexRoot = "secret"
        ModMain.DBGlobal = Base
        ModMain.DecTot = 2
        Ejecutar("CREATE DATABASE IF NOT EXISTS " & Base, False)
    End Sub

    Private Shared Function Ejecutar(sql As String, Optional conBase As Boolean = True) As Object
        Using con As New MySqlConnection("server=localhost;user id=root_admin;password=secret" & If(conBase, ";database=" & Base, ""))
            con.Open()
            Return New MySqlCommand(sql, con).ExecuteScalar()
        End Using
    End Function

    <Fact>
    Public Sub AnAmountGoesIntoSqlWithAPointUnderACommaCulture()
        Dim antes As CultureInfo = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-VE")
        Try
            Assert.Equal("1234.5", ModMain.PrepararMontosDBLparaDB(1234.5))
            Assert.Equal("-0.0001", ModMain.PrepararMontosDBLparaDB(-0.0001))
            Ejecutar("CREATE TABLE IF NOT EXISTS prueba_montos(pmonto DOUBLE)")
            Ejecutar("DELETE FROM prueba_montos")
            Assert.True(Module1.CrearVarios("INSERT INTO prueba_montos VALUES(" & ModMain.PrepararMontosDBLparaDB(CDbl("1234,56")) & ")", 0))
            Assert.Equal(1234.56, CDbl(Ejecutar("SELECT pmonto FROM prueba_montos")))
        Finally
            Thread.CurrentThread.CurrentCulture = antes
        End Try
    End Sub

    <Fact>
    Public Sub CurrenciesConvertAtTheRatesOfTheOtrmoneyRow()
        Ejecutar("CREATE TABLE IF NOT EXISTS otrmoney(vdecov INT, vnomb1 VARCHAR(40), otipo1 INT, vcambioa1 DOUBLE, vcambiob1 DOUBLE, vnomb2 VARCHAR(40), otipo2 INT, vcambioa2 DOUBLE, vcambiob2 DOUBLE, vnomb3 VARCHAR(40), otipo3 INT, vcambioa3 DOUBLE, vcambiob3 DOUBLE, vnomb4 VARCHAR(40), otipo4 INT, vcambioa4 DOUBLE, vcambiob4 DOUBLE, vnomb5 VARCHAR(40), otipo5 INT, vcambioa5 DOUBLE, vcambiob5 DOUBLE)")
        Ejecutar("DELETE FROM otrmoney")
        Ejecutar("INSERT INTO otrmoney VALUES(10,'USD',0,35,36.5,'EUR',0,38,40,'',0,0,0,'',0,0,0,'',0,0,0)")
        ModMain.Mone.Length = 0 : ModMain.Mone.Append("Bs")
        ModMain.ReCargarTasasdeCambio()

        Assert.Equal(2, ModMain.DevMonedaID("EUR"))
        Assert.Equal("EUR", ModMain.DevMonedaSTR(2))
        Assert.Equal(35.0, ModMain.DevMonedaValorcambioInternaDBL("USD"))
        Assert.Equal(36.5, ModMain.DevMonedaValorcambioDeCobroDBL("USD"))
        ' 365 Bs at 36.5 Bs per dollar are 10 dollars; the local currency is not converted.
        Assert.Equal(10.0, ModMain.LTmonedaCH(ModMain.DevMonedaValorcambioDeCobroDBL("USD"), 365, "USD"))
        Assert.Equal(365.0, ModMain.LTmonedaCH(36.5, 365, "Bs"))
        ' A currency that is not set up has no rate, so the screens hide it.
        Assert.Equal(0.0, ModMain.DevMonedaValorcambioInternaDBL(ModMain.Monex3.ToString))
        Assert.StartsWith("Total USD 10", ModMain.ColetillaTasaCambioFiscal(365, 0))
    End Sub

    <Fact>
    Public Sub ATaxNameGivesItsRateAndBack()
        ModMain.Iva1 = 16 : ModMain.Iva2 = 8 : ModMain.Iva3 = 31
        Dim combo As New System.Windows.Forms.ComboBox
        ModMain.Dev_Tax_ListAdd(combo)
        ' The list is in slot order, and each name gives its slot and today's rate.
        Assert.Equal(2, ModMain.DevTaxNameINT(combo.Items(2).ToString))
        Assert.Equal(8.0, ModMain.DevTaxNowValorDbl(combo.Items(2).ToString))
        Assert.Equal(16.0, ModMain.DevTaxNowValorDbl(ModMain.DevTaxNameSTR(ModMain.DeviceTaxNames.Tax1)))
        Assert.Equal(0.0, ModMain.DevTaxNowValorDbl(ModMain.DevTaxNameSTR(ModMain.DeviceTaxNames.TaxExempt)))
        Assert.Equal(ModMain.DevTaxNameSTR(3), ModMain.DevTaxNowValorSTR(31))
        Assert.Equal("IVANOREG", ModMain.DevTaxNowValorSTR(12))
    End Sub

    <Fact>
    Public Sub AnAmountIsWrittenInWords()
        Assert.Equal("MIL DOSCIENTOS TREINTA Y CUATRO CON 50/100", ModMain.Num2Text(1234.5))
        Assert.Equal("VEINTIUN MILLONES CIEN MIL CON 01/100", ModMain.Num2Text(21100000.01))
        Assert.Equal("CERO CON 99/100", ModMain.Num2Text(0.99))
    End Sub

    <Fact>
    Public Sub ACounterIsRaisedAndGivenBack()
        Dim columnas As String = String.Join(",", Enumerable.Range(1, 27).Select(Function(i) "corre" & i & " INT"))
        Ejecutar("CREATE TABLE IF NOT EXISTS correlos(" & columnas & ")")
        Ejecutar("DELETE FROM correlos")
        Ejecutar("INSERT INTO correlos(corre1,corre18) VALUES(41,7)")
        Ejecutar("UPDATE correlos SET corre2=0")
        Assert.Equal(42, ModMain.AumentarNumbers("a"c))
        Assert.Equal(42, ModMain.LoadSecuencial_Numbers("a"c))
        ModMain.DisminuirNumbers("a"c)
        Assert.Equal(41, CInt(Ejecutar("SELECT corre1 FROM correlos")))
        ' "q", the delivery notes, is the eighteenth counter: the alphabet counts the ñ.
        Assert.Equal(8, ModMain.AumentarNumbers("q"c))
        Assert.Equal(0, ModMain.AumentarNumbers("9"c))
    End Sub

    <Fact>
    Public Sub CataloguesGiveTheCodeOfEachName()
        Dim listados As New Prod_listados
        For Each codigo As Integer In {0, 1, 4, 9, 10, 11, 20}
            Assert.Equal(CByte(codigo), listados.DevCategoriaMedioPagoBYTE(listados.DevCategoriaMedioPagoSTR(codigo)))
        Next
        Assert.Equal(12, ModMain.DevMedioPagoINT(ModMain.DevMedioPagoSTR(12)))
        Assert.Equal(170, listados.Dev_Code_Countries_IntegratedINT("colombia"))
        Assert.Equal("Colombia", listados.Dev_Data_Integrated_Countries(170).nombrPaisSTR)
        Assert.Equal("862", listados.Dev_Data_Integrated_Countries(999).codigoNumPaisSTR)
        Assert.Equal(4, ModMain.TipoDocCompraGastosINT(ModMain.TipoDocCompraGastosSTR(4)))
        Assert.Equal(CByte(3), ModMain.DevTipoDocsOficialByte("NTE"))
        Assert.Equal(7, ModMain.DevGlobalUbicationINT(ModMain.DevGlobalUbicationSTR(7)))
    End Sub
End Class
