Imports System.IO
Imports System.Xml.XPath
Imports System.Xml.Serialization
Partial Public Class PlantilladoSmart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Inicia un dictionary con la configuracion de los objetos
    ''' </summary>
    Private Function IniciarConfDictionary(ByVal elName As String) As Boolean
        ' Obtener la ruta completa del archivo de configuración
        Dim FileAdjunt As String = RutaMain.ToString & EmpFolder & "Servicios\" & elName.ToUpper & ".dll"
        ' Clearing first keeps entries from a previously loaded document type from mixing in, and
        ' leaves the dictionary empty whenever this returns early.
        configuracionGuardada.Clear()

        ' If there is no saved file for this name, try to create one from the current layout
        ' before reading.
        If Not System.IO.File.Exists(FileAdjunt) Then
            SaveAllConfiguration(elName)
        End If

        ' Checked again because saving may still leave no file; the dictionary then stays empty
        ' and no control gets saved settings.
        If Not System.IO.File.Exists(FileAdjunt) Then
            Return False
        End If

        ' Leer todas las líneas del archivo en un array
        Dim lineas() As String = System.IO.File.ReadAllLines(FileAdjunt)

        ' Iterar a través de cada línea y convertirla a CheckBoxData
        For Each linea As String In lineas
            ' Cada línea está separada por el carácter |
            Dim datosItem() As String = linea.Split("|"c)
            ' Verificar si la línea contiene el número esperado de datos
            If datosItem.Length > 6 Then
                ' A bad number, a Style outside 0 to 255, a Checked value other than True or
                ' False, or a line with only seven fields throws here, and the catch drops just
                ' that line.
                Try
                    ' Field order is Name|X|Y|Width|Height|Style|Checked|Text, e.g.
                    ' "chkTotalT|120|340|80|17|2|True|Total". A caption containing "|" is cut at
                    ' that character.
                    Dim itemData As CheckBoxData = New CheckBoxData() With {
                        .Name = datosItem(0),
                        .LocationX = Integer.Parse(datosItem(1)),
                        .LocationY = Integer.Parse(datosItem(2)),
                        .SizeWidth = Integer.Parse(datosItem(3)),
                        .SizeHeight = Integer.Parse(datosItem(4)),
                        .ItemStyle = Byte.Parse(datosItem(5)),
                        .statusCheck = Boolean.Parse(datosItem(6)),
                        .Texto = datosItem(7)
                    }
                    ' Agregamos el CheckBoxData al diccionario
                    configuracionGuardada.Add(itemData.Name, itemData)
                Catch ex As Exception
                    ' Si ocurre un error durante la conversión se ignora la línea y se continúa con la siguiente
                End Try
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Prepara el entorno para el tipo de documento.
    ''' </summary>
    Public Sub PreparaEntornoPlantilla(ByVal Ntipo As String, ByVal Elento As String)
        ' Set before DevolverAl, which reads the type back from this label.
        lbltipo.Text = Ntipo
        Dim algo As String = DevolverAl(lbltipo.Text)
        ' The file name is the module prefix plus the uppercased model, so "Factura" with model
        ' "b" loads Servicios\LEB.dll. The result is ignored, so a missing file just means no
        ' saved settings are applied.
        IniciarConfDictionary(algo & Elento.ToUpper)

        lblmodel.Text = Elento
        AsignarHandlersObjetosPanelHeaders()
        AsignarHandlersObjetosItems()
        AsignarHandlersObjetosFinal()
        ' Runs last so it applies the dictionary loaded above for this type and model.
        AplicarConfAllControles()
    End Sub

    ''' <summary>
    ''' Turns the displayed document type into the two-letter prefix of its configuration file.
    ''' Matching is exact and case-sensitive, and any unlisted type falls back to "LE", so it shares
    ''' the invoice files.
    ''' </summary>
    Private Function DevolverAl(ByVal eltipo As String) As String

        Dim Nombremodulo As String = "LE"
        If eltipo = "Factura" Then
            Nombremodulo = "LE"
        ElseIf eltipo = "Factura Remota" Then
            ' Remote invoices use the same prefix as invoices, so both read and write the same
            ' layout file.
            Nombremodulo = "LE"
        ElseIf eltipo = "Orden de Entrega" Then
            Nombremodulo = "OE"
        ElseIf eltipo = "Presupuestos" Then
            Nombremodulo = "PR"
        ElseIf eltipo = "Pedidos" Then
            Nombremodulo = "PE"
        ElseIf eltipo = "Guía de Despacho" Then
            Nombremodulo = "GD"
        ElseIf eltipo = "Guía de Traslado" Then
            Nombremodulo = "GT"
        ElseIf eltipo = "Orden de Servicio" Then
            Nombremodulo = "OS"
        ElseIf eltipo = "Corte de Cuenta" Then
            Nombremodulo = "PF"
        ElseIf eltipo = "Orden de Compra" Then
            Nombremodulo = "OC"
        End If
        Return Nombremodulo
    End Function


End Class
