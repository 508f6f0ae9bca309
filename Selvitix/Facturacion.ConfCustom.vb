' Loads a saved custom checkbox layout for a named service from a pipe-delimited text file under
' the company's Servicios folder. It fills ConfiguracionGuardada and reports whether any entry
' loaded.
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient
Imports System.IO
Imports System.IO.Ports
Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Security.Cryptography

Imports VmaxComVe'Audumatica
Imports DFiscalCOM'AccesoTFHKA
Imports DTPDFiscalCOM.DTPDFiscalCOM'DTPDAccesoImpresora

Imports Merchant.Web.Controls'Banesco
Imports Banesco.Web'Banesco

Imports zxing'QR
Imports zxing.common'QR
Imports zxing.QrCode'QR
Imports zxing.QrCode.Internal'QR

Imports Selvitix.TfHKAComunicaciones

Imports Selvitix.TfHKAImpresoras


Partial Public Class Facturacion
    Private Function AbrirLocalConfCustom(ByVal elname As String) As Boolean
        ' The name is uppercased and given a .dll extension, although the file is read as plain
        ' text lines.
        Dim rutefile As String = RutaMain.ToString & EmpFolder & "Servicios\" & elname.ToUpper() & ".dll"
        ' Cleared first, so a missing file or a file with no usable lines leaves no stale entries.
        ConfiguracionGuardada.Clear()
        If Not System.IO.File.Exists(rutefile) Then
            MsgBox("No Existe una configuración personalizada disponible", MsgBoxStyle.Exclamation, "Error el obtener plantilla de configuración")
            Return False
        End If

        Dim lineData() As String = System.IO.File.ReadAllLines(rutefile)
        Dim elresul As Boolean = False
        Dim splfil() As String
        For Each linfil In lineData
            splfil = linfil.Split("|"c)
            If splfil.Length > 6 Then
                ' Any line whose fields fail to parse or add is skipped silently.
                Try
                    ' Fields are name, X, Y, width, height, style, checked and text. A line
                    ' "a|10|20|…" places the box at 35,45.
                    Dim on3 As New CheckBoxData With {.Name = splfil(0), .LocationX = Integer.Parse(splfil(1)) + 25, .LocationY = Integer.Parse(splfil(2)) + 25, .SizeWidth = Integer.Parse(splfil(3)), .SizeHeight = Integer.Parse(splfil(4)), .ItemStyle = CByte(Integer.Parse(splfil(5))), .statusCheck = Boolean.Parse(splfil(6)), .Texto = splfil(7)}
                    ConfiguracionGuardada.Add(on3.Name, on3)
                Catch ex As Exception

                End Try
            End If
        Next
        ' Any single loaded line is enough for True.
        If ConfiguracionGuardada.Count > 0 Then elresul = True
        Return elresul
    End Function
End Class
