Imports System.Web
Imports System.Net
Imports System.Text
Imports System.IO
Imports System.Windows.Forms
Public Class FctDig_TheFhkaVE
	''' <summary>
	''' The credentials come from settings fields 0 and 1 (AbrirConfLocal). The token and its expiry
	''' text come from the token file (Open_TokenLokal) or from an authentication reply, and
	''' Save_TokenLokal writes them back. An empty TfhTokenMain is the only condition the remote
	''' operations check before calling ObtenerTokenValid, so a token that expires while in memory
	''' is sent unchanged until a 401 reply triggers RenewTokenValid. EmailAlternativo is settings
	''' field 2; it replaces an empty customer email in ProcesarRetencion and ProcesaInvoice.
	''' </summary>
	Private NuserTfhkaLocal, NpassTfhkaLocal, TfhTokenMain, DateExpireToken, EmailAlternativo As String
	''' <summary>
	''' AbrirConfLocal sets this to 1 only when settings field 3 holds the exact text "Enviar Email
	''' al cliente", and to 0 otherwise.
	''' </summary>
	Private EnviarEmailconFct As Byte
	''' <summary>
	''' True only when settings field 4 holds the exact text "Enviar Items del documento".
	''' </summary>
	Private ItemsDeatails As Boolean
	''' <summary>
	''' NroSucursal is settings field 18 and is sent as the "sucursal" value of issued documents.
	''' LocalAnswer is overwritten at the start of each AdministraResultado call, so it describes
	''' only the latest reply; callers read it right after that call.
	''' </summary>
	Private NroSucursal As String, LocalAnswer As String = ""
	''' <summary>
	''' Demo base address returned by GetLinkDefault. No request reads it; all of them build their
	''' address from UrlLink.
	''' </summary>
	Dim LlinkkDefault As String = "https://demoemision.thefactoryhka.com.ve/api/"
	''' <summary>
	''' Settings field 19. Endpoint names such as "Emision" or "Anular" are appended directly to it,
	''' so the stored value needs its trailing "/".
	''' </summary>
	Private UrlLink As String
	''' <summary>
	''' Counts 401 failures seen by PostComProcesar, cycling 0→1→2→0. When a 401 reply arrives and
	''' the counter is above 0, the AdministraResultado methods renew the token and reset the
	''' counter, so with them in the path the first 401 already triggers a renewal.
	''' </summary>
	Private RepeatValidTok As Short = 0

	''' <summary>
	''' Returns True when a usable token is held afterwards: either the cached one, still before its
	''' expiry, or a newly issued one.
	''' </summary>
	Friend Function CheckConexionTheFactoryHha() As Boolean
		Return ObtenerTokenValid()
	End Function
	Friend Function CheckCorrelativos() As Boolean
		Return ObtenerCorrelativos()
	End Function
	Friend Function GetLinkDefault() As String
		Return LlinkkDefault
	End Function
	''' <summary>
	''' Cancels an issued document. Idtipoc maps 1→"02", 2→"03", 3→"04", 4→"05", 5→"06", and any
	''' other value to "01"; this is the only numeric mapping in the class that reaches "06". On
	''' success it returns "201|true||" followed by the service message. On failure it returns
	''' "199|" plus whatever LocalAnswer holds.
	''' </summary>
	Friend Function AnularInvoice(ByVal Nserie As String, ByVal Idtipoc As Short, ByVal NroFactura As String, ByVal NroControl As String, ByVal Observaciones As String, ByVal Nfecha As String, Nhora As String) As String
		Dim ErrorUpdating As String = "Error de proceso de facturaçión al recuperar el numero de Documento"
		If TfhTokenMain = "" Then ObtenerTokenValid()
		Dim NroFactura_estatusSend As Byte = 1
		Dim NroFctlocal As String = NroFactura
		Dim Idtipodoc As String = "01" 'NroDebitoLocal
		If Idtipoc = 1 Then
			Idtipodoc = "02"
		ElseIf Idtipoc = 2 Then
			Idtipodoc = "03"
		ElseIf Idtipoc = 3 Then
			Idtipodoc = "04"
		ElseIf Idtipoc = 4 Then
			Idtipodoc = "05"
		ElseIf Idtipoc = 5 Then
			Idtipodoc = "06"
		Else
			Idtipodoc = "01"
		End If
		Dim ResultadoSalidaInvoice As String = "199|Error no Identificado"
		Dim elJsonDatos As New StringBuilder
		Dim HoraAnula As String = Now.ToString("hh:mm:ss tt")
		' The cancellation hour always comes from the local clock at call time. When the culture
		' writes its day designator as "p. m." or "a. m." with a non-breaking space (character
		' 160), this turns "03:15:09 p. m." into "03:15:09 pm". Other designators, such as "PM",
		' pass through unchanged.
		HoraAnula = HoraAnula.Replace("p." & ChrW(160) & "m.", "pm").Replace("a." & ChrW(160) & "m.", "am")
		elJsonDatos.Clear()
		elJsonDatos.Append("{""serie"":""" & Nserie & """,""tipoDocumento"":""" & Idtipodoc & """,""numeroDocumento"":""" & NroFctlocal & """,""motivoAnulacion"":""" & Observaciones & """,""fechaAnulacion"":""" & Nfecha & """,""horaAnulacion"":""" & HoraAnula & """}")
		Dim Puri As String = UrlLink & "Anular"
		Dim resultpost As String = PostComProcesar(Puri, elJsonDatos.ToString, "Bearer " & TfhTokenMain)
		' This uses AdministraResultadoAnular instead of AdministraResultadoTfhka. That method
		' reads only codigo and mensaje, not the resultado numbering fields.
		If AdministraResultadoAnular(resultpost) Then
			ResultadoSalidaInvoice = "201|" & LocalAnswer
		Else
			ResultadoSalidaInvoice = "199|" & LocalAnswer
		End If
		Return ResultadoSalidaInvoice
	End Function
	''' <summary>
	''' Registers one number range, NDocInicia to NDocFin, for a series and type. Idtipoc maps
	''' 1→"02" through 4→"05"; 5 and any other value fall to "01". The result follows
	''' AdministraResultadoTfhka: "201|true||…" on success, "199|…" otherwise.
	''' </summary>
	Friend Function AsignarNumeraciones(ByVal Nserie As String, Idtipoc As Short, ByVal NDocInicia As String, ByVal NDocFin As String) As String
		Dim ErrorUpdating As String = "Error de proceso de facturaçión al recuperar el numero de Documento"
		If TfhTokenMain = "" Then ObtenerTokenValid()
		Dim Idtipodoc As String = "01" 'NroDebitoLocal
		If Idtipoc = 1 Then
			Idtipodoc = "02"
		ElseIf Idtipoc = 2 Then
			Idtipodoc = "03"
		ElseIf Idtipoc = 3 Then
			Idtipodoc = "04"
		ElseIf Idtipoc = 4 Then
			Idtipodoc = "05"
		Else
			Idtipodoc = "01"
		End If
		Dim ResultadoSalidaInvoice As String = "199|Error no Identificado"
		Dim elJsonDatos As New StringBuilder
		elJsonDatos.Clear()
		' The range is the only element of the detalleAsignacion array. Both limits are sent as
		' text, exactly as passed.
		elJsonDatos.Append("{""detalleAsignacion"":[{""serie"":""" & Nserie & """,""tipoDocumento"":""" & Idtipodoc & """,""numeroDocumentoInicio"":""" & NDocInicia & """,""numeroDocumentoFin"":""" & NDocFin & """}]}")
		Dim Puri As String = UrlLink & "AsignarNumeraciones"
		Dim resultpost As String = PostComProcesar(Puri, elJsonDatos.ToString, "Bearer " & TfhTokenMain)
		If AdministraResultadoTfhka(resultpost) Then
			ResultadoSalidaInvoice = "201|" & LocalAnswer
		Else
			ResultadoSalidaInvoice = "199|" & LocalAnswer
		End If
		Return ResultadoSalidaInvoice
	End Function
	''' <summary>
	''' Sends a document by email. Unlike the numeric Idtipoc used for cancelling and numbering,
	''' this takes letter codes: "NCD"→"02", "NDB"→"03", "NTE"→"04", "RIV"→"05", and anything else,
	''' including an empty string, →"01". DescargarDocInvoice and RatrearEmailInvoice repeat the
	''' same mapping.
	''' </summary>
	Friend Function EnviarEmailInvoice(ByVal Nserie As String, IDTipoc As String, ByVal NroControl As String, emailstr As String, Nrodoc As String) As String
		Dim ResultadoSalidaInvoice As String = "199|Error no Identificado"
		If TfhTokenMain = "" Then ObtenerTokenValid()
		Dim Idtipodoc As String = "01" 'NroDebitoLocal
		If IDTipoc = "NCD" Then
			Idtipodoc = "02"
		ElseIf IDTipoc = "NDB" Then
			Idtipodoc = "03"
		ElseIf IDTipoc = "NTE" Then
			Idtipodoc = "04"
		ElseIf IDTipoc = "RIV" Then
			Idtipodoc = "05"
		Else
			Idtipodoc = "01"
		End If
		Dim elJsonDatos As New StringBuilder
		elJsonDatos.Clear()
		' emailstr becomes the single element of the "correos" array, so a string holding several
		' comma-separated addresses is sent as one entry. Nrodoc, not NroControl, identifies the
		' document.
		elJsonDatos.Append("{""serie"":""" & Nserie & """,""tipoDocumento"":""" & Idtipodoc & """,""numeroDocumento"":""" & Nrodoc & """,""correos"": [""" & emailstr & """]}")
		Dim Puri As String = UrlLink & "Correo/Enviar"
		Dim resultpost As String = PostComProcesar(Puri, elJsonDatos.ToString, "Bearer " & TfhTokenMain)
		If AdministraResultadoTfhka(resultpost) Then
			ResultadoSalidaInvoice = "201|" & LocalAnswer
		Else
			ResultadoSalidaInvoice = "199|" & LocalAnswer
		End If
		Return ResultadoSalidaInvoice
	End Function
	''' <summary>
	''' Requests a document file of type TipoArchivo and reports only whether the service answered
	''' with HTTP 200 and codigo 200. Any exception inside, including a reply that is not JSON or a
	''' non-numeric codigo, is caught and yields False with no message box.
	''' </summary>
	Friend Function DescargarDocInvoice(ByVal Nserie As String, IDTipoc As String, ByVal NroControl As String, Nrodoc As String, TipoArchivo As String) As Boolean
		Dim resultado As Boolean
		Try

			If TfhTokenMain = "" Then ObtenerTokenValid()
			Dim Idtipodoc As String = "01" 'NroDebitoLocal
			If IDTipoc = "NCD" Then
				Idtipodoc = "02"
			ElseIf IDTipoc = "NDB" Then
				Idtipodoc = "03"
			ElseIf IDTipoc = "NTE" Then
				Idtipodoc = "04"
			ElseIf IDTipoc = "RIV" Then
				Idtipodoc = "05"
			Else
				Idtipodoc = "01"
			End If
			Dim elJsonDatos As New StringBuilder
			elJsonDatos.Clear()
			elJsonDatos.Append("{""serie"":""" & Nserie & """,""tipoDocumento"":""" & Idtipodoc & """,""numeroDocumento"":""" & Nrodoc & """,""tipoArchivo"":""" & TipoArchivo & """}")
			Dim Puri As String = UrlLink & "DescargaArchivo"
			Dim resultpost As String = PostComProcesar(Puri, elJsonDatos.ToString, "Bearer " & TfhTokenMain)
			' Appending "|" guarantees at least two elements, so valordeta(1) exists even when the
			' response had no separator. The whole body, pipes included, is parsed as JSON.
			Dim valordeta() As String = Split(resultpost & "|", "|", 2)
			valordeta(1) = valordeta(1).TrimEnd("|"c)
			'valordeta0= 201 afirmativo, numero de generacion del id de la notas de debito
			'valordeta1= Json Recibido de la Fiscal
			Dim serializerJ As New Script.Serialization.JavaScriptSerializer()
			' When PostComProcesar failed, valordeta(1) holds exception text, which is not JSON.
			' Deserialize then throws, and the Catch below returns False without showing anything.
			Dim objs As ResponseDataDescarga = serializerJ.Deserialize(Of ResponseDataDescarga)(valordeta(1))
			Dim aproboinvoice As Boolean = True
			Dim PrinTic As String = objs.mensaje & ", Error: " & objs.codigo
			Dim procesook As Boolean = False
			' "201" here means PostComProcesar saw HTTP 200, or a real 201. Other statuses that do
			' not throw, such as 204, land in the Else branch.
			If valordeta(0) = "201" Then
				Dim elreso As String = objs.archivo
				' CDbl accepts both "200" and 200. Text that is not a number throws and ends in
				' the Catch.
				If 200 = CDbl(objs.codigo) Then
					procesook = True
				Else
					MsgBox(PrinTic, MsgBoxStyle.Exclamation, "Resultado con Errores")
				End If
			Else
				LocalAnswer = "199|" & PrinTic & "|"
				MsgBox(PrinTic, MsgBoxStyle.Exclamation, "Resultado con Errores")
			End If
			resultado = procesook

		Catch ex As Exception

			resultado = False
		End Try
		Return resultado
	End Function
	''' <summary>
	''' Tracks a sent document, using the same letter-code mapping as EnviarEmailInvoice. NroControl
	''' is the value that fills "numeroDocumento" in this request. The result string follows
	''' AdministraResultadoTfhka.
	''' </summary>
	Friend Function RatrearEmailInvoice(ByVal Nserie As String, IDTipoc As String, ByVal NroControl As String) As String
		Dim ResultadoSalidaInvoice As String = "199|Error no Identificado"
		If TfhTokenMain = "" Then ObtenerTokenValid()
		Dim Idtipodoc As String = "01" 'NroDebitoLocal
		If IDTipoc = "NCD" Then
			Idtipodoc = "02"
		ElseIf IDTipoc = "NDB" Then
			Idtipodoc = "03"
		ElseIf IDTipoc = "NTE" Then
			Idtipodoc = "04"
		ElseIf IDTipoc = "RIV" Then
			Idtipodoc = "05"
		Else
			Idtipodoc = "01"
		End If
		Dim elJsonDatos As New StringBuilder
		elJsonDatos.Clear()
		elJsonDatos.Append("{""serie"":""" & Nserie & """,""tipoDocumento"":""" & Idtipodoc & """,""numeroDocumento"":""" & NroControl & """}")
		Dim Puri As String = UrlLink & "Rastreo"
		Dim resultpost As String = PostComProcesar(Puri, elJsonDatos.ToString, "Bearer " & TfhTokenMain)
		If AdministraResultadoTfhka(resultpost) Then
			ResultadoSalidaInvoice = "201|" & LocalAnswer
		Else
			ResultadoSalidaInvoice = "199|" & LocalAnswer
		End If
		Return ResultadoSalidaInvoice
	End Function

	''' <summary>
	''' Turns a "status|body" string from PostComProcesar into a Boolean and fills LocalAnswer for
	''' the caller. Empty input and a 401 reply return False without parsing. Any exception during
	''' parsing, including a missing resultado object on a codigo "200" reply, returns False and
	''' leaves LocalAnswer at its default. Only status "201" with codigo "200" returns True.
	''' </summary>
	Friend Function AdministraResultadoTfhka(ByVal errltexto As String) As Boolean
		' Default of nine pipe-separated fields. A caller that prefixes "199|" then returns
		' "199|199|Sin datos recibidos|0|0|0|0|0|0|0" when nothing more specific was set.
		LocalAnswer = "199|Sin datos recibidos|0|0|0|0|0|0|0"

		If errltexto = "" Then

			Return (False)
		End If
		Try
			' Same split as in DescargarDocInvoice: the status before the first pipe, the full
			' body after it.
			Dim valordeta() As String = Split(errltexto & "|", "|", 2)
			valordeta(1) = valordeta(1).TrimEnd("|"c)
			Dim Isok As String = valordeta(1)
			' A 401 reaches here as "199|" plus the exception text, so this compares against the
			' framework's localized message and matches it only word for word. The token is
			' renewed but the request is not retried; the caller gets False and must call again.
			If Isok = "Error en el servidor remoto: (401) No autorizado." Then
				LocalAnswer = "199|" & Isok & "|0|0|0|0|0|0|0"
				If RepeatValidTok > 0 Then RenewTokenValid() : RepeatValidTok = 0
				Return (False)
			End If
			'valordeta0= 201 afirmativo, numero de generacion del id de la notas de debito
			'valordeta1= Json Recibido de la Fiscal
			Dim serializerJ As New Script.Serialization.JavaScriptSerializer()
			' The ResponseDataTfHka object is read for mensaje and codigo. It is also read for
			' resultado, with numeroControl, rangoAsignado, fechaAsignacionNumeroControl and
			' numeroDocumento, and for the validaciones list.
			Dim objs As ResponseDataTfHka = serializerJ.Deserialize(Of ResponseDataTfHka)(valordeta(1))
			Dim aproboinvoice As Boolean = True
			Dim PrinTic As String = objs.mensaje & ", Error: " & objs.codigo
			Dim procesook As Boolean = False
			' After an HTTP success there are three outcomes. codigo "200" is accepted. "201" is
			' reported as a failure, with the numbers still filled in. Any other code shows the
			' service's validation messages.
			If valordeta(0) = "201" Then
				If objs.codigo = "200" Then
					Dim lacedula As String = objs.resultado.numeroControl
					Dim Nautoriza As String = objs.resultado.rangoAsignado
					Dim lafecha As String = objs.resultado.fechaAsignacionNumeroControl
					Dim lahora As String = objs.resultado.numeroDocumento
					' Success layout of eight fields: "true", empty, numeroControl, "00", "0000",
					' the assignment date twice, then numeroDocumento. With numeroControl
					' "00-1234", date D and document 57, the caller returns
					' "201|true||00-1234|00|0000|D|D|57".
					LocalAnswer = "true||" & lacedula & "|00|0000|" & lafecha & "|" & lafecha & "|" & lahora
					procesook = True
				ElseIf objs.codigo = "201" Then
					Dim lacedula As String = objs.resultado.numeroControl
					Dim Nautoriza As String = objs.resultado.rangoAsignado
					Dim lafecha As String = objs.resultado.fechaAsignacionNumeroControl
					Dim lahora As String = objs.resultado.numeroDocumento
					' Same layout as the success case but led by "false", so a caller can still
					' read the control and document numbers of a codigo "201" reply.
					LocalAnswer = "false||" & lacedula & "|00|0000|" & lafecha & "|" & lafecha & "|" & lahora
					procesook = False
					MsgBox(PrinTic, MsgBoxStyle.Exclamation, "Resultado con Errores")
				Else
					' LocalAnswer keeps its default here. The caller's result is therefore
					' "199|199|Sin datos recibidos|…", while the message box shows the service's
					' own text.
					Dim valoresvoy As String = ""
					Try
						Dim i As Integer
						' validaciones may be absent. The inner Try keeps a Nothing list from
						' stopping the message box, which then shows only the message and code.
						For i = 0 To objs.validaciones.Count - 1
							valoresvoy = valoresvoy & vbCrLf & objs.validaciones(i)
						Next
					Catch ex As Exception

					End Try
					MsgBox(PrinTic & valoresvoy, MsgBoxStyle.Exclamation, "Resultado con Errores")
				End If
			Else
				' Reached for HTTP statuses other than 200 and 201 that did not throw. The caller
				' then returns "199|199|<mensaje>, Error: <codigo>|".
				LocalAnswer = "199|" & PrinTic & "|"
				MsgBox(PrinTic, MsgBoxStyle.Exclamation, "Resultado con Errores")
			End If
			Return procesook

		Catch ex As Exception

			Return (False)
		End Try

	End Function
	''' <summary>
	''' Handles a cancellation reply like AdministraResultadoTfhka up to the JSON parse, but only
	''' needs codigo to equal 200 as a number. On success LocalAnswer becomes "true||" plus the
	''' service message. A non-numeric codigo throws inside CDbl and returns False.
	''' </summary>
	Friend Function AdministraResultadoAnular(ByVal errltexto As String) As Boolean
		LocalAnswer = "199|Sin datos recibidos|0|0|0|0|0|0|0"

		If errltexto = "" Then

			Return (False)
		End If
		Try
			Dim valordeta() As String = Split(errltexto & "|", "|", 2)
			valordeta(1) = valordeta(1).TrimEnd("|"c)
			Dim Isok As String = valordeta(1)
			If Isok = "Error en el servidor remoto: (401) No autorizado." Then
				LocalAnswer = "199|" & Isok & "|0|0|0|0|0|0|0"
				If RepeatValidTok > 0 Then RenewTokenValid() : RepeatValidTok = 0
				Return (False)
			End If
			'valordeta0= 201 afirmativo, numero de generacion del id de la notas de debito
			'valordeta1= Json Recibido de la Fiscal
			Dim serializerJ As New Script.Serialization.JavaScriptSerializer()
			Dim objs As ResponseDataTfHka = serializerJ.Deserialize(Of ResponseDataTfHka)(valordeta(1))
			Dim aproboinvoice As Boolean = True
			Dim PrinTic As String = objs.mensaje & ", Error: " & objs.codigo
			Dim procesook As Boolean = False
			If valordeta(0) = "201" Then
				If 200 = CDbl(objs.codigo) Then
					LocalAnswer = "true||" & objs.mensaje
					procesook = True
				Else
					MsgBox(PrinTic, MsgBoxStyle.Exclamation, "Resultado con Errores")
				End If
			Else
				LocalAnswer = "199|" & PrinTic & "|"
				MsgBox(PrinTic, MsgBoxStyle.Exclamation, "Resultado con Errores")
			End If
			Return procesook

		Catch ex As Exception

			Return (False)
		End Try

	End Function

	''' <summary>
	''' Reads the whole settings file into one string. Lines are joined with no separator, so line
	''' breaks never act as field separators and a value split across two lines is rejoined. A
	''' missing file or any read error returns "".
	''' </summary>
	Public Function OpenConfDfacture() As String
		Dim jest As Object = RutaMain.ToString & EmpFolder & "Servicios\confTfhkadVe_Key.dll"
		Try
			If My.Computer.FileSystem.FileExists(jest) = False Then
				Return ""
			Else
				Dim linea1 As String = ""
				' VB file number 1 is fixed, and Save_ConfDfacture, Save_TokenLokal and the Catch
				' in AbrirConfLocal use the same number. Opening it while another routine still
				' holds number 1 throws.
				FileOpen(1, jest, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
				While Not (EOF(1))
					linea1 = linea1 & LineInput(1)
				End While
				FileClose(1)
				Return (linea1)
			End If
		Catch ex As Exception
			FileClose(1)
			Return ""
		End Try
	End Function
	''' <summary>
	''' Replaces the settings file with toprint plus a line break (PrintLine); OpenConfDfacture
	''' drops that break when reading back. Any file error returns False.
	''' </summary>
	Public Function Save_ConfDfacture(toprint As String) As Boolean
		Dim jest As Object = RutaMain.ToString & EmpFolder & "Servicios\confTfhkadVe_Key.dll"
		Try
			FileOpen(1, jest, OpenMode.Output)
			PrintLine(1, toprint)
			FileClose(1)
			Return (True)

		Catch ex As Exception
			FileClose(1)
			Return (False)
		End Try
	End Function

	''' <summary>
	''' Sets labels and option texts on the settings form Fact_digi_config. AbrirConfLocal compares
	''' stored fields 3 and 4 word for word with the same texts as the first items of CmbM1 and
	''' CmbM2. Editing those texts therefore changes how settings saved earlier are read. CmbM4 is
	''' cleared and left without options.
	''' </summary>
	Friend Sub ListarConfOptions()
		Fact_digi_config.Lbldet1.Text = "Usuario"
		Fact_digi_config.Lbldet2.Text = "Password"
		Fact_digi_config.Lbldet3.Text = "Correo Default"
		Fact_digi_config.Lbldet3Ext.Text = "Nro. Sucursal"
		Fact_digi_config.Lbldet4Ext.Text = "URL del Servicio"
		Fact_digi_config.Lbldet4.Text = "Opciones de Envío"
		Fact_digi_config.CmbM1.Items.Clear()
		Fact_digi_config.CmbM1.Items.Add("Enviar Email al cliente")
		Fact_digi_config.CmbM1.Items.Add("No Enviar Email al cliente")
		Fact_digi_config.Lbldet5.Text = "Detalle de Items"
		Fact_digi_config.CmbM2.Items.Clear()
		Fact_digi_config.CmbM2.Items.Add("Enviar Items del documento")
		Fact_digi_config.CmbM2.Items.Add("No Enviar Items del documento")
		Fact_digi_config.Lbldet6.Text = "Retenciones de Impuestos"
		Fact_digi_config.CmbM3.Items.Clear()
		Fact_digi_config.CmbM3.Items.Add("Aplicar Retenciones de Impuestos")
		Fact_digi_config.CmbM3.Items.Add("No Aplicar Retenciones de Impuestos")
		Fact_digi_config.Lbldet7.Text = "No definido"
		Fact_digi_config.CmbM4.Items.Clear()

	End Sub
	''' <summary>
	''' Returns part nint of alm split on ":". The appended ":" guarantees at least two parts, and
	''' an index past the end returns "". For the text "codigo":200, index 1 gives 200. A value that
	''' itself contains ":" is cut at its first colon.
	''' </summary>
	Friend Function DevStrSecond(ByVal alm As String, ByVal nint As Integer) As String
		Dim stalres() As String = Split(alm & ":", ":")
		Try
			DevStrSecond = stalres(nint)
		Catch ex As Exception
			DevStrSecond = ""
		End Try

	End Function

	''' <summary>
	''' Sends paramSTR by POST as UTF-8 JSON. It returns "201|body" for HTTP 200 and
	''' "&lt;status&gt;|body" for any other status that does not throw. Every exception returns
	''' "199|&lt;exception message&gt;"; this includes 4xx and 5xx replies, because GetResponse
	''' raises WebException for them. A real HTTP 201 also yields "201|", so callers cannot tell it
	''' from 200.
	''' </summary>
	Private Function PostComProcesar(ByVal laadressStr As String, ByVal paramSTR As String, TokenBearer As String) As String
		Dim request As WebRequest
		Dim response As WebResponse
		Dim dataStream As Stream
		Dim reader As StreamReader
		Dim responseFromServer, ContCrear As String
		Dim statusCode As Integer
		ContCrear = "Ninguna"
		Dim laadress As String = laadressStr
		request = HttpWebRequest.Create(laadress)
		request.Method = "POST"
		request.ContentType = "application/json"
		' The authentication calls pass "", so no Authorization header is sent. Every other caller
		' passes "Bearer " plus the token.
		If TokenBearer <> "" Then
			request.Headers.Add("Authorization", TokenBearer)
		End If

		Dim encoding As New UTF8Encoding()
		Dim jsonStr As Byte() = encoding.GetBytes(paramSTR)
		Try
			' The body is written and its stream closed before GetResponse is called; the request
			' goes out only once the request stream is complete.
			Using newStream As Stream = request.GetRequestStream()
				newStream.Write(jsonStr, 0, jsonStr.Length)
			End Using


			response = request.GetResponse
			ContCrear = "Ninguna"
			statusCode = CType(response, HttpWebResponse).StatusCode
			dataStream = response.GetResponseStream()
			reader = New StreamReader(dataStream)
			responseFromServer = reader.ReadToEnd
			response.Close()
			ContCrear = responseFromServer
			' HTTP 200 is reported as "201" because every caller treats "201" as the success
			' marker.
			If statusCode = 200 Then ContCrear = "201|" & responseFromServer Else ContCrear = statusCode & "|" & responseFromServer
			Return (ContCrear)
		Catch ex As Exception
			Dim nessagc As String = ex.Message
			' Comparing the localized message text is the only way a 401 is detected here. The
			' counter rises to 1, then 2, on consecutive 401s and returns to 0 on the third,
			' unless an AdministraResultado method resets it first.
			If nessagc = "Error en el servidor remoto: (401) No autorizado." Then
				If RepeatValidTok < 2 Then
					RepeatValidTok += 1
				Else
					RepeatValidTok = 0
				End If
			End If
			Return ("199|" & nessagc)
		End Try

	End Function
	''' <summary>
	''' Variant of PostComProcesar that uses the verb passed in emtgod ("GET" or "DELETE" from the
	''' withholding methods). On success it returns the same "status|body" shape; it does not count
	''' 401 failures.
	''' </summary>
	Private Function GetDeleteComProcesar(ByVal emtgod As String, ByVal laadressStr As String, ByVal paramSTR As String, TokenBearer As String) As String
		Dim request As WebRequest
		Dim response As WebResponse
		Dim dataStream As Stream
		Dim reader As StreamReader
		Dim responseFromServer, ContCrear As String
		Dim statusCode As Integer
		ContCrear = "Ninguna"
		Dim laadress As String = laadressStr
		request = HttpWebRequest.Create(laadress)
		request.Method = emtgod
		request.ContentType = "application/json"
		If TokenBearer <> "" Then
			request.Headers.Add("Authorization", TokenBearer)
		End If
		Dim encoding As New UTF8Encoding()
		Dim jsonStr As Byte() = encoding.GetBytes(paramSTR)
		Try
			response = request.GetResponse
			statusCode = CType(response, HttpWebResponse).StatusCode
			dataStream = response.GetResponseStream()
			reader = New StreamReader(dataStream)
			responseFromServer = reader.ReadToEnd
			response.Close()
			ContCrear = "Ninguna"
			ContCrear = responseFromServer
			If statusCode = 200 Then ContCrear = "201|" & responseFromServer Else ContCrear = statusCode & "|" & responseFromServer
			Return (ContCrear)
		Catch ex As Exception
			Return (False)
		End Try
	End Function
	''' <summary>
	''' Loads the settings string and copies fields into private state: 0 user, 1 password, 2
	''' fallback email, 3 email option, 4 items option, 18 branch, 19 base URL. Fewer than nine
	''' "||"-separated fields returns False at once, and any exception returns False.
	''' </summary>
	Public Function AbrirConfLocal() As Boolean
		Try
			Dim resultstr As String() = Split(OpenConfDfacture, "||")
			If UBound(resultstr) < 8 Then Return (False)
			NuserTfhkaLocal = resultstr(0)
			NpassTfhkaLocal = resultstr(1)
			EmailAlternativo = resultstr(2)
			' Fields 5 to 17 are not read here.
			NroSucursal = resultstr(18)
			UrlLink = resultstr(19)
			EnviarEmailconFct = 0
			If resultstr(3) = "Enviar Email al cliente" Then EnviarEmailconFct = 1
			ItemsDeatails = False
			If resultstr(4) = "Enviar Items del documento" Then ItemsDeatails = True
			Return (True)
		Catch ex As Exception
			FileClose(1)
			Return (False)
		End Try
	End Function
	''' <summary>
	''' Uses the first character of the identification as its type letter, and a leading digit means
	''' "V". "J123" gives "J", "12345" gives "V", and an empty string gives "".
	''' </summary>
	Private Function GetTipoCedulaCustomer(ByVal ndato As String) As String
		Dim lavares As String = Left(ndato, 1)
		If IsNumeric(lavares) Then lavares = "V"
		Return (lavares)
	End Function
	''' <summary>
	''' True only while the current local time is strictly before the expiry text ndatel, expected
	''' as "&lt;date&gt;T&lt;HH:mm:ss…&gt;". Empty text, text without "T", or parts that CDate
	''' cannot parse return False, which makes ObtenerTokenValid request a new token.
	''' </summary>
	Public Function ValidodoXfecha(ByVal ndatel As String) As Boolean
		Dim resultadob As Boolean = True
		If ndatel = "" Then Return (False)
		Try
			Dim gg As String = ndatel
			Dim fSt() As String = Split(ndatel, "T")
			Dim fecF As String = fSt(0)
			' Only the first eight characters of the time part are kept. This drops fractions of a
			' second and any offset suffix, so the comparison works to the second.
			Dim horaF As String = Left(fSt(1), 8)
			' Both the expiry and the current time go through FechaFormatedYMD and back through
			' CDate, so both are parsed under the same culture rules.
			Dim fechaExpira As String = FechaFormatedYMD(fecF) & " " & Format(CDate(horaF), "HH:mm:ss")
			Dim hoy As String = FechaFormatedYMD(Date.Today.Date) & " " & Now.ToString("HH:mm:ss")
			Dim lafecha As Date = CDate(fechaExpira)
			Dim fecha_now As Date = CDate(hoy)
			If fecha_now < lafecha Then Return (True)

			Return (False)

		Catch ex As Exception

			Return (False)
		End Try
	End Function
	''' <summary>
	''' Forces a new token with the stored credentials, whatever the cached expiry; it is called
	''' after a 401 reply. On success it stores the token in memory and in the token file. On
	''' failure TfhTokenMain keeps its old value.
	''' </summary>
	Private Function RenewTokenValid() As Boolean
		If NuserTfhkaLocal = "" Then AbrirConfLocal()
		Dim elJsonDatos As New StringBuilder
		elJsonDatos.Clear()
		elJsonDatos.Append("{""usuario"":""" & NuserTfhkaLocal & """,""clave"":""" & NpassTfhkaLocal & """}")
		Dim Puri As String = UrlLink & "Autenticacion"
		Dim resultpost As String = PostComProcesar(Puri, elJsonDatos.ToString, "")
		' This splits on every pipe, so a "|" inside the authentication body would cut the JSON
		' short.
		Dim valordeta() As String = Split(resultpost & "|", "|")
		'valordeta0= 201 afirmativo
		'valordeta1= Json Recibido
		Dim procesook As Boolean = False
		If valordeta(0) = "201" Then
			' Parses the reply by position instead of as JSON. Braces are removed, three commas
			' are appended so indexes 0 to 3 always exist, and the text is split on commas. The
			' expected order is codigo, mensaje, token, expiracion; a reordered reply or a comma
			' inside mensaje would shift the fields. For example, "codigo":200 yields 200 and
			' "token":"abc" yields abc.
			Dim jdoc As String = Replace(Replace(valordeta(1) & StrDup(3, ","), "{", ""), "}", "")
			Dim Npalabras() As String = Split(jdoc, ",")
			Dim mx1 As String = Replace(DevStrSecond(Npalabras(0), 1), """", "")
			If mx1 = "200" Then
				Dim mx2 As String = Replace(DevStrSecond(Npalabras(1), 1), """", "")
				TfhTokenMain = Replace(DevStrSecond(Npalabras(2), 1), """", "")
				' DevStrSecond is not used for the expiry because the time contains colons.
				' Instead the quotes are stripped and the "expiracion:" prefix removed, leaving
				' "<date>T<time>" for ValidodoXfecha.
				DateExpireToken = Replace(Replace(Npalabras(3), """", ""), "expiracion:", "")
				Save_TokenLokal(TfhTokenMain, DateExpireToken)
				procesook = True
			End If

		End If

		Return (procesook)
	End Function
	'IdenTipoRetencion, 1=iva, otro=Islr
	Friend Function ProcesarRetencion(ByVal IdtipoRetencion As Byte, ByVal TotalMontoGlobalDoc As Double, ByVal TotalExentoDoc As Double, ByVal TotalPercibidoDoc As Double, ByVal TotalBaseImpoDoc As Double, ByVal TotalTaxDoc As Double, ByVal TotalTaxRetenidoDoc As Double,
									  ByVal Cii As String, ByVal nameProveedor As String, ByVal Ndireccione As String, ByVal Ntelef As String, ByVal Nemail As String,
									   ByVal NroComprobanteReten As String, ByVal FechaEmite As String, ByVal FechaComprobante As String, ByVal MesFiscal As String, ByVal AnnioFiscal As String, NtasaCambio As Double, ByVal Obji As Object) As String
		' Issues a withholding voucher from the rows of the DataGridView passed in Obji. The
		' header, retained subject and totals are built as separate JSON fragments and joined
		' under "Encabezado". One DetallesRetencion entry per grid row follows. The result string
		' follows AdministraResultadoTfhka.
		If TfhTokenMain = "" Then ObtenerTokenValid()
		Dim tipoCedulaProveedor As String = GetTipoCedulaCustomer(Cii)
		Dim NumeroDocumentoCustomer As String = Cii
		' Removes a leading letter from the identification, so "J123" becomes "123"; numeric and
		' empty values stay as they are. The letter itself already went into tipoCedulaProveedor.
		If Not IsNumeric(Left(NumeroDocumentoCustomer, 1)) And NumeroDocumentoCustomer <> "" Then NumeroDocumentoCustomer = NumeroDocumentoCustomer.Substring(1, NumeroDocumentoCustomer.Length - 1)
		Dim seNotifica As String = "Si"
		' With no email given, the subject is marked "No" for notification, but the fallback
		' address still goes into "correo".
		If Nemail = "" Then seNotifica = "No" : Nemail = EmailAlternativo
		' The "t" specifier yields only the first letter of the culture's day designator, and "m"
		' is appended. At 15:04:09, with a "p. m." designator, this becomes "03:04:09 pm".
		Dim hora As String = Format(TimeOfDay, "hh:mm:ss t") & "m"
		Dim anulado As String = "false" 'active codigo for voucher or print
		Dim TipoDeVenta As String = "Interna" 'Interna|Externa
		Dim Moneda = "BSD" 'BSD, US, EUR
		' Dashes are dropped from the voucher number, so "12-34-567" is sent as "1234567".
		Dim nserie_retencion As String = NroComprobanteReten.Replace("-", "")
		'2. formar datos json se usa el StringBuilder para mejorar la velocidad del procesamiento del json si son muy grandes
		Dim ResultadoSalidaInvoice As String = "199|Error no Identificado"
		Dim elJsonDatos As New StringBuilder
		'llenar datos para Retencion Encabezado
		Dim IdtipodocLocal As String = "05"
		' Type "06" for IVA withholding (IdtipoRetencion 1), "05" for any other value.
		If IdtipoRetencion = 1 Then IdtipodocLocal = "06"
		Dim SerieDoc As String = ""
		Dim NumeroDoc As String = nserie_retencion
		Dim DatosEncabezadoRete As New StringBuilder
		DatosEncabezadoRete.Length = 0
		DatosEncabezadoRete.Append("""IdentificacionDocumento"": {""TipoDocumento"":""" & IdtipodocLocal & """,""NumeroDocumento"":""" & NumeroDoc & """,""TipoProveedor"":""" & """,""TipoTransaccion"":""01"",""NumeroPlanillaImportacion"":null,""numeroExpedienteImportacion"":null,""SerieFacturaAfectada"":null,""NumeroFacturaAfectada"":null,""FechaFacturaAfectada"":null,""MontoFacturaAfectada"":null,""ComentarioFacturaAfectada"":null,""RegimenEspTributacion"":null,""FechaEmision"":""" & FechaEmite & """,""FechaVencimiento"":null,""HoraEmision"":""" & hora & """,""Anulado"":" & anulado & ",""TipoDePago"":""Inmediato"",""Serie"":""" & SerieDoc & """,""Sucursal"":""" & NroSucursal & """,""TipoDeVenta"":""" & TipoDeVenta & """,""Moneda"":""" & Moneda & """,""TransaccionId"":""null"",""UrlPdf"":null},")
		Dim SELLER As New StringBuilder
		SELLER.Append("""Vendedor"": null,")
		Dim Buyer As New StringBuilder
		Buyer.Append("""Comprador"": null,")
		'llenar datos para ComprobanteRETENCION
		Nemail = Nemail.Replace(";", ",")
		' Both ";" and "," separate addresses, so "a;b" becomes "a","b" inside the correo array.
		' Split always returns at least one element, so an empty value still yields [""].
		Dim correosNotificarCustomer() As String = Split(Nemail, ",")
		Dim correosxEnvio As String = ""
		Dim signosig As String = ""
		If correosNotificarCustomer.Length > 0 Then
			Dim i As Integer
			For i = 0 To correosNotificarCustomer.Length - 1
				If i > 0 Then signosig = ","
				correosxEnvio = correosxEnvio & signosig & """" & correosNotificarCustomer(i) & """"
			Next
		End If
		Dim sujetoRetenido As New StringBuilder
		'proveedor
		sujetoRetenido.Append("""SujetoRetenido"": {""TipoPerceptor"":null,""TipoIdentificacion"":""" & tipoCedulaProveedor & """,""NumeroIdentificacion"":""" & NumeroDocumentoCustomer & """,""RazonSocial"":""" & JsonTexto(nameProveedor) & """,""Direccion"":""" & JsonTexto(Ndireccione) & """,""Ubigeo"":null,""Pais"":""" & "VE" & """,""Notificar"":""" & seNotifica & """,""Telefono"":null,""correo"":[" & correosxEnvio & "],""OtrosEnvios"": null},")
		sujetoRetenido.Append("""Tercero"": null,")
		Dim Totales As New StringBuilder
		Totales.Clear()
		If IdtipoRetencion = 1 Then 'iva
			Totales.Append("""Totales"":null,")
		Else 'islr
			Totales.Append("""Totales"":null,")
		End If
		Dim DetalleRetTotales As New StringBuilder
		DetalleRetTotales.Clear()
		' IVA vouchers take the base and a retained amount from the parameters and send
		' TipoComprobante "2". Other vouchers send zeros and empty strings. This fragment has no
		' trailing comma because it closes the Encabezado object.
		If IdtipoRetencion = 1 Then 'iva
			DetalleRetTotales.Append("""TotalesRetencion"":{""TotalBaseImponible"":""" & PrepararMontosDBLparaDB(My_Formati(TotalBaseImpoDoc, DecTot)) & """,""NumeroCompRetencion"":""" & "1" & """,""FechaEmisionCR"":""" & FechaEmite & """,""TotalIVA"":" & "null" & ",""TotalRetenido"":" & "null" & ",""TotalISRL"":""" & PrepararMontosDBLparaDB(My_Formati(TotalTaxRetenidoDoc, DecTot)) & """,""TotalIGTF"":""" & "" & """,""TipoComprobante"":""" & "2" & """}")
		Else 'islr
			DetalleRetTotales.Append("""TotalesRetencion"":{""TotalBaseImponible"":""" & PrepararMontosDBLparaDB(My_Formati(0, DecTot)) & """,""NumeroCompRetencion"":""" & "1" & """,""FechaEmisionCR"":""" & FechaEmite & """,""TotalIVA"":""" & PrepararMontosDBLparaDB(My_Formati(0, DecTot)) & """,""TotalRetenido"":""" & PrepararMontosDBLparaDB(My_Formati(0, DecTot)) & """,""TotalISRL"":""" & "" & """,""TotalIGTF"":""" & "" & """,""TipoComprobante"":""" & "null" & """}")
		End If

		Dim DetallesItems As New StringBuilder
		DetallesItems.Length = 0
		DetallesItems.Append("""detallesItems"": null,")
		'llenar datos para Items a DETALLLE do VOUCHER
		Dim Tipodocloca As String = "01"
		Dim DetallesRetencion As New StringBuilder
		DetallesRetencion.Append("""DetallesRetencion"":[")
		Dim GL As String = ""
		' Obji must be a DataGridView, or the cast throws. Column positions differ by voucher
		' type. IVA reads date 3, document 4, control 5, concept 6, base 8, percentage 9, retained
		' 10, total 24 and sustraendo 25. The other type reads date 2, document 6, control 7,
		' total 9, exempt 10, base 11, IVA amount 13, percentage 14 and retained 15. Nothing in
		' this method catches a cell that cannot convert to Double.
		With CType(Obji, DataGridView)
			Dim i As Integer
			For i = 0 To .Rows.Count - 1
				' A comma goes before every row after the first, which keeps the array valid JSON.
				If i > 0 Then DetallesRetencion.Append(",")
				If IdtipoRetencion = 1 Then 'iva
					Dim TotMontoItem As Double = .Item(24, i).Value
					Dim TotExentoItem As Double = 0
					Dim TotPercibidoItem As Double = 0
					Dim MontoGrabaItemconIva As Double = .Item(8, i).Value
					Dim LaRetencionActiva As Double = .Item(25, i).Value
					Dim CodigoConceptoRet As Double = 0
					Dim TotsustraenIva As Double = 0 'iva vendedor
					Dim RetencionIva As Double = .Item(9, i).Value
					Dim RetResult As Double = .Item(10, i).Value
					DetallesRetencion.Append("{""NumeroLinea"":""" & i + 1 & """,""FechaDocumento"":""" & .Item(3, i).Value & """,""SerieDocumento""" & ":" & """" & GL & """,""TipoDocumento""" & ":" & """" & Tipodocloca & """,""NumeroDocumento""" & ":" & """" & .Item(4, i).Value & """,""NumeroControl""" & ":" & """" & .Item(5, i).Value & """,""TipoTransaccion""" & ":" & """" & "" & """,""MontoTotal""" & ":" & """" & PrepararMontosDBLparaDB(CStr(TotMontoItem)) & """,""MontoExento""" & ":" & """" & "" & """,""BaseImponible""" & ":" & """" & PrepararMontosDBLparaDB(CStr(MontoGrabaItemconIva)) & """,""Porcentaje""" & ":" & """" & PrepararMontosDBLparaDB(CStr(RetencionIva)) & """,""PorcentajeRetencion""" & ":" & """" & PrepararMontosDBLparaDB(CStr(RetencionIva)) & """,""Sustraendo""" & ":" & """" & PrepararMontosDBLparaDB(CStr(LaRetencionActiva)) & """,""MontoIVA""" & ":" & """" & "" & """,""Retenido""" & ":" & """" & PrepararMontosDBLparaDB(CStr(RetResult)) & """,""Percibido""" & ":" & """" & PrepararMontosDBLparaDB(CStr(TotPercibidoItem)) & """,""CodigoConcepto""" & ":" & """" & .Item(6, i).Value & """,""Moneda""" & ":" & """" & Moneda & """,""InfoAdicionalItem""" & ": []")
				Else 'islr
					Dim TotMontoItem As Double = .Item(9, i).Value
					Dim TotExentoItem As Double = .Item(10, i).Value
					Dim TotPercibidoItem As Double = 0
					Dim MontoGrabaItemconIva As Double = .Item(11, i).Value
					Dim LaRetencionActiva As Double = 0
					Dim CodigoConceptoRet As Double = .Item(12, i).Value
					Dim TotsustraenIva As Double = .Item(13, i).Value 'iva vendedor
					Dim RetencionIva As Double = .Item(14, i).Value
					Dim RetResult As Double = .Item(15, i).Value
					Dim SERIEXD As String = ""
					Dim NumeroXD As String = ""
					Dim TipoDocCustomer As String = ""
					DetallesRetencion.Append("{""NumeroLinea"":""" & i + 1 & """,""FechaDocumento"":""" & .Item(2, i).Value & """,""SerieDocumento""" & ":" & """" & GL & """,""TipoDocumento""" & ":" & """" & Tipodocloca & """,""NumeroDocumento""" & ":" & """" & .Item(6, i).Value & """,""NumeroControl""" & ":" & """" & .Item(7, i).Value & """,""TipoTransaccion""" & ":" & """" & "" & """,""MontoTotal""" & ":" & """" & PrepararMontosDBLparaDB(CStr(TotMontoItem)) & """,""MontoExento""" & ":" & """" & PrepararMontosDBLparaDB(CStr(TotExentoItem)) & """,""BaseImponible""" & ":" & """" & PrepararMontosDBLparaDB(CStr(MontoGrabaItemconIva)) & """,""Porcentaje""" & ":" & """" & PrepararMontosDBLparaDB(CStr(RetencionIva)) & """,""PorcentajeRetencion""" & ":" & """" & PrepararMontosDBLparaDB(CStr(RetencionIva)) & """,""Sustraendo""" & ":" & """" & 0 & """,""MontoIVA""" & ":" & """" & PrepararMontosDBLparaDB(CStr(TotsustraenIva)) & """,""Retenido""" & ":" & """" & PrepararMontosDBLparaDB(CStr(RetResult)) & """,""Percibido""" & ":" & """" & PrepararMontosDBLparaDB(CStr(TotPercibidoItem)) & """,""CodigoConcepto""" & ":" & """" & "" & """,""Moneda""" & ":" & """" & Moneda & """,""InfoAdicionalItem""" & ": []")
				End If
				DetallesRetencion.Append("}")
			Next
		End With
		DetallesRetencion.Append("],")
		Dim MethodSelected As StringBuilder
		MethodSelected = New StringBuilder
		MethodSelected.Append(DatosEncabezadoRete.ToString)
		MethodSelected.Append(SELLER.ToString)
		MethodSelected.Append(Buyer.ToString)
		MethodSelected.Append(sujetoRetenido.ToString)
		MethodSelected.Append(Totales.ToString)
		MethodSelected.Append(DetalleRetTotales.ToString)
		Dim viajes As New StringBuilder
		viajes.Append("""Viajes"":null,")
		viajes.Append("""InfoAdicional"":null,")
		viajes.Append("""GuiaDespacho"":null,")
		viajes.Append("""Transporte"":null,")
		viajes.Append("""EsLote"":false,")
		viajes.Append("""EsMinimo"":false")
		elJsonDatos.Clear()
		' The assembly relies on every fragment except the retention totals and the last
		' "EsMinimo" entry ending with a comma. Encabezado holds identification, seller, buyer,
		' retained subject, third party, Totales and TotalesRetencion. After it come
		' detallesItems, DetallesRetencion and the trailing flags.
		elJsonDatos.Append("{""DocumentoElectronico"": {" & """Encabezado"": {" & MethodSelected.ToString & "}," & DetallesItems.ToString & DetallesRetencion.ToString & viajes.ToString)
		elJsonDatos.Append("}}")
		'3. hacer Envio proceso
		Dim Puri As String = UrlLink & "Emision"
		Dim resultpost As String = PostComProcesar(Puri, elJsonDatos.ToString, "Bearer " & TfhTokenMain)
		If AdministraResultadoTfhka(resultpost) Then
			ResultadoSalidaInvoice = "201|" & LocalAnswer
		Else
			ResultadoSalidaInvoice = "199|" & LocalAnswer
		End If
		Return ResultadoSalidaInvoice
	End Function
	''' <summary>
	''' Returns True at once when the in-memory or file-cached token has not expired. Otherwise it
	''' authenticates and returns whether a token came back with codigo 200. On failure the old
	''' token, possibly expired, stays in TfhTokenMain.
	''' </summary>
	Private Function ObtenerTokenValid() As Boolean
		If TfhTokenMain = "" Then Open_TokenLokal()
		Dim UsarTokenActuales As Boolean = False
		If TfhTokenMain <> "" Then
			If ValidodoXfecha(DateExpireToken) Then
				UsarTokenActuales = True
			Else
				UsarTokenActuales = False
			End If
		End If
		' Settings are loaded before the early return so that UrlLink and the credentials are in
		' place for every later request, even when the cached token is reused.
		If NuserTfhkaLocal = "" Then AbrirConfLocal()
		If UsarTokenActuales Then Return (True)
		'request token new

		Dim elJsonDatos As New StringBuilder
		elJsonDatos.Clear()
		elJsonDatos.Append("{""usuario"":""" & NuserTfhkaLocal & """,""clave"":""" & NpassTfhkaLocal & """}")
		Dim Puri As String = UrlLink & "Autenticacion"
		Dim resultpost As String = PostComProcesar(Puri, elJsonDatos.ToString, "")
		Dim valordeta() As String = Split(resultpost & "|", "|")
		Dim procesook As Boolean = False
		If valordeta(0) = "201" Then
			'valordeta0= 201 afirmativo
			'valordeta1= Json Recibido
			Dim jdoc As String = Replace(Replace(valordeta(1) & StrDup(3, ","), "{", ""), "}", "")
			Dim Npalabras() As String = Split(jdoc, ",")
			Dim mx1 As String = Replace(DevStrSecond(Npalabras(0), 1), """", "")
			If mx1 = "200" Then
				Dim mx2 As String = Replace(DevStrSecond(Npalabras(1), 1), """", "")
				TfhTokenMain = Replace(DevStrSecond(Npalabras(2), 1), """", "")
				DateExpireToken = Replace(Replace(Npalabras(3), """", ""), "expiracion:", "")
				Save_TokenLokal(TfhTokenMain, DateExpireToken)
				procesook = True
			End If
		End If
		Return (procesook)
	End Function
	''' <summary>
	''' Writes "N|&lt;token&gt;|&lt;expiry&gt;" to the token file under RutaLocal, a different base
	''' folder from the settings file under RutaMain. Open_TokenLokal reads fields 1 and 2; the
	''' leading "N" is never read.
	''' </summary>
	Private Function Save_TokenLokal(ByVal toprint As String, ByVal Ndatel As String) As Boolean
		Dim Jestad As String = RutaLocal.ToString & EmpFolder & "Servicios\LocltokfTfhkadVerij.dll"
		Try
			FileOpen(1, Jestad, OpenMode.Output)
			PrintLine(1, "N|" & toprint & "|" & Ndatel)
			FileClose(1)
			Return (True)
		Catch ex As Exception
			FileClose(1)
			Return (False)
		End Try

	End Function
	''' <summary>
	''' Restores the token and its expiry from the file written by Save_TokenLokal. Returns False
	''' when the file is missing or cannot be read.
	''' </summary>
	Private Function Open_TokenLokal() As Boolean
		Dim Jestad As String = RutaLocal.ToString & EmpFolder & "Servicios\LocltokfTfhkadVerij.dll"
		If My.Computer.FileSystem.FileExists(Jestad) = False Then
			Return (False)
		End If
		Try
			Dim objReader As New StreamReader(Jestad, System.Text.Encoding.UTF8)
			Dim lines As String = ""
			Dim Lineret As String = ""
			Do
				lines = objReader.ReadLine
				If Not lines Is Nothing Then
					Lineret = Lineret & lines
				End If
			Loop Until lines Is Nothing
			objReader.Close()
			objReader.Dispose()
			' The two extra pipes keep indexes 1 and 2 in range for short or empty files.
			' "N|abc|X" gives token "abc" and expiry "X". An empty file gives "" for both, which
			' makes ObtenerTokenValid authenticate.
			Dim laditosMAIN() As String = Split(Lineret & StrDup(2, "|"), "|")
			TfhTokenMain = laditosMAIN(1)
			DateExpireToken = laditosMAIN(2)
			Return (True)
		Catch ex As Exception
			Return (False)
		End Try
	End Function

	''' <summary>
	''' Queries all ranges with empty filters and shows only the first one. An empty numeraciones
	''' list shows nothing and returns False.
	''' </summary>
	Private Function ObtenerCorrelativos() As Boolean
		If TfhTokenMain = "" Then ObtenerTokenValid()
		Dim elJsonDatos As New StringBuilder
		elJsonDatos.Clear()
		elJsonDatos.Append("{""serie"":""""," & """prefix"":""""," & """tipoDocumento"":""""}")
		Dim Puri As String = UrlLink & "ConsultaNumeraciones"
		Dim resultpost As String = PostComProcesar(Puri, elJsonDatos.ToString, "Bearer " & TfhTokenMain)
		' A "199|" transport failure stops here, returning False with no message.
		Dim valordeta() As String = Split(resultpost & "|", "|")
		Dim procesook As Boolean = False
		If valordeta(0) = "201" Then
			Dim serializerJ As New Script.Serialization.JavaScriptSerializer()
			Dim objs As Respuesta = serializerJ.Deserialize(Of Respuesta)(valordeta(1))
			' This method has no Try. A codigo that is not a number, a body that is not JSON, or a
			' missing numeraciones list throws to the caller of CheckCorrelativos.
			If 200 = CDbl(objs.codigo) AndAlso objs.numeraciones.Count > 0 Then
				MsgBox("Serie: " & objs.numeraciones(0).serie & vbNewLine & "Desde: " & objs.numeraciones(0).desde & " Hasta: " & objs.numeraciones(0).hasta & vbNewLine & "Correlativo: " & objs.numeraciones(0).correlativo & vbNewLine & "Estado: " & objs.numeraciones(0).estado & vbNewLine & "Tipo Documento: " & objs.numeraciones(0).tipoDocumento & vbNewLine & "Titulo: " & objs.numeraciones(0).titulo, MsgBoxStyle.Information, objs.mensaje)
				procesook = True
			End If
		End If
		Return (procesook)
	End Function

	''' <summary>
	''' Attaches withholding totals to a document that was already issued. Idtipoc maps 1→"02"
	''' through 4→"05", and any other value to "01"; the initial "02" is always overwritten. Only
	''' the base, voucher number, voucher date, IVA and retained amounts go into totalRetencion.
	''' </summary>
	Friend Function AplicarRetencionaDocumentoExistente(Idtipoc As Short, ByVal nSerie As String, ByVal NroDocumento As String, ByVal nroControl As String, ByVal nbaseimpo As Double, ByVal nrocomprobanteReten As String, ByVal fechamisioncompro As String, ByVal TotalTax As Double, ByVal TotalRetenido As Double,
															ByVal TotalIslr As Double, ByVal TotalIGTF As Double, ByVal TipoComprobatente As String) As String
		If TfhTokenMain = "" Then ObtenerTokenValid()
		Dim Idtipodoc As String = "02" 'NroDebitoLocal
		If Idtipoc = 1 Then
			Idtipodoc = "02"
		ElseIf Idtipoc = 2 Then
			Idtipodoc = "03"
		ElseIf Idtipoc = 3 Then
			Idtipodoc = "04"
		ElseIf Idtipoc = 4 Then
			Idtipodoc = "05"
		Else
			Idtipodoc = "01"
		End If
		Dim ResultadoSalidaInvoice As String = "199|Error no Identificado"

		Dim elJsonDatos As New StringBuilder
		elJsonDatos.Clear()
		elJsonDatos.Append("{""serie"":""" & nSerie & """,""tipoDocumento"":""" & Idtipodoc & """,""numeroDocumento"":""" & NroDocumento & """,""numeroControl"":""" & nroControl & """,""totalRetencion"": {""totalBaseImponible"":""" & PrepararMontosDBLparaDB(nbaseimpo) & """,""numeroCompRetencion"":""" & nrocomprobanteReten & """,""fechaEmisionCR"":""" & fechamisioncompro & """,""totalIVA"":""" & PrepararMontosDBLparaDB(TotalTax) & """,""totalRetenido"":""" & PrepararMontosDBLparaDB(TotalRetenido) & """}}")
		Dim Puri As String = UrlLink & "AplicarRetencion"
		Dim resultpost As String = PostComProcesar(Puri, elJsonDatos.ToString, "Bearer " & TfhTokenMain)
		If AdministraResultadoTfhka(resultpost) Then
			ResultadoSalidaInvoice = "201|" & LocalAnswer
		Else
			ResultadoSalidaInvoice = "199|" & LocalAnswer
		End If
		Return ResultadoSalidaInvoice
	End Function
	''' <summary>
	''' Reads the withholding of a document with a GET on the same "AplicarRetencion" endpoint,
	''' using the same type mapping. AdministraResultadoTfhka reads the reply.
	''' </summary>
	Friend Function GetRetencionINDocumentoCompra(Idtipoc As Short, ByVal nSerie As String, ByVal NroDocumento As String, ByVal nroControl As String) As String
		If TfhTokenMain = "" Then ObtenerTokenValid()
		Dim Idtipodoc As String = "02" 'NroDebitoLocal
		If Idtipoc = 1 Then
			Idtipodoc = "02"
		ElseIf Idtipoc = 2 Then
			Idtipodoc = "03"
		ElseIf Idtipoc = 3 Then
			Idtipodoc = "04"
		ElseIf Idtipoc = 4 Then
			Idtipodoc = "05"
		Else
			Idtipodoc = "01"
		End If
		Dim ResultadoSalidaInvoice As String = "199|Error no Identificado"

		Dim elJsonDatos As New StringBuilder
		elJsonDatos.Clear()
		elJsonDatos.Append("{""serie"":""" & nSerie & """,""tipoDocumento"":""" & Idtipodoc & """,""numeroDocumento"":""" & NroDocumento & """,""numeroControl"":""" & nroControl & """}")
		Dim Puri As String = UrlLink & "AplicarRetencion"
		Dim resultpost As String = GetDeleteComProcesar("GET", Puri, elJsonDatos.ToString, "Bearer " & TfhTokenMain)
		If AdministraResultadoTfhka(resultpost) Then
			ResultadoSalidaInvoice = "201|" & LocalAnswer
		Else
			ResultadoSalidaInvoice = "199|" & LocalAnswer
		End If
		Return ResultadoSalidaInvoice
	End Function
	''' <summary>
	''' Sends the same request as GetRetencionINDocumentoCompra to the same endpoint, but with the
	''' DELETE verb.
	''' </summary>
	Friend Function DeleteRetencionINDocumentoCompra(Idtipoc As Short, ByVal nSerie As String, ByVal NroDocumento As String, ByVal nroControl As String) As String
		If TfhTokenMain = "" Then ObtenerTokenValid()
		Dim Idtipodoc As String = "02" 'NroDebitoLocal
		If Idtipoc = 1 Then
			Idtipodoc = "02"
		ElseIf Idtipoc = 2 Then
			Idtipodoc = "03"
		ElseIf Idtipoc = 3 Then
			Idtipodoc = "04"
		ElseIf Idtipoc = 4 Then
			Idtipodoc = "05"
		Else
			Idtipodoc = "01"
		End If
		Dim ResultadoSalidaInvoice As String = "199|Error no Identificado"

		Dim elJsonDatos As New StringBuilder
		elJsonDatos.Clear()
		elJsonDatos.Append("{""serie"":""" & nSerie & """,""tipoDocumento"":""" & Idtipodoc & """,""numeroDocumento"":""" & NroDocumento & """,""numeroControl"":""" & nroControl & """}")
		Dim Puri As String = UrlLink & "AplicarRetencion"
		Dim resultpost As String = GetDeleteComProcesar("DELETE", Puri, elJsonDatos.ToString, "Bearer " & TfhTokenMain)
		If AdministraResultadoTfhka(resultpost) Then
			ResultadoSalidaInvoice = "201|" & LocalAnswer
		Else
			ResultadoSalidaInvoice = "199|" & LocalAnswer
		End If
		Return ResultadoSalidaInvoice
	End Function
	''' <summary>
	''' Issues one electronic document from the sale shown in the DataGridView Obji. Idtipoc picks
	''' the type (1→"02", 2→"03", 3→"04", 4→"05", others→"01") and, except for 4, draws the next
	''' local number for it. The body is built from fragments: items, header, seller, buyer,
	''' optional third party, totals with tax lines and payment forms, optional retention totals,
	''' other-currency totals and informative messages. The result is "201|…" or "199|…" as
	''' AdministraResultadoTfhka decides, or the bare ErrorUpdating text when no number could be
	''' drawn.
	''' </summary>
	Friend Function ProcesaInvoice(Idtipoc As Short, ByVal Nrft As String, ByVal NrofctAfectada As String, ByVal det_Pago As String, ByVal Nserie As String, ByVal Obji As Object, ByVal MontoTotalPropio As Double, ByVal MontoTotalThirds As Double, ByVal Nsubtotal As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String,
											ByVal cii As String, ByVal Ndireccione As String, ByVal Ntelefcliente As String, ByVal Nemail As String,
											ByVal clintiTerceros As String, ByVal ciiTerceros As String,
											 ByVal FechaEmite As String, ByVal FechaVence As String, ByVal NPedido As String, ByVal Nvendedor As String, ByVal Transporte As String, ByVal CajasBul As String,
											 ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal MensajeNuevo As String, PedNum As Integer, ByVal BasesImpo() As Double, ByVal TaxAmount() As Double, ByVal BasesImpoThrids() As Double, ByVal TaxAmountThirds() As Double, ByVal NmontoIGTF As Double, ByVal NmonedaFCT As String, ByVal NtasaCambio As Double, ByVal Fechaafect As String, ByVal ELmotivo As String,
											 ByVal MontoFCtAfect As Double, ByVal Reteniva As Double, ByVal RetenIslr As Double) As String
		If TfhTokenMain = "" Then ObtenerTokenValid()
		' Past this check Nrft always equals "0". Each numbering branch below therefore draws a
		' fresh number, and the give-back after the send applies.
		If Not Nrft = "0" Then
			Return "199|Reimpresión No valida para este documento"
		End If
		'1. obtener correlativo a utilizar
		Dim ErrorUpdating As String = "Error de proceso de facturaçión al recuperar el numero de Documento"
		'recuperar tipo de identificacion
		Dim tipoCedula As String = GetTipoCedulaCustomer(cii)
		Dim NumeroDocumentoCustomer As String = cii
		If Not IsNumeric(Left(NumeroDocumentoCustomer, 1)) And NumeroDocumentoCustomer <> "" Then NumeroDocumentoCustomer = NumeroDocumentoCustomer.Substring(1, NumeroDocumentoCustomer.Length - 1)
		Dim idinvoice As String = ""
		Dim numerodoc5digit As String = ""
		Dim seNotifica As String = "Si"
		If Nemail = "" Then seNotifica = "No" : Nemail = EmailAlternativo
		Dim TotalDescuento1 As Double = 0
		Dim hora As String = Format(TimeOfDay, "hh:mm:ss t") & "m"
		Dim anulado As String = "false" 'active codigo for voucher or print
		Dim TipoDeVenta As String = "Interna" 'Interna|Externa
		Dim Moneda = "VEF"
		' The document currency is "VEF" when NmonedaFCT equals Mone or is empty, and otherwise
		' its first three letters, so "USD Dólares" gives "USD".
		If Not NmonedaFCT = Mone.ToString Then Moneda = Left(NmonedaFCT, 3)
		If Moneda = "" Then Moneda = "VEF"
		Dim GL As String = Nserie
		Dim SerieOri As String = ""

		Dim IdtipodocLocal As String = "01" 'NroDebitoLocal
		' Types "02" ("b"), "03" ("c"), "04" ("d") and "01" ("a") each draw from their own counter
		' through AumentarNumbers. A result of 0 aborts before anything is sent. For "02" and "03"
		' the series passed in is copied into SerieOri, so the header names the affected invoice's
		' series.
		If Idtipoc = 1 Then
			IdtipodocLocal = "02"
			If Nrft = "0" Then 'numero facturado sale de la tfhfabrica para credito
				NCreditoGeneral = AumentarNumbers("b"c)
				numerodoc5digit = NrofctAfectada
				SerieOri = Nserie  'serie de la factura original seleccionada
				If NCreditoGeneral = 0 Then Return (ErrorUpdating)
			Else 'verificat coincidencia de numero y TFHfabrica
				NCreditoGeneral = Nrft
			End If
			idinvoice = NCreditoGeneral
		ElseIf Idtipoc = 2 Then
			IdtipodocLocal = "03"
			If Nrft = "0" Then 'numero facturado sale de la tfhfabrica para debito
				NDebitogeneral = AumentarNumbers("c"c)
				numerodoc5digit = NrofctAfectada
				SerieOri = Nserie  'serie de la factura original seleccionada
				If NDebitogeneral = 0 Then Return (ErrorUpdating)
			Else 'verificat coincidencia de numero y TFHfabrica
				NDebitogeneral = Nrft
			End If
			idinvoice = NDebitogeneral
		ElseIf Idtipoc = 3 Then
			IdtipodocLocal = "04"
			If Nrft = "0" Then 'numero facturado sale de la tfhfabrica
				NGuiaDespacho = AumentarNumbers("d"c)
				If NGuiaDespacho = 0 Then Return (ErrorUpdating)
			Else 'verificat coincidencia de numero y TFHfabrica
				NGuiaDespacho = Nrft
			End If
			idinvoice = NGuiaDespacho
		ElseIf Idtipoc = 4 Then
			IdtipodocLocal = "05"
			If Nrft = "0" Then 'numero facturado sale de la tfhfabrica
			Else 'verificat coincidencia de numero y TFHfabrica
			End If
			' Type "05" draws no number and always sends numeroDocumento "1".
			idinvoice = 1
		Else
			IdtipodocLocal = "01"
			If Nrft = "0" Then 'numero facturado sale de la tfhfabrica
				NFacturaGeneral = AumentarNumbers("a"c)
				If NFacturaGeneral = "0" Then Return (ErrorUpdating)
			Else 'verificat coincidencia de numero y TFHfabrica
				NFacturaGeneral = Nrft
			End If
			idinvoice = NFacturaGeneral
		End If
		''''''''hacer calculos   de acuerdo al impositivo

		Dim ResultadoSalidaInvoice As String = "199|Error no Identificado"
		Dim ElJson As New StringBuilder
		Dim DatosItems As New StringBuilder
		DatosItems.Length = 0
		DatosItems.Append("""detallesItems"": [")
		Dim NItemsAutoriz As Boolean = False
		Dim nitems As Integer
		With CType(Obji, DataGridView)
			'indicadorBienoServicio: 1-bien 2-servicio
			nitems = .Rows.Count
			Dim i As Integer
			For i = 0 To .Rows.Count - 1
				Dim IDEsServicio As Byte = 1
				' A value of 1 in column 13 marks the line as a service (indicator "2"); every
				' other line is sent as a good ("1").
				If Val(.Item(13, i).Value) = 1 Then IDEsServicio = 2
				Dim canrefer As Double = 0
				If IsNumeric(.Item(16, i).Value) Then canrefer = .Item(16, i).Value 'porcentaje descuento item
				' Worked example for one line, ignoring rounding by My_Formati: quantity 2, price
				' 50, item discount 10 % from column 16, global discount prdes 5 % and surcharge
				' prRec 0.
				Dim canti As Double = My_Formati(.Item(0, i).Value, 3)
				Dim Precio_Flex As Double = My_Formati(.Item(3, i).Value, DecTot)
				' Gross line amount: 50 × 2 = 100.
				Dim TotalPrecioItemBrutoBs As Double = My_Formati(Precio_Flex * canti, DecTot)
				' This holds the item discount amount: 100 × 10 / 100 = 10.
				Dim PrecioItemMenosdescu As Double = My_Formati(TotalPrecioItemBrutoBs * canrefer / 100, DecTot)
				' Net of the item discount: 100 − 10 = 90.
				Dim TotalDescuento As Double = My_Formati(TotalPrecioItemBrutoBs - PrecioItemMenosdescu, DecTot)
				Dim unidadMedida As String = .Item(6, i).Value 'unidadmedidas
				'aplicar descuento porcentual  y/o aumentao por item
				Dim DescuItm As Double = My_Formati(TotalDescuento * prdes / 100, DecTot)
				Dim AumentoItm As Double = My_Formati(TotalDescuento * prRec / 100, DecTot)
				' The global discount and the surcharge apply to the net line amount: 90 × 5 / 100
				' = 4.5 and 90 × 0 / 100 = 0. The line amount becomes 90 − 4.5 + 0 = 85.5.
				TotalDescuento = My_Formati(TotalDescuento - DescuItm + AumentoItm, DecTot)
				' Total reduction, sent as descuentoMonto: 10 + 4.5 − 0 = 14.5.
				Dim TotalMontoIncluidoImpuestoLTFcalculado As Double = My_Formati(PrecioItemMenosdescu + DescuItm - AumentoItm, DecTot)
				' Only item-level discounts accumulate here (10 in the example). The global
				' discount is reported separately from Tot_Desc.
				TotalDescuento1 += PrecioItemMenosdescu
				Dim TipoImpuesto As String = "E"
				' The tax code comes from matching the tax name in column 5 against DevTaxNameSTR.
				' Index 1 gives "G", 2 gives "R", 3 gives "A", 5 gives "P", and index 0, index 4
				' or no match give "E".
				If .Item(5, i).Value = DevTaxNameSTR(0) Then
					TipoImpuesto = "E"
				ElseIf .Item(5, i).Value = DevTaxNameSTR(1) Then
					TipoImpuesto = "G"
				ElseIf .Item(5, i).Value = DevTaxNameSTR(2) Then
					TipoImpuesto = "R"
				ElseIf .Item(5, i).Value = DevTaxNameSTR(3) Then
					TipoImpuesto = "A"
				ElseIf .Item(5, i).Value = DevTaxNameSTR(4) Then
					TipoImpuesto = "E"
				ElseIf .Item(5, i).Value = DevTaxNameSTR(5) Then
					TipoImpuesto = "P"
				Else
					TipoImpuesto = "E"
				End If
				Dim MitasaLocal As Double = DevTaxNowValorDbl(.Item(5, i).Value)
				Dim TotalItenImpuesto As Double = 0
				' Continuing: PrecioUnit = 85.5 / 2 = 42.75, and the tax is computed on the line
				' amount: 85.5 × 16 / 100 = 13.68, making valorTotalItem 99.18. A zero quantity
				' makes the Double division return NaN or Infinity rather than throw.
				Dim PrecioUnit As Double = TotalDescuento / canti
				' A rate of 0 or below leaves valorIVA at 0.
				If MitasaLocal > 0 Then
					TotalItenImpuesto = My_Formati((TotalDescuento * MitasaLocal) / 100, DecTot)
				End If
				Dim DescripcION As String = ""
				If Fis7 And CStr(.Item(18, i).Value) <> "" And CStr(.Item(19, i).Value) <> "" Then
					Dim lote_seriales As String = "Lote # " & .Item(18, i).Value & "-" & .Item(19, i).Value
					DescripcION = DescripcION & lote_seriales & " - "
				End If
				If Fis2 And .Item(7, i).Value <> Nothing Then
					DescripcION &= .Item(7, i).Value & " - "
				End If
				If Not (Trim(.Item(10, i).Value) = "") And PREPARAsERIAL = False Then
					' Serials in column 10 are separated by "#", and the loop stops before the
					' last piece. "A1#B2#" adds "S/N: A1/ S/N: B2/ ", and any text after the final
					' "#" is left out.
					Dim x4 As String() = Split(.Item(10, i).Value, "#")
					Dim iv As Integer
					For iv = LBound(x4) To UBound(x4) - 1
						DescripcION = DescripcION & "S/N: " & x4(iv) & "/ "
					Next
				End If
				' NItemsAutoriz turns True after the first line, so a comma precedes every later
				' line.
				If NItemsAutoriz Then DatosItems.Append(",")
				' Money fields go through LTmonedaCH with NtasaCambio and NmonedaFCT before
				' formatting. valorTotalItem is the tax plus the net line amount: 13.68 + 85.5 =
				' 99.18 in the example. The infoAdicionalItem and listaItemOTI arrays always carry
				' one entry of empty strings.
				DatosItems.Append("{""numeroLinea"":""" & i + 1 & """,""codigoCIIU"":""" & "" & """,""codigoPLU"":""" & .Item(1, i).Value & """,""indicadorBienoServicio""" & ":" & """" & IDEsServicio & """,""descripcion""" & ":" & """" & .Item(2, i).Value & """,""cantidad""" & ":" & """" & PrepararMontosDBLparaDB(canti) & """,""unidadMedida""" & ":" & """" & unidadMedida & """,""precioUnitario""" & ":" & """" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, Precio_Flex, NmonedaFCT), DecTot, 0)) & """,""precioUnitarioDescuento""" & ":" & """" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, PrecioUnit, NmonedaFCT), DecTot, 0)) & """,""montoBonificacion""" & ":" & """" & "" & """,""descripcionBonificacion""" & ":" & """" & "" & """,""descuentoMonto""" & ":" & """" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, TotalMontoIncluidoImpuestoLTFcalculado, NmonedaFCT), DecTot, 0)) & """,""precioItem""" & ":" & """" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, TotalDescuento, NmonedaFCT), DecTot, 0)) & """,""codigoImpuesto""" & ":" & """" & TipoImpuesto & """,""tasaIVA""" & ":" & """" & PrepararMontosDBLparaDB(MitasaLocal) & """,""valorIVA""" & ":" & """" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, TotalItenImpuesto, NmonedaFCT), DecTot, 0)) & """,""valorTotalItem""" & ":" & """" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, TotalItenImpuesto + TotalDescuento, NmonedaFCT), DecTot, 0)) & """,""infoAdicionalItem""" & ": [{" & """campo""" & ":" & """" & "" & """,""valor""" & ":" & """" & "" & """}],""listaItemOTI""" & ": [{" & """tasaOTI""" & ":" & """" & "" & """,""codigoOTI""" & ":" & """" & "" & """,""valorOTI""" & ":" & """" & "" & """}]" & "}")
				NItemsAutoriz = True
			Next
		End With
		DatosItems.Append("],")
		Dim DatosEncabezado As New StringBuilder
		DatosEncabezado.Length = 0
		' The affected-invoice fields are always present. SerieOri is filled only for types "02"
		' and "03", so other types send an empty serieFacturaAfectada. det_Pago is sent unchanged
		' as tipoDePago, and anulado is the literal false.
		DatosEncabezado.Append("""identificacionDocumento"": {" & """tipoDocumento"":""" & IdtipodocLocal & """,""numeroDocumento""" & ":" & """" & idinvoice & """,""tipoProveedor""" & ":" & """" & """,""tipoTransaccion"":""" & """,""numeroPlanillaImportacion"":""" & """,""numeroExpedienteImportacion"":""" & """,""serieFacturaAfectada"":""" & SerieOri & """,""numeroFacturaAfectada"":""" & NrofctAfectada & """,""fechaFacturaAfectada"":""" & Fechaafect & """,""montoFacturaAfectada"":""" & PrepararMontosDBLparaDB(MontoFCtAfect) & """,""comentarioFacturaAfectada"":""" & ELmotivo & """,""regimenEspTributacion"":""" & """,""fechaEmision"":""" & FechaEmite & """,""fechaVencimiento"":""" & FechaVence & """,""horaEmision"":""" & hora & """,""anulado"":" & anulado & ",""tipoDePago"":""" & det_Pago & """,""serie"":""" & GL & """,""sucursal"":""" & NroSucursal & """,""tipoDeVenta"":""" & TipoDeVenta & """,""moneda"":""" & Moneda & """,""transaccionId"":null},")
		'fecha emision y fecha vencimiento 2021.08.03T13:23:44
		Dim CodigoVendedor As String = ""
		Dim sell1erInc As String = ""
		Dim SELLER As New StringBuilder
		' An empty seller name is sent as "Empresa"; the seller code and cashier number are always
		' empty.
		If Nvendedor = "" Then Nvendedor = "Empresa"
		SELLER.Length = 0
		SELLER.Append("""vendedor"": {""codigo"":""" & CodigoVendedor & """,""nombre"":""" & Nvendedor & """,""numCajero"":""" & sell1erInc & """},")

		Nemail = Nemail.Replace(";", ",")
		Dim correosNotificarCustomer() As String = Split(Nemail, ",")
		Dim correosxEnvio As String = ""
		Dim signosig As String = ""
		If correosNotificarCustomer.Length > 0 Then
			Dim i As Integer
			For i = 0 To correosNotificarCustomer.Length - 1
				If i > 0 Then signosig = ","
				correosxEnvio = correosxEnvio & signosig & """" & correosNotificarCustomer(i) & """"
			Next
		End If
		Dim Comprador As New StringBuilder
		Comprador.Length = 0
		' Semicolons become commas in the name, address and phone. The name is cut to 100
		' characters and the address to 255, and then every comma is removed from the address, so
		' "A; B" is sent as "A B". The phone goes out as a single array element.
		Comprador.Append("""comprador"": {""tipoIdentificacion"":""" & tipoCedula & """,""numeroIdentificacion""" & ":" & """" & NumeroDocumentoCustomer & """,""razonSocial"":""" & JsonTexto(Left(clinti.Replace(";", ","), 100)) & """,""direccion"":""" & JsonTexto(Replace(Left(Ndireccione.Replace(";", ","), 255), ",", "")) & """,""pais"":""" & "VE" & """,""notificar"":""" & seNotifica & """,""telefono"":[""" & Ntelefcliente.Replace(";", ",") & """],""correo"":[" & correosxEnvio & "],""otrosEnvios"":[{""tipo"":""" & "" & """,""destino"":""" & "" & """}]},")

		Dim aplicaasujetoRetendi As Boolean = False 'sujeto a retencion del comprador
		Dim sujetoRetenidoApply As New StringBuilder 'sujeto a retencion del comprador
		sujetoRetenidoApply.Length = 0
		If aplicaasujetoRetendi Then
			'proveedor
			sujetoRetenidoApply.Append("""sujetoRetenido"": {""tipoIdentificacion"":""" & "" & """,""numeroIdentificacion"":""" & "" & """,""razonSocial"":""" & JsonTexto(clinti) & """,""direccion"":""" & JsonTexto(Ndireccione) & """,""pais"":""" & "VE" & """,""notificar"":""" & "" & """,""telefono"": [""" & Ntelefcliente & """],""correo"": [""" & Nemail & """],""otrosEnvios"":[{""tipo"":""" & "" & """,""destino"":""" & "" & """}]},")
		End If
		'Terceros
		Dim Tercero As New StringBuilder
		Tercero.Length = 0
		' When MontoTotalThirds is positive, a tercero object with empty fields is added;
		' otherwise the key is omitted.
		If MontoTotalThirds > 0 Then
			Tercero.Append("""tercero"": {""tipoIdentificacion"":""" & "" & """,""numeroIdentificacion"":""" & "" & """,""razonSocial"":""" & "" & """,""direccion"":""" & "" & """,""tipo"":""" & "" & """,""correo"": [""" & "" & """]},")
		End If
		'Formas de Pago
		Dim DescripItem As New StringBuilder
		DescripItem.Length = 0
		Dim Productlist As New Prod_listados
		Dim NItemsAutorizMPR As Boolean = False
		' Cond_pago adds the whole total as form "99". Then each positive MontosPagados entry adds
		' one form: 0→"08", 1→"05", 2→"06", 3→"03", 4→"09", 5→"07", 6, 7 and 9→"99", and 10→"11".
		' Index 8 is not read. The array needs at least 11 elements because every index up to 10
		' is checked.
		If Cond_pago Then
			If NItemsAutorizMPR Then DescripItem.Append(",")
			DescripItem.Append("{""descripcion"":""" & Productlist.DevCategoriaMedioPagoSTR(0) & """,""fecha"":""" & FechaEmite & """,""forma"":""" & "99" & """,""monto"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, MontoTotalPropio, NmonedaFCT), DecTot)) & """,""moneda"":""" & "VES" & """,""tipoCambio"":""" & "" & """}")
			NItemsAutorizMPR = True
		End If
		If CDbl(MontosPagados(0)) > 0 Then
			If NItemsAutorizMPR Then DescripItem.Append(",")
			DescripItem.Append("{""descripcion"":""" & Productlist.DevCategoriaMedioPagoSTR(1) & """,""fecha"":""" & FechaEmite & """,""forma"":""" & "08" & """,""monto"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, MontosPagados(0), NmonedaFCT), DecTot)) & """,""moneda"":""" & "VES" & """,""tipoCambio"":""" & "" & """}")
			NItemsAutorizMPR = True
		End If
		If CDbl(MontosPagados(1)) > 0 Then
			If NItemsAutorizMPR Then DescripItem.Append(",")
			DescripItem.Append("{""descripcion"":""" & Productlist.DevCategoriaMedioPagoSTR(2) & """,""fecha"":""" & FechaEmite & """,""forma"":""" & "05" & """,""monto"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, MontosPagados(1), NmonedaFCT), DecTot)) & """,""moneda"":""" & "VES" & """,""tipoCambio"":""" & "" & """}")
			NItemsAutorizMPR = True
		End If
		If CDbl(MontosPagados(2)) > 0 Then
			If NItemsAutorizMPR Then DescripItem.Append(",")
			DescripItem.Append("{""descripcion"":""" & Productlist.DevCategoriaMedioPagoSTR(3) & """,""fecha"":""" & FechaEmite & """,""forma"":""" & "06" & """,""monto"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, MontosPagados(2), NmonedaFCT), DecTot)) & """,""moneda"":""" & "VES" & """,""tipoCambio"":""" & "" & """}")
			NItemsAutorizMPR = True
		End If
		If CDbl(MontosPagados(3)) > 0 Then
			If NItemsAutorizMPR Then DescripItem.Append(",")
			DescripItem.Append("{""descripcion"":""" & Productlist.DevCategoriaMedioPagoSTR(4) & """,""fecha"":""" & FechaEmite & """,""forma"":""" & "03" & """,""monto"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, MontosPagados(3), NmonedaFCT), DecTot)) & """,""moneda"":""" & "VES" & """,""tipoCambio"":""" & "" & """}")
			NItemsAutorizMPR = True
		End If
		If CDbl(MontosPagados(4)) > 0 Then
			If NItemsAutorizMPR Then DescripItem.Append(",")
			' Entries 4 and 10 are the foreign-currency forms. They carry the first three letters
			' of Monex1 and NtasaCambio as the exchange rate; the rest are sent as "VES" with no
			' rate.
			DescripItem.Append("{""descripcion"":""" & Productlist.DevCategoriaMedioPagoSTR(10) & """,""fecha"":""" & FechaEmite & """,""forma"":""" & "09" & """,""monto"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, MontosPagados(4), NmonedaFCT), DecTot)) & """,""moneda"":""" & Left(Monex1.ToString, 3) & """,""tipoCambio"":""" & PrepararMontosDBLparaDB(NtasaCambio) & """}")
			NItemsAutorizMPR = True
		End If
		If CDbl(MontosPagados(5)) > 0 Then
			If NItemsAutorizMPR Then DescripItem.Append(",")
			DescripItem.Append("{""descripcion"":""" & Productlist.DevCategoriaMedioPagoSTR(9) & """,""fecha"":""" & FechaEmite & """,""forma"":""" & "07" & """,""monto"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, MontosPagados(5), NmonedaFCT), DecTot)) & """,""moneda"":""" & "VES" & """,""tipoCambio"":""" & "" & """}")
			NItemsAutorizMPR = True
		End If
		If CDbl(MontosPagados(6)) > 0 Then 'Credito
			If NItemsAutorizMPR Then DescripItem.Append(",")
			DescripItem.Append("{""descripcion"":""" & Productlist.DevCategoriaMedioPagoSTR(5) & """,""fecha"":""" & FechaEmite & """,""forma"":""" & "99" & """,""monto"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, MontosPagados(6), NmonedaFCT), DecTot)) & """,""moneda"":""" & "VES" & """,""tipoCambio"":""" & "" & """}")
			NItemsAutorizMPR = True
		End If
		If CDbl(MontosPagados(7)) > 0 Then 'giftcard
			If NItemsAutorizMPR Then DescripItem.Append(",")
			DescripItem.Append("{""descripcion"":""" & Productlist.DevCategoriaMedioPagoSTR(7) & """,""fecha"":""" & FechaEmite & """,""forma"":""" & "99" & """,""monto"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, MontosPagados(7), NmonedaFCT), DecTot)) & """,""moneda"":""" & "VES" & """,""tipoCambio"":""" & "" & """}")
			NItemsAutorizMPR = True
		End If
		If CDbl(MontosPagados(9)) > 0 Then
			If NItemsAutorizMPR Then DescripItem.Append(",")
			DescripItem.Append("{""descripcion"":""" & Productlist.DevCategoriaMedioPagoSTR(8) & """,""fecha"":""" & FechaEmite & """,""forma"":""" & "99" & """,""monto"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, MontosPagados(9), NmonedaFCT), DecTot)) & """,""moneda"":""" & "VES" & """,""tipoCambio"":""" & "" & """}")
			NItemsAutorizMPR = True
		End If
		If CDbl(MontosPagados(10)) > 0 Then
			If NItemsAutorizMPR Then DescripItem.Append(",")
			DescripItem.Append("{""descripcion"":""" & Productlist.DevCategoriaMedioPagoSTR(10) & """,""fecha"":""" & FechaEmite & """,""forma"":""" & "11" & """,""monto"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, MontosPagados(10), NmonedaFCT), DecTot)) & """,""moneda"":""" & Left(Monex1.ToString, 3) & """,""tipoCambio"":""" & PrepararMontosDBLparaDB(NtasaCambio) & """}")
			NItemsAutorizMPR = True
		End If
		' With no payment recorded, a single form "99" for the full MontoTotalPropio is sent, so
		' formasPago is never empty.
		If DescripItem.Length = 0 Then
			If NItemsAutorizMPR Then DescripItem.Append(",")
			DescripItem.Append("{""descripcion"":""" & Productlist.DevCategoriaMedioPagoSTR(0) & """,""fecha"":""" & FechaEmite & """,""forma"":""" & "99" & """,""monto"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, MontoTotalPropio, NmonedaFCT), DecTot)) & """,""moneda"":""" & "VES" & """,""tipoCambio"":""" & "" & """}")
			NItemsAutorizMPR = False
		End If
		Dim Junbases As New StringBuilder
		Junbases.Length = 0
		Dim Nnumerito As Boolean = False
		' Tax lines follow a fixed order: E, P, G, R, A, then IGTF. BasesImpo index 4 is exempt
		' and 3 is "P". Indexes 0 to 2 are "G", "R" and "A", with rates Iva1 to Iva3 and amounts
		' TaxAmount(0) to TaxAmount(2). A zero base drops its line.
		If BasesImpo(4) > 0 Then
			If Nnumerito Then Junbases.Append(",")
			Junbases.Append("{" &
									"""codigoTotalImp""" &
									":" & """" & "E" & """,""alicuotaImp""" & ":" & """" & "0.00" & """,""baseImponibleImp""" & ":" & """" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(0, BasesImpo(4), NmonedaFCT), DecTot)) & """,""valorTotalImp"":""0.00""}")
			Nnumerito = True
		End If
		If BasesImpo(3) > 0 Then
			If Nnumerito Then Junbases.Append(",")
			Junbases.Append("{" &
									"""codigoTotalImp""" &
									":" & """" & "P" & """,""alicuotaImp""" & ":" & """" & "0.00" & """,""baseImponibleImp""" & ":" & """" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(0, BasesImpo(3), NmonedaFCT), DecTot)) & """,""valorTotalImp"":""0.00""}")
			Nnumerito = True
		End If
		If BasesImpo(0) > 0 Then
			If Nnumerito Then Junbases.Append(",")
			Junbases.Append("{" &
									"""codigoTotalImp""" &
									":" & """" & "G" & """,""alicuotaImp""" & ":" & """" & PrepararMontosDBLparaDB(Iva1) & """,""baseImponibleImp""" & ":" & """" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(0, BasesImpo(0), NmonedaFCT), DecTot)) & """,""valorTotalImp""" & ":" & """" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(0, TaxAmount(0), NmonedaFCT), DecTot)) & """}")
			Nnumerito = True
		End If
		If BasesImpo(1) > 0 Then
			If Nnumerito Then Junbases.Append(",")
			Junbases.Append("{" &
									"""codigoTotalImp""" &
									":" & """" & "R" & """,""alicuotaImp""" & ":" & """" & PrepararMontosDBLparaDB(Iva2) & """,""baseImponibleImp""" & ":" & """" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(0, BasesImpo(1), NmonedaFCT), DecTot)) & """,""valorTotalImp""" & ":" & """" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(0, TaxAmount(1), NmonedaFCT), DecTot)) & """}")
			Nnumerito = True
		End If
		If BasesImpo(2) > 0 Then
			If Nnumerito Then Junbases.Append(",")
			Junbases.Append("{" &
									"""codigoTotalImp""" &
									":" & """" & "A" & """,""alicuotaImp""" & ":" & """" & PrepararMontosDBLparaDB(Iva3) & """,""baseImponibleImp""" & ":" & """" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(0, BasesImpo(2), NmonedaFCT), DecTot)) & """,""valorTotalImp""" & ":" & """" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(0, TaxAmount(2), NmonedaFCT), DecTot)) & """}")
			Nnumerito = True
		End If
		' IGTF uses a fixed 3 % rate, so a base of 200 gives 6.00.
		If NmontoIGTF > 0 Then 'igtf
			Dim LaAli As Double = 3
			Dim LaIgtf As Double = My_Formati(NmontoIGTF * LaAli / 100, DecTot)
			If Nnumerito Then Junbases.Append(",")
			Junbases.Append("{" &
									"""codigoTotalImp""" &
									":" & """" & "IGTF" & """,""alicuotaImp""" & ":" & """" & PrepararMontosDBLparaDB(LaAli) & """,""baseImponibleImp""" & ":" & """" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(0, NmontoIGTF, NmonedaFCT), DecTot)) & """,""valorTotalImp""" & ":" & """" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(0, LaIgtf, NmonedaFCT), DecTot)) & """}")
			Nnumerito = True
		End If
		Dim JunbasesOTHER As New StringBuilder
		JunbasesOTHER.Length = 0
		' The flag is reset so the second list starts without a leading comma. That list repeats
		' the same lines, converted with PriceInDifMoneyDownS at NtasaCambio.
		Nnumerito = False
		If BasesImpo(4) > 0 Then
			If Nnumerito Then JunbasesOTHER.Append(",")
			JunbasesOTHER.Append("{" &
									"""codigoTotalImp""" &
									":" & """" & "E" & """,""alicuotaImp""" & ":" & """" & "0.00" & """,""baseImponibleImp""" & ":" & """" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(BasesImpo(4), NtasaCambio)) & """,""valorTotalImp"":""0.00""}")
			Nnumerito = True
		End If
		If BasesImpo(3) > 0 Then
			If Nnumerito Then JunbasesOTHER.Append(",")
			JunbasesOTHER.Append("{" &
									"""codigoTotalImp""" &
									":" & """" & "P" & """,""alicuotaImp""" & ":" & """" & "0.00" & """,""baseImponibleImp""" & ":" & """" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(BasesImpo(3), NtasaCambio)) & """,""valorTotalImp"":""0.00""}")
			Nnumerito = True
		End If
		If BasesImpo(0) > 0 Then
			If Nnumerito Then JunbasesOTHER.Append(",")
			JunbasesOTHER.Append("{" &
									"""codigoTotalImp""" &
									":" & """" & "G" & """,""alicuotaImp""" & ":" & """" & PrepararMontosDBLparaDB(Iva1) & """,""baseImponibleImp""" & ":" & """" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(BasesImpo(0), NtasaCambio)) & """,""valorTotalImp""" & ":" & """" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(TaxAmount(0), NtasaCambio)) & """}")
			Nnumerito = True
		End If
		If BasesImpo(1) > 0 Then
			If Nnumerito Then JunbasesOTHER.Append(",")
			JunbasesOTHER.Append("{" &
									"""codigoTotalImp""" &
									":" & """" & "R" & """,""alicuotaImp""" & ":" & """" & PrepararMontosDBLparaDB(Iva2) & """,""baseImponibleImp""" & ":" & """" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(BasesImpo(1), NtasaCambio)) & """,""valorTotalImp""" & ":" & """" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(TaxAmount(1), NtasaCambio)) & """}")
			Nnumerito = True
		End If
		If BasesImpo(2) > 0 Then
			If Nnumerito Then JunbasesOTHER.Append(",")
			JunbasesOTHER.Append("{" &
									"""codigoTotalImp""" &
									":" & """" & "A" & """,""alicuotaImp""" & ":" & """" & PrepararMontosDBLparaDB(Iva3) & """,""baseImponibleImp""" & ":" & """" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(BasesImpo(2), NtasaCambio)) & """,""valorTotalImp""" & ":" & """" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(TaxAmount(2), NtasaCambio)) & """}")
			Nnumerito = True
		End If
		If NmontoIGTF > 0 Then 'igtf
			Dim LaAli As Double = 3
			Dim LaIgtf As Double = My_Formati(NmontoIGTF * LaAli / 100, DecTot)
			If Nnumerito Then JunbasesOTHER.Append(",")
			JunbasesOTHER.Append("{" &
									"""codigoTotalImp""" &
									":" & """" & "IGTF" & """,""alicuotaImp""" & ":" & """" & PrepararMontosDBLparaDB(LaAli) & """,""baseImponibleImp""" & ":" & """" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(NmontoIGTF, NtasaCambio)) & """,""valorTotalImp""" & ":" & """" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(LaIgtf, NtasaCambio)) & """}")
			Nnumerito = True
		End If
		' The taxed total sums indexes 0 to 3, and index 4 is exempt. Take bases G 100 and E 20,
		' tax 16 and MontoTotalPropio 136: montoGravadoTotal is 100, montoExentoTotal 20, subtotal
		' 120, totalIVA 16, and totalAPagar and montoTotalConIVA are both 136.
		Dim MontoGravadoExcluidoIVA As Double = BasesImpo(0) + BasesImpo(1) + BasesImpo(2) + BasesImpo(3)
		Dim JSONTotales As New StringBuilder
		JSONTotales.Length = 0
		JSONTotales.Append("""totales"": {""nroItems"":""" & nitems & _
												""",""montoGravadoTotal"":""" & PrepararMontosDBLparaDB(MontoGravadoExcluidoIVA) & _
												""",""montoExentoTotal"":""" & PrepararMontosDBLparaDB(BasesImpo(4)) & _
												""",""subtotal"":""" & PrepararMontosDBLparaDB(MontoGravadoExcluidoIVA + BasesImpo(4)) & _
												""",""totalAPagar"":""" & PrepararMontosDBLparaDB(MontoTotalPropio) & _
												""",""totalIVA"":""" & PrepararMontosDBLparaDB(TaxAmount(0) + TaxAmount(1) + TaxAmount(2)) & _
												""",""montoTotalConIVA"":""" & PrepararMontosDBLparaDB(MontoTotalPropio) & _
												""",""montoEnLetras"":""" & Num2Text(MontoTotalPropio) &
												 """,""totalDescuento"":""" & PrepararMontosDBLparaDB(Tot_Desc) & """,""listaDescBonificacion"": [")
		Dim itemdescu As Boolean = False
		' The discount list holds up to two entries: the summed item discounts, and the global
		' discount labelled with prdes.
		If TotalDescuento1 > 0 Then
			JSONTotales.Append("{" & """descDescuento"":""" & "Descuentos Por productos " & """,""montoDescuento"":""" & PrepararMontosDBLparaDB(TotalDescuento1) & """}")
			itemdescu = True
		End If
		If Tot_Desc > 0 Then
			If itemdescu Then JSONTotales.Append(",")
			JSONTotales.Append("{" & """descDescuento"":""" & "Descuento Global del " & prdes & " %" & """,""montoDescuento"":""" & PrepararMontosDBLparaDB(Tot_Desc) & """}")
			itemdescu = True
		End If
		JSONTotales.Append("],")

		' Closes the totals object with its tax lines and payment forms. The trailing comma is
		' needed because the other-currency totals always follow.
		JSONTotales.Append("""impuestosSubtotal"": [" & Junbases.ToString & "],""formasPago"":[" & DescripItem.ToString & "]},")

		Dim RetencionesLocal As New StringBuilder
		RetencionesLocal.Length = 0
		Dim hayretene As Boolean = False
		' Added when either the IVA or the ISLR withholding amount is positive.
		If Reteniva > 0 Then hayretene = True
		If RetenIslr > 0 Then hayretene = True
		If hayretene Then
			RetencionesLocal.Append("""totalesRetencion"":{" & """totalBaseImponible"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, (BasesImpo(0) + BasesImpo(1) + BasesImpo(2)), NmonedaFCT), DecTot)) & """,""numeroCompRetencion"":""" & "No disponible" & """,""fechaEmisionCR"":""" & FechaEmite & """,""totalIVA"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, (TaxAmount(0) + TaxAmount(1) + TaxAmount(2)), NmonedaFCT), DecTot)) & """,""totalRetenido"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, Reteniva, NmonedaFCT), DecTot)) & """,""totalISRL"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, RetenIslr, NmonedaFCT), DecTot)) & """,""totalIGTF"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, 0, NmonedaFCT), DecTot)) & """},")
		End If

		Dim JSONTotalesOtherMoney As New StringBuilder
		JSONTotalesOtherMoney.Length = 0
		' This is the last fragment inside encabezado, so it ends without a comma. Every amount is
		' converted with PriceInDifMoneyDownS at NtasaCambio. NmonedaFCT is sent in full, not cut
		' to three letters.
		JSONTotalesOtherMoney.Append("""totalesOtraMoneda"":{""moneda"":""" & NmonedaFCT & _
									 """,""tipoCambio"":""" & PrepararMontosDBLparaDB(NtasaCambio) & """,""montoGravadoTotal"":""" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(MontoGravadoExcluidoIVA, NtasaCambio)) & _
									 """,""montoExentoTotal"":""" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(BasesImpo(4), NtasaCambio)) & _
									 """,""subtotal"":""" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(MontoGravadoExcluidoIVA + BasesImpo(4), NtasaCambio)) & _
									 """,""totalAPagar"":""" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(MontoTotalPropio, NtasaCambio)) & _
									 """,""totalIVA"":""" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(TaxAmount(0) + TaxAmount(1) + TaxAmount(2), NtasaCambio)) & _
									 """,""montoTotalConIVA"":""" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(MontoTotalPropio, NtasaCambio)) & _
									  """,""montoEnLetras"":""" & Num2Text(PriceInDifMoneyDownS(MontoTotalPropio, NtasaCambio)) & _
									 """,""totalDescuento"":""" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(Tot_Desc, NtasaCambio)) & """,""listaDescBonificacion"": [")
		Dim itemdescu3 As Boolean = False
		If TotalDescuento1 > 0 Then
			JSONTotalesOtherMoney.Append("{" & """descDescuento"":""" & "Descuentos Por productos " & """,""montoDescuento"":""" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(TotalDescuento1, NtasaCambio)) & """}")
			itemdescu3 = True
		End If
		If Tot_Desc > 0 Then
			If itemdescu3 Then JSONTotalesOtherMoney.Append(",")
			JSONTotalesOtherMoney.Append("{" & """descDescuento"":""" & "Descuento Global del " & prdes & " %" & """,""montoDescuento"":""" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(Tot_Desc, NtasaCambio)) & """}")
			itemdescu3 = True
		End If
		JSONTotalesOtherMoney.Append("],")

		JSONTotalesOtherMoney.Append("""impuestosSubtotal"": [" & JunbasesOTHER.ToString & "]}")

		Dim elJsonDatos As New StringBuilder
		elJsonDatos.Length = 0
		' Assembly order of the header. Optional fragments that stayed empty add nothing, and each
		' fragment that is present supplies its own trailing comma.
		elJsonDatos.Append(DatosEncabezado.ToString)
		elJsonDatos.Append(SELLER.ToString)
		elJsonDatos.Append(Comprador.ToString)
		elJsonDatos.Append(sujetoRetenidoApply.ToString)
		elJsonDatos.Append(Tercero.ToString)
		elJsonDatos.Append(JSONTotales.ToString)
		elJsonDatos.Append(RetencionesLocal.ToString)
		elJsonDatos.Append(JSONTotalesOtherMoney.ToString)
		Dim ElInfoAdicional As New StringBuilder
		ElInfoAdicional.Length = 0
		Dim MensejeAgregableLocal As Boolean = False
		ElInfoAdicional.Append("""infoAdicional"": [")
		' Up to three "Informativo" entries: the global MensajeINAlldocs, the MensajeNuevo
		' argument and the global MensajeEnFacturayNotas. Each is skipped when empty.
		If Not MensajeINAlldocs.ToString = "" Then
			ElInfoAdicional.Append("{""campo"":""Informativo"",""valor"":""" & MensajeINAlldocs.ToString & """}")
			MensejeAgregableLocal = True
		End If
		If Not MensajeNuevo = "" Then
			If MensejeAgregableLocal Then ElInfoAdicional.Append(",")
			ElInfoAdicional.Append("{""campo"":""Informativo"",""valor"":""" & MensajeNuevo & """}")
			MensejeAgregableLocal = True
		End If
		If Not MensajeEnFacturayNotas.ToString = "" Then
			If MensejeAgregableLocal Then ElInfoAdicional.Append(",")
			ElInfoAdicional.Append("{""campo"":""Informativo"",""valor"":""" & MensajeEnFacturayNotas.ToString & """}")
			MensejeAgregableLocal = True
		End If
		ElInfoAdicional.Append("]")
		ElJson.Clear()
		' Final shape:
		' {"documentoElectronico":{"encabezado":{…},"detallesItems":[…],"infoAdicional":[…]}}.
		ElJson.Append("{""documentoElectronico"": {" & """encabezado"": {" & elJsonDatos.ToString & "}," & DatosItems.ToString & ElInfoAdicional.ToString)
		ElJson.Append("}}")
		Dim Puri As String = UrlLink & "Emision"
		Dim resultpost As String = PostComProcesar(Puri, ElJson.ToString, "Bearer " & TfhTokenMain)
		If AdministraResultadoTfhka(resultpost) Then
			ResultadoSalidaInvoice = "201|" & LocalAnswer
		Else
			ResultadoSalidaInvoice = "199|" & LocalAnswer
			' A rejected or failed send gives back the number drawn for this type. The letter per
			' type matches the one used when drawing it; type "05" draws none.
			If Idtipoc = 1 Then
				If Nrft = "0" Then
					DisminuirNumbers("b"c)
				End If
			ElseIf Idtipoc = 2 Then
				If Nrft = "0" Then
					DisminuirNumbers("c"c)
				End If
			ElseIf Idtipoc = 3 Then
				If Nrft = "0" Then
					DisminuirNumbers("d"c)
				End If
			ElseIf Idtipoc <> 4 Then
				If Nrft = "0" Then
					DisminuirNumbers("a"c)
				End If
			End If
		End If
		Return ResultadoSalidaInvoice
	End Function
End Class
