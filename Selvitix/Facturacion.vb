' Declares the instance state of the Facturacion partial class: integer counters and coordinates,
' text held in StringBuilder fields, Double amounts, and fixed-size option and payment arrays.
' Option Strict Off allows implicit narrowing conversions and late binding anywhere in this class.
Option Strict Off
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Text
Imports System.Math
Imports System.Drawing.Drawing2D
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports System.Web
Imports System.Web.HttpServerUtility
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports VB = Microsoft.VisualBasic
Imports zxing
Imports zxing.common
Imports zxing.qrcode
Imports System.Globalization.CultureInfo
Imports System.Runtime.Remoting.Channels

Partial Public Class Facturacion

    ''' <summary>
    ''' All three counters are declared together and start at zero, like every other numeric field
    ''' here without an initializer.
    ''' </summary>
    Private MaxItems, ItemsImpresos, ItemsActuales As Integer
    Private CorX As Integer
    Private Cory As Integer
    Private MaximoTotal As Integer
    ''' <summary>
    ''' Objtt has no New, so it stays Nothing until assigned, unlike Objtt1, which gets a ListBox
    ''' when the instance is created.
    ''' </summary>
    Private Objtt As DataGridView
    Private Objtt1 As New ListBox
    Private ax As New CodigosBarraAll
    ''' <summary>
    ''' Every StringBuilder below is created with the instance, so none starts as Nothing; text
    ''' appended to one stays there until it is cleared.
    ''' </summary>
    Private Det_pago1 As New StringBuilder
    Private Clinti1 As New StringBuilder
    Private Cii1 As New StringBuilder
    Private Diri1 As New StringBuilder
    Private Diri2 As New StringBuilder
    Private Tili1 As New StringBuilder
    Private Icorreo1 As New StringBuilder
    Private Itipocon1 As New StringBuilder
    Private FechaEmite1 As New StringBuilder
    Private FechaVence1 As New StringBuilder
    Private Lahora1 As New StringBuilder
    Private vendedor1 As New StringBuilder
    Private Transportes1 As New StringBuilder
    Private CajasBulticos1 As New StringBuilder
    Private FechaAfecta1 As New StringBuilder
    Private NdocAfectado1 As New StringBuilder
    Private MontosPagos1 As New StringBuilder
    Private NdetallesExtras As New StringBuilder
    Private mensajeNuevo1 As New StringBuilder
    Private MonedaSe As New StringBuilder
    Private CuponDesco As New StringBuilder
    Private clintiTercerosSTR As New StringBuilder
    Private ciiTercerosStr As New StringBuilder
    Private DatosImportacion As New StringBuilder
    Private NserieLocal As New StringBuilder

    Private montoSub As Double
    Private prdes1 As Double
    Private Tot_Desc1 As Double
    Private prRec1 As Double
    Private Tot_Recargo1 As Double
    Private Mipago1 As Double
    Private B1 As Double
    Private B2 As Double
    Private B3 As Double
    Private B4 As Double
    Private Be As Double
    Private GastReemb As Double
    Private I1 As Double
    Private I2 As Double
    Private I3 As Double
    Private LocalTaxIGTF As Double
    Private nqtyTotaReallPiezas, MontoApagaraTerceros, B1t, B2t, B3t, B4t, Bet, I1t, I2t, I3t As Double
    Private CodigoClienteNro As Integer
    Private Cond_pago1 As Boolean
    Private Encabeza1 As Boolean
    Private EtipoDoc As Short
    Private VarIstrD As New StringBuilder
    Private PorActual As Integer
    Private Lineamaxima, TipoTicket As Integer
    Private RetIva, RetIslr As Double
    ''' <summary>
    ''' Dim at class level makes this field Private.
    ''' </summary>
    Dim Page1 As Integer
    Dim Esther As New Prod_listados
    Private Cuufe1 As String = ""
    ''' <summary>
    ''' VB array bounds are inclusive, so this holds 91 entries indexed 0 to 90.
    ''' </summary>
    Friend Plt_Opciones(90) As Short ' parametros automaticos
    ''' <summary>
    ''' Four entries, indexed 0 to 3.
    ''' </summary>
    Friend Plt_Datos(3) As String ' para los datos ojo, numeros_lineas, t_papel, todas las demas
    Private LocalVmoneda1 As Double = 0.0
    ''' <summary>
    ''' This array and the next both have upper bound 12, giving 13 slots each.
    ''' </summary>
    Private IValorPagoMontos(12) As Double
    Private IValorPagoDetalles(12) As String
    Private Localcopias As Int16 = 0
    Private TemporalObject As ReciboDatosInlude
    Private Const nmensajeterceros As String = "Este documento se emite de conformidad con lo dispuesto en el artículo 10 de la Ley de IVA."
    Friend isCuadricula As Boolean = False
    ''' <summary>
    ''' The default string comparer makes these keys case-sensitive.
    ''' </summary>
    Private ConfiguracionGuardada As New Dictionary(Of String, CheckBoxData)

End Class
