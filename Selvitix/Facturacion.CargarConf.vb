' Loads the print-layout settings for one document type into the shared Plt_Opciones array and
' Plt_Datos, either from a per-company line-based file or from built-in values. CargarConfDoc
' reads the file into a string buffer, clamps out-of-range entries and copies them into
' Plt_Opciones through a shifted index map. When the file is absent or reading fails, control
' jumps to CargarConfDefault with the first two characters of the document type. CargarConfDefault
' writes a prefix-specific group and then a common group of fixed values. Both methods write the
' same shared arrays, so whichever ran last decides the layout.
Partial Public Class Facturacion

    ''' <summary>
    ''' Returns True only when the file was read and mapped to the end; every jump to Alto loads
    ''' defaults and then ends without a Return, so the function yields False. PRintDonde is
    ''' upper-cased only in the path.
    ''' </summary>
    Friend Function CargarConfDoc(ByVal PRintDonde As String) As Boolean
        Dim RutaConfigMod As String = RutaMain.ToString + EmpFolder & "Servicios\" & PRintDonde.ToUpper & ".dll"
        ' Holds 93 entries (0 to 92). A file with more lines overflows it inside the loop, the
        ' exception lands in the Catch, and defaults are loaded instead.
        Dim DatProd(92) As String
        Dim P As Integer = 0
        Try
            If Not My.Computer.FileSystem.FileExists(RutaConfigMod) Then GoTo Alto
            FileOpen(1, RutaConfigMod, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Do While Not EOF(1)
                ' Mid from position 2 drops the first character of every line, so only the text
                ' after it is kept as the value.
                DatProd(P) = Mid(LineInput(1), 2)
                P += 1
            Loop
            FileClose(1)
            ' The index map shifts. Entries 2 to 12 go one slot down and 14 to 70 go two down.
            ' Entry 1 lands in 19, entry 21 in 69 and entry 13 in Plt_Datos(1). Entries 64 to 82
            ' feed slots 70 to 88 further below.
            Plt_Opciones(0) = Val(DatProd(0))
            Plt_Opciones(1) = Val(DatProd(2))
            Plt_Opciones(2) = Val(DatProd(3))
            Plt_Opciones(3) = Val(DatProd(4))
            Plt_Opciones(4) = Val(DatProd(5))
            Plt_Opciones(5) = Val(DatProd(6))
            Plt_Opciones(6) = Val(DatProd(7))
            Plt_Opciones(7) = Val(DatProd(8))
            Plt_Opciones(8) = Val(DatProd(9))
            ' Values above 4 become 0. Val gives 0 for text that does not start with a number, so
            ' such text also ends up 0; negative values pass through.
            If Val(DatProd(10)) > 4 Then DatProd(10) = 0
            Plt_Opciones(9) = Val(DatProd(10))
            If Val(DatProd(11)) > 1 Then DatProd(11) = 0
            Plt_Opciones(10) = Val(DatProd(11))
            If Val(DatProd(12)) > 1 Then DatProd(12) = 0
            Plt_Opciones(11) = Val(DatProd(12))
            Plt_Opciones(12) = Val(DatProd(14))
            Plt_Opciones(13) = Val(DatProd(15))
            Plt_Opciones(14) = Val(DatProd(16))
            Plt_Opciones(15) = Val(DatProd(17))
            Plt_Opciones(16) = Val(DatProd(18))
            Plt_Opciones(17) = Val(DatProd(19))
            Plt_Opciones(18) = Val(DatProd(20))
            Plt_Opciones(19) = Val(DatProd(1))
            Plt_Opciones(20) = Val(DatProd(22))
            Plt_Opciones(21) = Val(DatProd(23))
            Plt_Opciones(22) = Val(DatProd(24))
            Plt_Opciones(23) = Val(DatProd(25))
            Plt_Opciones(24) = Val(DatProd(26))
            Plt_Opciones(25) = Val(DatProd(27))
            Plt_Opciones(26) = Val(DatProd(28))
            Plt_Opciones(27) = Val(DatProd(29))
            Plt_Opciones(28) = Val(DatProd(30))
            Plt_Opciones(29) = Val(DatProd(31))
            Plt_Opciones(30) = Val(DatProd(32))
            Plt_Opciones(31) = Val(DatProd(33))
            Plt_Opciones(32) = Val(DatProd(34))
            Plt_Opciones(33) = Val(DatProd(35))
            Plt_Opciones(34) = Val(DatProd(36))
            Plt_Opciones(35) = Val(DatProd(37))
            Plt_Opciones(36) = Val(DatProd(38))
            Plt_Opciones(37) = Val(DatProd(39))
            Plt_Opciones(38) = Val(DatProd(40))
            Plt_Opciones(39) = Val(DatProd(41))
            ' Both positions are forced into 10..800; for example 5 or 900 becomes 100, the same
            ' value CargarConfDefault puts in Plt_Opciones(40) and (41).
            If Val(DatProd(42)) > 800 Or Val(DatProd(42)) < 10 Then DatProd(42) = 100
            If Val(DatProd(43)) > 800 Or Val(DatProd(43)) < 10 Then DatProd(43) = 100
            Plt_Opciones(40) = Val(DatProd(42))
            Plt_Opciones(41) = Val(DatProd(43))
            Plt_Opciones(42) = Val(DatProd(44))
            Plt_Opciones(43) = Val(DatProd(45))
            Plt_Opciones(44) = Val(DatProd(46))
            Plt_Opciones(45) = Val(DatProd(47))
            Plt_Opciones(46) = Val(DatProd(48))
            ' IsNumeric, unlike the Val tests above, catches text that is not a number and
            ' defaults it to 8.
            If Not IsNumeric(DatProd(49)) Then DatProd(49) = 8
            If Not IsNumeric(DatProd(50)) Then DatProd(50) = 8
            Plt_Opciones(47) = Val(DatProd(49))
            Plt_Opciones(48) = Val(DatProd(50))
            If Val(DatProd(51)) > 1 Then DatProd(51) = 0
            Plt_Opciones(49) = Val(DatProd(51))
            If Val(DatProd(52)) > 1 Then DatProd(52) = 0
            ' Any value below 500, including an empty line read as 0, is raised to 600.
            If Val(DatProd(53)) < 500 Then DatProd(53) = 600
            If Val(DatProd(54)) > 5 Then DatProd(54) = 4
            Plt_Opciones(50) = Val(DatProd(52))
            Plt_Opciones(51) = Val(DatProd(53))
            Plt_Opciones(52) = Val(DatProd(54))
            If Not IsNumeric(DatProd(55)) Then DatProd(55) = 8
            ' Two checks apply. Non-numeric text first gets 8, and then a number outside 4..20,
            ' such as 2 or 24, is also replaced by 8.
            If Val(DatProd(55)) < 4 Or Val(DatProd(55)) > 20 Then DatProd(55) = 8
            Plt_Opciones(53) = Val(DatProd(55))
            ' DatProd(56) is bounded by DatProd(27), which becomes Plt_Opciones(25). With
            ' DatProd(27) = 600, a non-numeric value or one outside 13..600 becomes 350, matching
            ' the 600 and 350 that CargarConfDefault uses for those two slots.
            If Not IsNumeric(DatProd(56)) Then DatProd(56) = Val(DatProd(27)) - 250
            If Val(DatProd(56)) < 13 Or Val(DatProd(56)) > Val(DatProd(27)) Then DatProd(56) = Val(DatProd(27)) - 250
            Plt_Opciones(54) = Val(DatProd(56))
            ' Ends up 1 when non-numeric or above 1; here and in the next entry the fallback is 1,
            ' while the three entries after it fall back to 0.
            If Not IsNumeric(DatProd(57)) Then DatProd(57) = 1
            If Val(DatProd(57)) > 1 Then DatProd(57) = 1
            Plt_Opciones(55) = Val(DatProd(57))
            If Val(DatProd(58)) > 1 Then DatProd(58) = 1
            Plt_Opciones(56) = Val(DatProd(58))
            If Val(DatProd(59)) > 1 Then DatProd(59) = 0
            Plt_Opciones(57) = Val(DatProd(59))
            If Val(DatProd(60)) > 1 Then DatProd(60) = 0
            Plt_Opciones(58) = Val(DatProd(60))
            If Val(DatProd(61)) > 1 Then DatProd(61) = 0
            Plt_Opciones(59) = Val(DatProd(61))
            ' Plt_Opciones(60) to (68) take DatProd(62) to (70) before the reset block below, so
            ' they keep the file's own values even when that block rewrites DatProd(64) to (70).
            Plt_Opciones(60) = Val(DatProd(62))
            Plt_Opciones(61) = Val(DatProd(63))
            Plt_Opciones(62) = Val(DatProd(64))
            Plt_Opciones(63) = Val(DatProd(65))
            Plt_Opciones(64) = Val(DatProd(66))
            Plt_Opciones(65) = Val(DatProd(67))
            Plt_Opciones(66) = Val(DatProd(68))
            Plt_Opciones(67) = Val(DatProd(69))
            Plt_Opciones(68) = Val(DatProd(70))
            Plt_Opciones(69) = Val(DatProd(21))
            ' Treats the tail as invalid when entry 70 is above 1 or entry 64 is below 10 (an
            ' empty line reads as 0), and rebuilds entries 64 to 82 from values already loaded.
            ' Spacings come from entries 24 and 25, flags are set to 1, and positions come from
            ' the clamped entry 56 and from entry 27. Example: entry 24 = 50 and entry 27 = 600
            ' give Plt_Opciones(70) to (72) = 50 and (84), (85) = 600.
            If Val(DatProd(70)) > 1 Or Val(DatProd(64)) < 10 Then
                DatProd(64) = Val(DatProd(24))
                DatProd(65) = Val(DatProd(24))
                DatProd(66) = Val(DatProd(24))
                DatProd(67) = Val(DatProd(25))
                DatProd(68) = Val(DatProd(25))
                DatProd(69) = 1
                DatProd(70) = 1
                DatProd(71) = 1
                DatProd(72) = 1
                DatProd(73) = 1
                DatProd(74) = 1
                DatProd(75) = 1
                DatProd(76) = Val(DatProd(56))
                DatProd(77) = Val(DatProd(56))
                DatProd(78) = Val(DatProd(27))
                DatProd(79) = Val(DatProd(27))
                DatProd(80) = 1
                DatProd(81) = 1
                DatProd(82) = 1
            End If
            ' Runs after the reset, so Plt_Opciones(70) to (88) receive either the file values or
            ' the rebuilt ones.
            Plt_Opciones(70) = Val(DatProd(64))
            Plt_Opciones(71) = Val(DatProd(65))
            Plt_Opciones(72) = Val(DatProd(66))
            Plt_Opciones(73) = Val(DatProd(67))
            Plt_Opciones(74) = Val(DatProd(68))
            Plt_Opciones(75) = Val(DatProd(69))
            Plt_Opciones(76) = Val(DatProd(70))
            Plt_Opciones(77) = Val(DatProd(71))
            Plt_Opciones(78) = Val(DatProd(72))
            Plt_Opciones(79) = Val(DatProd(73))
            Plt_Opciones(80) = Val(DatProd(74))
            Plt_Opciones(81) = Val(DatProd(75))
            Plt_Opciones(82) = Val(DatProd(76))
            Plt_Opciones(83) = Val(DatProd(77))
            Plt_Opciones(84) = Val(DatProd(78))
            Plt_Opciones(85) = Val(DatProd(79))
            Plt_Opciones(86) = Val(DatProd(80))
            Plt_Opciones(87) = Val(DatProd(81))
            Plt_Opciones(88) = Val(DatProd(82))
            'Opciones de Documento
            Plt_Datos(1) = DatProd(13)
            ' Plt_Datos(1) takes entry 13 as text, without Val, and Plt_Datos(2) is cleared on
            ' every successful load.
            Plt_Datos(2) = ""

            Return True
        Catch ex As Exception
            ' Closes file number 1 in case the exception arrived while it was still open, then
            ' takes the same default path as a missing file. Values already copied into
            ' Plt_Opciones before the failure stay wherever CargarConfDefault does not overwrite
            ' them.
            FileClose(1)
            GoTo Alto
        End Try
Alto:
        ' Left passes the first two characters as given, not upper-cased like the path, so the
        ' prefix tests in CargarConfDefault compare case-sensitively against that raw prefix; a
        ' shorter input passes whatever it has.
        CargarConfDefault(Microsoft.VisualBasic.Left(PRintDonde, 2))
    End Function
    ''' <summary>
    ''' Writes defaults in two stages: a few values chosen by the two-letter prefix, then a common
    ''' set applied to every prefix. Indices not named here, such as 19, 57 and 60 to 69, keep
    ''' whatever they held before.
    ''' </summary>
    Sub CargarConfDefault(ByVal Ch As String)
        'rutina que Carga la configuracion por defecto si no Existe o Existe en version anterior
        Try
            ' An unmatched prefix skips every branch and gets only the common values below;
            ' Plt_Datos(1) is cleared only for LE.
            If Ch = "LE" Then
                Plt_Opciones(0) = 0
                Plt_Opciones(1) = 0
                Plt_Opciones(3) = 0
                Plt_Opciones(5) = 1
                Plt_Opciones(6) = 1
                Plt_Opciones(7) = 1
                Plt_Opciones(10) = 0
                Plt_Opciones(11) = 0
                Plt_Datos(1) = ""
            ElseIf Ch = "OE" Then
                Plt_Opciones(3) = 0 'Mostrar Fecha Vencimiento
                Plt_Opciones(5) = 1
                Plt_Opciones(6) = 1
                Plt_Opciones(7) = 1
            ElseIf Ch = "PR" Then
                Plt_Opciones(3) = 1 'Mostrar Fecha Vencimiento
                Plt_Opciones(5) = 0
                Plt_Opciones(6) = 0
                Plt_Opciones(7) = 0
                Plt_Opciones(49) = 0
                Plt_Opciones(10) = 0
            ElseIf Ch = "PE" Then
                Plt_Opciones(3) = 1 'Mostrar Fecha Vencimiento
            ElseIf Ch = "OC" Then
                Plt_Opciones(3) = 1
            End If
            '_______________________________Nuevos pARAMETROS _________________________________
            Plt_Opciones(2) = 0 '/Mostrar Garantia
            Plt_Opciones(4) = 0 'Mostrar vendedor d
            Plt_Opciones(8) = 1 'Exacto dolar efectivo
            Plt_Opciones(55) = 1 'Mostrar Monedas Extranjeras
            Plt_Opciones(56) = 0 'Mostrar Logo
            Plt_Opciones(59) = 0
            Plt_Opciones(47) = 8 'monedas de cien por cien 1
            Plt_Opciones(48) = 8 'monedas de cien por cien 2
            Plt_Opciones(53) = 8 'Font de Fiscal
            Plt_Opciones(17) = 2 'Cantidad de 10
            Plt_Opciones(18) = 1 'Cantidad de Copias Extras
            Plt_Opciones(20) = 10 'Conf Cantidad de puntos
            Plt_Opciones(21) = 0 'Inicio de x del logo 
            Plt_Opciones(22) = 50 'Conf Cantidad de puntos
            Plt_Opciones(23) = 700 'Conf Cantidad de puntos
            Plt_Opciones(24) = 50 'Conf Cantidad de puntos
            Plt_Opciones(54) = 350 'Conf Cantidad de puntos
            Plt_Opciones(25) = 600 'Conf Cantidad de puntos
            Plt_Opciones(26) = 1 'Poner Logo
            Plt_Opciones(27) = 0 'Imprimir codigo de barras
            Plt_Opciones(28) = 1
            Plt_Opciones(29) = 0
            Plt_Opciones(30) = 1
            Plt_Opciones(31) = 1 '< Mostrar Email
            Plt_Opciones(32) = 1 '< Mostrar Direccion Alamacen
            Plt_Opciones(50) = 0 'Confi Poner Logo (0) top (1) mid (2) botton
            Plt_Opciones(12) = 0 'Cantidad de 19
            Plt_Opciones(13) = 0 'Cantidad de 10
            Plt_Opciones(40) = 100 'Posicion de nombre de cliente
            Plt_Opciones(41) = 100 'Posicion de Titulo de documento
            Plt_Opciones(9) = 0 'Cantidad de 15
            Plt_Opciones(33) = 100 'Espacio para saludo
            Plt_Opciones(34) = 110 'Espacio para mensaje
            Plt_Opciones(35) = 180 'Inicio de Telefonos
            Plt_Opciones(36) = 400 'Espacio de Email + Direccion
            Plt_Opciones(37) = 500 'Inicio Datos de Cliente
            Plt_Opciones(14) = 550 'inicio de fecha
            Plt_Opciones(15) = 600 'Inicio de Pie
            Plt_Opciones(38) = 650 'Inicio Nfiscal
            Plt_Opciones(39) = 700 'Inicio de moneda
            Plt_Opciones(51) = 750 'Inicio de Codigo Barras 
            Plt_Opciones(42) = 70 'Ancho de Carta/letter
            Plt_Opciones(43) = 30 'margen izquierdo
            Plt_Opciones(55) = 1 'Mostrar Monedas Extranjeras
            Plt_Opciones(70) = 20 'SEPARACION_LINEAS_DETALLE parametro 64
            Plt_Opciones(71) = 20 'SEPARACION_LINEAS_PIE parametro 65
            Plt_Opciones(72) = 20 'SEPARACION_LINEAS_MID parametro 66
            Plt_Opciones(73) = 700 'PUNTAJE_LINEAS_FINAL parametro 67
            Plt_Opciones(74) = 700 'PUNTAJE_LINEAS_INICIO parametro 68
            Plt_Opciones(75) = 1 'INLINE_TELEFONO parametro 69
            Plt_Opciones(76) = 1 'INLINE_EMAIL_DIRECCION parametro 70
            Plt_Opciones(77) = 1 'INLINE_DOCUMENTO_CLIENTE parametro 71
            Plt_Opciones(78) = 1 'INLINE_CABEZAL parametro 72
            Plt_Opciones(79) = 1 'INLINE_VALOR_TOTAL parametro 73
            Plt_Opciones(80) = 1 'FONT_TITULO_FACTURA parametro 74
            Plt_Opciones(81) = 1 'FONT_SALUDO parametro 75
            ' These four copy Plt_Opciones(54) and (25), so they must stay after the lines that
            ' set those to 350 and 600; moved earlier, they would copy older values.
            Plt_Opciones(82) = Plt_Opciones(54) 'INLINE_MENSAJE parametro 76
            Plt_Opciones(83) = Plt_Opciones(54) 'FONT_TELEFONO parametro 77
            Plt_Opciones(84) = Plt_Opciones(25) 'FONT_MENSAJE parametro 78
            Plt_Opciones(85) = Plt_Opciones(25) 'FONT_DIRECCION parametro 79
            Plt_Opciones(86) = 1 'INLINE_DATOS_ADICIONALES parametro 80
            Plt_Opciones(87) = 1 'FONT_DATOS_ADICIONALES parametro 81
            Plt_Opciones(88) = 1 'SALTOS_INLINE_DATOS_ADICONAL parametro 82
        Catch ex As Exception
        End Try
    End Sub
End Class
