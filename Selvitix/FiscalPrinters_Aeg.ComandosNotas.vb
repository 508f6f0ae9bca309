' Builds one JSON command per call for the printer and sends it with bEnviar_Mensaje. The commands
' cover credit notes (NC suffix), debit notes (ND suffix) and non-fiscal documents (DNF suffix).
' After a successful send, each sender reads the reply into a 256-character StringBuilder with
' bLeer_Respuesta and lets AdministraResultAEG turn the reply text into the Boolean result. A
' failed send, a failed read or any exception yields False. Text fields go through ReemP and
' nx.CleanStringForUTF8 where noted, and money and quantities go through My_Formati with their
' separators removed, so the printer receives plain digit strings.
Imports System.Text

Partial Public Class FiscalPrinters_Aeg

#Region "Funciones Para Imprimir Documentos Fiscales"

    Private Function Fis_Ncd_SendExtraItem(ByVal itemDescribe As String) As Boolean
        Try
            Dim nRta As Boolean = False
            'comPoNC()ai{“data”:[<item01>,<item02>]} funcion inhabilitada al fiscal, solo aplicable a facturación 
            itemDescribe = ReemP(nx.CleanStringForUTF8(itemDescribe))

            ' The cleaned description becomes the only element of the data array. Several lines
            ' need one call each.
            Dim json As String = "{""cmd"":""comPoNC"",""data"":[""" & itemDescribe & """]}"

            ' If the send fails, the method returns before reading, so no stale reply is parsed.
            Dim enviado As Boolean = bEnviar_Mensaje(json)
            If Not enviado Then Return False

            Dim sbRta As New System.Text.StringBuilder(256)
            ' The builder's capacity of 256 is passed as the maximum reply length. A failed read
            ' leaves nRta False without consulting AdministraResultAEG.
            enviado = bLeer_Respuesta(sbRta, sbRta.Capacity)
            If enviado Then nRta = AdministraResultAEG(sbRta.ToString)

            Return nRta
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function Fis_Ncd_SendFooterInvoice(ByVal itemDescribe As String) As Boolean
        Try
            Dim nRta As Boolean = False

            ' The text is cleaned for UTF-8 before ReemP here, while the extra-item senders clean
            ' it after ReemP.
            itemDescribe = ReemP(nx.CleanStringForUTF8(itemDescribe))
            'pieTiNC()ai{“data”:[<item01>,<item02>,.....]}
            Dim json As String = "{""cmd"":""pieTiNC"",""data"":[""" & itemDescribe & """]}"

            Dim enviado As Boolean = bEnviar_Mensaje(json)
            If Not enviado Then Return False

            Dim sbRta As New System.Text.StringBuilder(256)
            enviado = bLeer_Respuesta(sbRta, sbRta.Capacity)
            If enviado Then nRta = AdministraResultAEG(sbRta.ToString)

            Return nRta
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function Fis_Ncd_SubTotalDctoRec(ByVal ndescoRec As Byte, ByVal nmontoDesoRec As Double) As Boolean
        Try
            Dim nRta As Boolean = False

            ' The amount is formatted to DecTot decimals and both separators are stripped, so the
            ' digits carry the decimals implicitly. If My_Formati gives "12.50" with DecTot 2, the
            ' value sent is 1250.
            Dim nmonto As String = My_Formati(nmontoDesoRec, DecTot, 0)
            nmonto = nmonto.Replace(".", "").Replace(",", "")
            ' A zero amount always sends valor 0 with data 1, whatever type the caller passed.
            If nmontoDesoRec = 0 Then
                nmonto = "0"
                ndescoRec = 1
            End If

            'endPoNC() Cierra el monto total del comprobante y aplica descuento General, Recargo o en algunos casos impuesto.
            Dim json As String = "{""cmd"":""endPoNC"",""data"":" & ndescoRec & ",""valor"":" & nmonto & "}"

            Dim enviado As Boolean = bEnviar_Mensaje(json)
            If Not enviado Then Return False

            Dim sbRta As New System.Text.StringBuilder(256)
            enviado = bLeer_Respuesta(sbRta, sbRta.Capacity)
            If enviado Then nRta = AdministraResultAEG(sbRta.ToString)

            Return nRta
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Takes no input and sends endNC with a fixed data value of 1.
    ''' </summary>
    Private Function Fis_Ncd_CloseDoc() As Boolean
        Try
            Dim nRta As Boolean = False
            'Endncd() -esta funcion se envia cuando se finaliza  el documento 
            Dim json As String = "{""cmd"":""endNC"",""data"":1}"

            Dim enviado As Boolean = bEnviar_Mensaje(json)
            If Not enviado Then Return False

            Dim sbRta As New System.Text.StringBuilder(256)
            enviado = bLeer_Respuesta(sbRta, sbRta.Capacity)
            If enviado Then nRta = AdministraResultAEG(sbRta.ToString)

            Return nRta
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function Fis_Ndb_Header() As Boolean
        Try
            Dim nRta As Boolean = False

            ' Only the address is passed through CleanStringForUTF8. The RIF is inserted as is,
            ' without ReemP, and the other fields go through ReemP only.
            Dim Vec() As String = {NombreEmpresa.ToString, RifEmpresa.ToString, DirEmpresa.ToString, TelEmpresa.ToString, MensajeInAlldocsFiscales.ToString}

            'encND()as{“data”:[<nombre>,<rif>,<direccion>,<telefono>,<mensaje auxiliar>]}
            Dim json As String = "{""cmd"": ""encND"",""data"": [""" & ReemP(Vec(0)) & """,""" & Vec(1) & """,""" & nx.CleanStringForUTF8(ReemP(Vec(2))) & """,""" & ReemP(Vec(3)) & """,""" & ReemP(Vec(4)) & """]}"

            Dim enviado As Boolean = bEnviar_Mensaje(json)
            If Not enviado Then Return False

            Dim sbRta As New System.Text.StringBuilder(256)
            enviado = bLeer_Respuesta(sbRta, sbRta.Capacity)
            If enviado Then nRta = AdministraResultAEG(sbRta.ToString)

            Return nRta
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function Fis_Ndb_SendItem(ByVal itemDescribe As String, ByVal ntax As Byte, ByVal nprecio As Double, ByVal ncant As Double) As Boolean
        Try
            Dim nRta As Boolean = False

            ' ReemP is applied here and again after cleaning.
            itemDescribe = ReemP(itemDescribe)
            'prodND()as{“data”:{“imp”:x,”pre”:xxxx,”can”:xx,”des0”:”xxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxx”}}
            Dim MPrecio As String = My_Formati(nprecio, DecTot, 0)
            ' Prices below 1 lose the first character of the digit string. If the formatted price
            ' were "0.50", the separators come off to give "050", and this step leaves "50".
            MPrecio = MPrecio.Replace(".", "").Replace(",", "")
            If nprecio < 1 Then MPrecio = MPrecio.Substring(1, MPrecio.Length - 1)

            ' Quantity always uses three decimals, independent of DecTot. For example, 0.5
            ' formatted as "0.500" becomes "0500", then "500" once the leading character is
            ' removed.
            Dim Mcant As String = My_Formati(ncant, 3, 0)
            Mcant = Mcant.Replace(".", "").Replace(",", "")
            If ncant < 1 Then Mcant = Mcant.Substring(1, Mcant.Length - 1)
            ' Lgd is the width of the first description field: 60 characters when the quantity is
            ' exactly 1, otherwise 39.
            Dim Lgd As Byte = 39
            If ncant = 1 Then Lgd = 60
            itemDescribe = ReemP(nx.CleanStringForUTF8(itemDescribe))

            Dim UnFor As String = ""
            ' Text beyond Lgd goes into des02, in up to 60 characters. Text beyond Lgd+60 goes
            ' into des03 only when Fis3 is set. For a 130-character text with quantity 2, des01
            ' holds characters 1–39 and des02 holds 40–99. Characters 100–130 go into des03 only
            ' under Fis3, and otherwise are not sent.
            If itemDescribe.Length > Lgd Then
                ' Mid is 1-based, so Lgd + 1 is the first character not already placed in des01.
                UnFor = ",""des02"":""" & Mid(itemDescribe, Lgd + 1, 60) & """"
                Dim lindes03 As Int16 = Lgd + 60
                If itemDescribe.Length > lindes03 And Fis3 Then UnFor += ",""des03"":""" & Mid(itemDescribe, lindes03 + 1, 60) & """"
            End If

            ' The tax code, price and quantity are written as bare JSON numbers. The descriptions
            ' are quoted strings.
            Dim json As String = "{""cmd"":""prodND"",""data"":{""imp"":" & ntax & ",""pre"":" & MPrecio & ",""cant"":" & Mcant & ",""des01"":""" & Left(itemDescribe, Lgd) & """" & UnFor & "}}"

            Dim enviado As Boolean = bEnviar_Mensaje(json)
            If Not enviado Then Return False

            Dim sbRta As New System.Text.StringBuilder(256)
            enviado = bLeer_Respuesta(sbRta, sbRta.Capacity)
            If enviado Then nRta = AdministraResultAEG(sbRta.ToString)

            Return nRta
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function Fis_Ndb_DescRecByItem(ByVal nTipeDesc As Byte, ByVal nRecargo As Boolean, ByVal nMOnto As Double) As Boolean
        Try
            Dim nRta As Boolean = False

            ' Unlike item prices, no leading character is removed for amounts below 1.
            Dim Mspe As String = My_Formati(nMOnto, DecTot, 0)
            Mspe = Mspe.Replace(".", "")
            Mspe = Mspe.Replace(",", "")

            ' Command choice: nTipeDesc 1 selects desMoND, and any other value selects desPoND.
            ' When nRecargo is true these become RecMoND or RecPoND instead.
            Dim ChildCmd As String = "desPoND"
            If nTipeDesc = 1 Then ChildCmd = "desMoND"
            If nRecargo Then
                ChildCmd = "RecPoND"
                If nTipeDesc = 1 Then ChildCmd = "RecMoND"
            End If

            ' The value in data is a bare number, such as 1250 for 12.50 with DecTot 2.
            Dim json As String = "{""cmd"":""" & ChildCmd & """,""data"":" & Mspe & "}"

            Dim enviado As Boolean = bEnviar_Mensaje(json)
            If Not enviado Then Return False

            Dim sbRta As New System.Text.StringBuilder(256)
            enviado = bLeer_Respuesta(sbRta, sbRta.Capacity)
            If enviado Then nRta = AdministraResultAEG(sbRta.ToString)

            Return nRta
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function Fis_Ndb_SendExtraItem(ByVal itemDescribe As String) As Boolean
        Try
            Dim nRta As Boolean = False
            'comPoND()ai{“data”:[<item01>,<item02>]}
            itemDescribe = ReemP(nx.CleanStringForUTF8(itemDescribe))

            ' Same shape as the credit-note extra item, but with the comPoND command.
            Dim json As String = "{""cmd"":""comPoND"",""data"":[""" & itemDescribe & """]}"

            Dim enviado As Boolean = bEnviar_Mensaje(json)
            If Not enviado Then Return False

            Dim sbRta As New System.Text.StringBuilder(256)
            enviado = bLeer_Respuesta(sbRta, sbRta.Capacity)
            If enviado Then nRta = AdministraResultAEG(sbRta.ToString)

            Return nRta
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function Fis_Ndb_SendFooterInvoice(ByVal itemDescribe As String) As Boolean
        Try
            Dim nRta As Boolean = False
            'pieTiND()ai{“data”:[<item01>,<item02>]}
            itemDescribe = ReemP(nx.CleanStringForUTF8(itemDescribe))

            ' The single cleaned line is sent as a one-element array under pieTiND.
            Dim json As String = "{""cmd"":""pieTiND"",""data"":[""" & itemDescribe & """]}"

            Dim enviado As Boolean = bEnviar_Mensaje(json)
            If Not enviado Then Return False

            Dim sbRta As New System.Text.StringBuilder(256)
            enviado = bLeer_Respuesta(sbRta, sbRta.Capacity)
            If enviado Then nRta = AdministraResultAEG(sbRta.ToString)

            Return nRta
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function Fis_Ndb_SubTotalDctoRec(ByVal ndescoRec As Byte, ByVal nmontoDesoRec As Double) As Boolean
        Try
            Dim nRta As Boolean = False

            Dim nmonto As String = My_Formati(nmontoDesoRec, DecTot, 0)
            nmonto = nmonto.Replace(".", "").Replace(",", "")
            ' As with endPoNC, a zero amount forces data 1 and valor 0.
            If nmontoDesoRec = 0 Then
                nmonto = "0"
                ndescoRec = 1
            End If

            'endPoND()jQ{“data”:imp,”valor”:x}
            Dim json As String = "{""cmd"":""endPoND"",""data"":" & ndescoRec & ",""valor"":" & nmonto & "}"

            Dim enviado As Boolean = bEnviar_Mensaje(json)
            If Not enviado Then Return False

            Dim sbRta As New System.Text.StringBuilder(256)
            enviado = bLeer_Respuesta(sbRta, sbRta.Capacity)
            If enviado Then nRta = AdministraResultAEG(sbRta.ToString)

            Return nRta
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function Fis_Ndb_CloseDoc() As Boolean
        Try
            Dim nRta As Boolean = False
            'endND()
            Dim json As String = "{""cmd"":""endND"",""data"":1}"

            Dim enviado As Boolean = bEnviar_Mensaje(json)
            If Not enviado Then Return False

            Dim sbRta As New System.Text.StringBuilder(256)
            enviado = bLeer_Respuesta(sbRta, sbRta.Capacity)
            If enviado Then nRta = AdministraResultAEG(sbRta.ToString)

            Return nRta
        Catch ex As Exception
            Return False
        End Try
    End Function

    Friend Function AEG_CambiarEncabezados(ByVal t1 As String, ByVal t2 As String, ByVal t3 As String, _
                                           ByVal t4 As String, ByVal t5 As String, ByVal t6 As String, _
                                           ByVal t7 As String, ByVal t8 As String) As Boolean
        Return False
    End Function

    Friend Function AEG_CambiarPiedePagina(ByVal t1 As String, ByVal t2 As String, ByVal t3 As String, ByVal t4 As String, _
                                           ByVal t5 As String, ByVal t6 As String, ByVal t7 As String, ByVal t8 As String) As Boolean
        Return False
    End Function

    Private Function AEG_HeaderDocNofiscal() As Boolean
        Try
            Dim nRta As Boolean = False

            'encDNF() fs {“data”:[<nombre>,<rif>,<direccion>,<telefono>,<mensaje auxiliar>]}
            Dim json As String = "{""cmd"": ""encDNF"",""data"": [""" & ReemP(NombreEmpresa.ToString) & """,""" & RifEmpresa.ToString & """,""" & nx.CleanStringForUTF8(ReemP(DirEmpresa.ToString)) & """,""" & ReemP(TelEmpresa.ToString) & """,""" & ReemP(MensajeInAlldocsFiscales.ToString) & """]}"

            Dim enviado As Boolean = bEnviar_Mensaje(json)
            If Not enviado Then Return False

            Dim sbRta As New System.Text.StringBuilder(256)
            enviado = bLeer_Respuesta(sbRta, sbRta.Capacity)
            If enviado Then nRta = AdministraResultAEG(sbRta.ToString)

            Return nRta
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function AEG_OpenDocNofiscal(ByVal xmsgOpen As String) As Boolean
        Try
            Dim nRta As Boolean = False
            'aperDNF()ai{“data”:”<descripcion documento>”}
            Dim json As String = "{""cmd"":""aperDNF"",""data"": """ & xmsgOpen & """}"

            Dim enviado As Boolean = bEnviar_Mensaje(json)
            If Not enviado Then Return False

            Dim sbRta As New System.Text.StringBuilder(256)
            enviado = bLeer_Respuesta(sbRta, sbRta.Capacity)
            If enviado Then nRta = AdministraResultAEG(sbRta.ToString)

            Return nRta
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function AEG_SendItemDocNofiscal(ByVal nformatoWord As String, ByVal xmsgOpen As String) As Boolean
        Try
            Dim nRta As Boolean = False
            nformatoWord = nformatoWord.Trim
            If nformatoWord = "" Then nformatoWord = "efeNorJuIzDNF"
            nformatoWord = "efeNorJuIzDNF"
            'efeNorJuIzDNF()ai{“data”:”<cadena de datos>”}

            Dim json As String = "{""cmd"":""" & nformatoWord & """,""data"":""" & ReemP(nx.CleanStringForUTF8(Left(xmsgOpen, 40))) & """}"

            ' Only the first 40 characters of xmsgOpen are sent. They are cut before cleaning, so
            ' the result after ReemP can differ in length.
            Dim enviado As Boolean = bEnviar_Mensaje(json)
            If Not enviado Then Return False

            Dim sbRta As New System.Text.StringBuilder(256)
            enviado = bLeer_Respuesta(sbRta, sbRta.Capacity)
            If enviado Then nRta = AdministraResultAEG(sbRta.ToString)

            Return nRta
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function AEG_CloseDocNofiscal(ByVal xmsgOpen As String) As Boolean
        Try
            Dim nRta As Boolean = False
            'endDNF()ai{“data”:<cadena de datos>}
            Dim json As String = "{""cmd"":""endDNF"",""data"":""" & ReemP(nx.CleanStringForUTF8(xmsgOpen)) & """}"

            Dim enviado As Boolean = bEnviar_Mensaje(json)
            If Not enviado Then Return False

            Dim sbRta As New System.Text.StringBuilder(256)
            enviado = bLeer_Respuesta(sbRta, sbRta.Capacity)
            If enviado Then nRta = AdministraResultAEG(sbRta.ToString)

            Return nRta
        Catch ex As Exception
            Return False
        End Try
    End Function

#End Region

End Class
