' Returns a fixed, human-readable capability sheet for a fiscal printer model, chosen by comparing
' the given model name against a chain of literal model strings. Each matching branch builds its
' text by concatenation, one "label: value" line at a time, with every line ending in vbCrLf.
' Several model names share one branch through Or conditions. The only state read besides the
' argument is the class member Fis4, which sets the reported current paper size for two models.
' Nothing is sent to a printer: the result is plain text for the caller to show or store, and an
' unmatched name yields an empty string.
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Web.Script.Serialization
Imports thefactoryhka



Partial Public Class Fiscales


    ''' <summary>
    ''' ModelodeImpresionDoc is matched with the = operator, so it must equal one of the literals
    ''' exactly, spacing included. Case sensitivity follows the Option Compare setting in effect,
    ''' which is Binary unless the project sets otherwise. A name that is not listed, or Nothing,
    ''' falls through every ElseIf and returns tmp's initial empty value. For example, "Impresora
    ''' Fiscal HKA 20" lands in the shared HKA 80/20 branch and returns thirteen lines, the first
    ''' being "Lineas Datos Cliente: 9".
    ''' </summary>
    Public Function Get_Recomendaciones(ByVal ModelodeImpresionDoc As String) As String

        ' The empty start value is what the caller gets back for an unrecognised model, since no
        ' branch assigns tmp in that case.
        Dim tmp As String = ""

        ' At most one branch of this chain runs. Each branch opens with a plain assignment rather
        ' than an append, so its first line replaces the empty start value and the following lines
        ' append after it.
        If ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-280" Then
            ' Values are literal text with trailing spaces kept, so the padding after numbers such
            ' as 9 and 39 is part of the returned string.
            tmp = "Lineas Datos Cliente: 9   " & vbCrLf
            tmp = tmp & "Maximo de Items: Ilimitado" & vbCrLf
            tmp = tmp & "Lineas Personalizadas Pie de Pagina: NO" & vbCrLf
            tmp = tmp & "Caracteres Encabezados: 39 " & vbCrLf
            tmp = tmp & "Caracteres Linea Descriptiva: 20" & vbCrLf
            tmp = tmp & "Caracteres Linea adicional: 20" & vbCrLf
            ' In this sheet drawer opening depends on activation by the fiscal officer. The PNP,
            ' Rigazsa, Bematech, Vmax and final branches instead report a plain SI.
            tmp = tmp & "Apertura Gaveta de Dinero: Si esta Activada por Fiscalizador" & vbCrLf
            tmp = tmp & "Memoria de Auditoria: NO" & vbCrLf
            tmp = tmp & "Display de Precios: NO" & vbCrLf
            ' The amount ceilings are fixed text with a comma as decimal separator. They are not
            ' produced by number formatting, so they read the same under any culture.
            tmp = tmp & "Monto Maximo por Transacción: 9999999,99" & vbCrLf
            tmp = tmp & "Monto Maximo por día: 9999999,99" & vbCrLf
            ' Barcodes are reported as NO, so this branch ends here without a Soporta line, giving
            ' twelve lines in total.
            tmp = tmp & "Codigos de Barra en Documento: NO" & vbCrLf
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-350" Then
            ' The SRP-350 sheet differs from the SRP-280 one in its 30-character descriptive line,
            ' audit memory SI and barcode support SI, which adds a Soporta line for thirteen lines
            ' in total.
            tmp = "Lineas Datos Cliente: 9   " & vbCrLf
            tmp = tmp & "Maximo de Items: Ilimitado" & vbCrLf
            tmp = tmp & "Lineas Personalizadas Pie de Pagina: NO" & vbCrLf
            tmp = tmp & "Caracteres Encabezados: 39 " & vbCrLf
            tmp = tmp & "Caracteres Linea Descriptiva: 30" & vbCrLf
            tmp = tmp & "Caracteres Linea adicional: 20" & vbCrLf
            tmp = tmp & "Apertura Gaveta de Dinero: Si esta Activada por Fiscalizador" & vbCrLf
            tmp = tmp & "Memoria de Auditoria: SI" & vbCrLf
            tmp = tmp & "Display de Precios: NO" & vbCrLf
            tmp = tmp & "Monto Maximo por Transacción: 9999999,99" & vbCrLf
            tmp = tmp & "Monto Maximo por día: 9999999,99" & vbCrLf
            tmp = tmp & "Codigos de Barra en Documento: SI" & vbCrLf
            ' A Soporta line appears only in branches that report barcodes as SI, and it lists the
            ' supported symbologies as one comma-separated value.
            tmp = tmp & "Soporta: Code 128, Code 39, Ean 13" & vbCrLf

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-812" Then
            ' This text is identical to the SRP-350 branch. Because the two are separate branches,
            ' a change meant for both models must be made in each branch.
            tmp = "Lineas Datos Cliente: 9   " & vbCrLf
            tmp = tmp & "Maximo de Items: Ilimitado" & vbCrLf
            tmp = tmp & "Lineas Personalizadas Pie de Pagina: NO" & vbCrLf
            tmp = tmp & "Caracteres Encabezados: 39 " & vbCrLf
            tmp = tmp & "Caracteres Linea Descriptiva: 30" & vbCrLf
            tmp = tmp & "Caracteres Linea adicional: 20" & vbCrLf
            tmp = tmp & "Apertura Gaveta de Dinero: Si esta Activada por Fiscalizador" & vbCrLf
            tmp = tmp & "Memoria de Auditoria: SI" & vbCrLf
            tmp = tmp & "Display de Precios: NO" & vbCrLf
            tmp = tmp & "Monto Maximo por Transacción: 9999999,99" & vbCrLf
            tmp = tmp & "Monto Maximo por día: 9999999,99" & vbCrLf
            tmp = tmp & "Codigos de Barra en Documento: SI" & vbCrLf
            tmp = tmp & "Soporta: Code 128, Code 39, Ean 13" & vbCrLf

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal HKA 112" Then
            ' Unlike the HKA 80/20 branch below, which otherwise has the same figures, this sheet
            ' reports a price display and a shorter three-code barcode list.
            tmp = "Lineas Datos Cliente: 9   " & vbCrLf
            tmp = tmp & "Maximo de Items: Ilimitado" & vbCrLf
            tmp = tmp & "Lineas Personalizadas Pie de Pagina: NO" & vbCrLf
            tmp = tmp & "Caracteres Encabezados: 39 " & vbCrLf
            tmp = tmp & "Caracteres Linea Descriptiva: 26" & vbCrLf
            tmp = tmp & "Caracteres Linea adicional: 26" & vbCrLf
            tmp = tmp & "Apertura Gaveta de Dinero: Si esta Activada por Fiscalizador" & vbCrLf
            tmp = tmp & "Memoria de Auditoria: SI" & vbCrLf
            tmp = tmp & "Display de Precios: SI" & vbCrLf
            tmp = tmp & "Monto Maximo por Transacción: 9999999,99" & vbCrLf
            tmp = tmp & "Monto Maximo por día: 9999999,99" & vbCrLf
            tmp = tmp & "Codigos de Barra en Documento: SI" & vbCrLf
            tmp = tmp & "Soporta: Code 128, Code 39, Ean 13" & vbCrLf

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal HKA 80" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 20" Then
            ' VB's Or evaluates both comparisons, which is harmless for string tests, and either
            ' model name selects the same thirteen lines.
            tmp = "Lineas Datos Cliente: 9   " & vbCrLf
            tmp = tmp & "Maximo de Items: Ilimitado" & vbCrLf
            tmp = tmp & "Lineas Personalizadas Pie de Pagina: NO" & vbCrLf
            tmp = tmp & "Caracteres Encabezados: 39 " & vbCrLf
            tmp = tmp & "Caracteres Linea Descriptiva: 26" & vbCrLf
            tmp = tmp & "Caracteres Linea adicional: 26" & vbCrLf
            tmp = tmp & "Apertura Gaveta de Dinero: Si esta Activada por Fiscalizador" & vbCrLf
            tmp = tmp & "Memoria de Auditoria: SI" & vbCrLf
            tmp = tmp & "Display de Precios: NO" & vbCrLf
            tmp = tmp & "Monto Maximo por Transacción: 9999999,99" & vbCrLf
            tmp = tmp & "Monto Maximo por día: 9999999,99" & vbCrLf
            tmp = tmp & "Codigos de Barra en Documento: SI" & vbCrLf
            ' This is the widest barcode list in the function, with nine symbologies on one line.
            tmp = tmp & "Soporta: UPC-A, UPC-E, EAN8, EAN13, CODE39, ITF, CODEBAR, CODE128, CODE93" & vbCrLf

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Custom Kube" Then
            ' The Custom Kube text matches the SRP-350 and SRP-812 branches line for line.
            tmp = "Lineas Datos Cliente: 9   " & vbCrLf
            tmp = tmp & "Maximo de Items: Ilimitado" & vbCrLf
            tmp = tmp & "Lineas Personalizadas Pie de Pagina: NO" & vbCrLf
            tmp = tmp & "Caracteres Encabezados: 39 " & vbCrLf
            tmp = tmp & "Caracteres Linea Descriptiva: 30" & vbCrLf
            tmp = tmp & "Caracteres Linea adicional: 20" & vbCrLf
            tmp = tmp & "Apertura Gaveta de Dinero: Si esta Activada por Fiscalizador" & vbCrLf
            tmp = tmp & "Memoria de Auditoria: SI" & vbCrLf
            tmp = tmp & "Display de Precios: NO" & vbCrLf
            tmp = tmp & "Monto Maximo por Transacción: 9999999,99" & vbCrLf
            tmp = tmp & "Monto Maximo por día: 9999999,99" & vbCrLf
            tmp = tmp & "Codigos de Barra en Documento: SI" & vbCrLf
            tmp = tmp & "Soporta: Code 128, Code 39, Ean 13" & vbCrLf

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Pantum 3100DL" Then
            tmp = "Lineas Datos Cliente: 9   " & vbCrLf
            tmp = tmp & "Maximo de Items: Ilimitado" & vbCrLf
            tmp = tmp & "Lineas Personalizadas Pie de Pagina: NO" & vbCrLf
            ' This sheet reports 80 header characters, where most other sheets report 39, and it
            ' also reports a price display.
            tmp = tmp & "Caracteres Encabezados: 80 " & vbCrLf
            tmp = tmp & "Caracteres Linea Descriptiva: 26" & vbCrLf
            tmp = tmp & "Caracteres Linea adicional: 26" & vbCrLf
            tmp = tmp & "Apertura Gaveta de Dinero: Si esta Activada por Fiscalizador" & vbCrLf
            tmp = tmp & "Memoria de Auditoria: SI" & vbCrLf
            tmp = tmp & "Display de Precios: SI" & vbCrLf
            tmp = tmp & "Monto Maximo por Transacción: 9999999,99" & vbCrLf
            tmp = tmp & "Monto Maximo por día: 9999999,99" & vbCrLf
            tmp = tmp & "Codigos de Barra en Documento: SI" & vbCrLf
            tmp = tmp & "Soporta: Code 128, Code 39, Ean 13" & vbCrLf
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal STAR HSP7000" Then
            ' The figures are those of the HKA 80/20 branch, with the shorter three-code barcode
            ' list.
            tmp = "Lineas Datos Cliente: 9   " & vbCrLf
            tmp = tmp & "Maximo de Items: Ilimitado" & vbCrLf
            tmp = tmp & "Lineas Personalizadas Pie de Pagina: NO" & vbCrLf
            tmp = tmp & "Caracteres Encabezados: 39 " & vbCrLf
            tmp = tmp & "Caracteres Linea Descriptiva: 26" & vbCrLf
            tmp = tmp & "Caracteres Linea adicional: 26" & vbCrLf
            tmp = tmp & "Apertura Gaveta de Dinero: Si esta Activada por Fiscalizador" & vbCrLf
            tmp = tmp & "Memoria de Auditoria: SI" & vbCrLf
            tmp = tmp & "Display de Precios: NO" & vbCrLf
            tmp = tmp & "Monto Maximo por Transacción: 9999999,99" & vbCrLf
            tmp = tmp & "Monto Maximo por día: 9999999,99" & vbCrLf
            tmp = tmp & "Codigos de Barra en Documento: SI" & vbCrLf
            tmp = tmp & "Soporta: Code 128, Code 39, Ean 13" & vbCrLf

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9" Or ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9 PLUS" Then
            ' Both ACLAS names share this text, which adds Qr and PDF to the barcode list. The
            ' Dascom DT230 branch further down returns the same thirteen lines.
            tmp = "Lineas Datos Cliente: 9   " & vbCrLf
            tmp = tmp & "Maximo de Items: Ilimitado" & vbCrLf
            tmp = tmp & "Lineas Personalizadas Pie de Pagina: NO" & vbCrLf
            tmp = tmp & "Caracteres Encabezados: 39 " & vbCrLf
            tmp = tmp & "Caracteres Linea Descriptiva: 30" & vbCrLf
            tmp = tmp & "Caracteres Linea adicional: 20" & vbCrLf
            tmp = tmp & "Apertura Gaveta de Dinero: Si esta Activada por Fiscalizador" & vbCrLf
            tmp = tmp & "Memoria de Auditoria: SI" & vbCrLf
            tmp = tmp & "Display de Precios: NO" & vbCrLf
            tmp = tmp & "Monto Maximo por Transacción: 9999999,99" & vbCrLf
            tmp = tmp & "Monto Maximo por día: 9999999,99" & vbCrLf
            tmp = tmp & "Codigos de Barra en Documento: SI" & vbCrLf
            tmp = tmp & "Soporta: Code 128, Code 39, Ean 13, Qr, PDF" & vbCrLf


        ElseIf ModelodeImpresionDoc = "Impresora Fiscal OKI" Then
            ' Client-line and item limits are given separately for letter (Carta) and half-letter
            ' (1/2 Carta) paper. So this sheet starts with four size-specific lines instead of the
            ' two general lines used by most other branches.
            tmp = "Lineas Datos Cliente Tam Carta: 8 " & vbCrLf
            tmp = tmp & "Lineas Datos Cliente Tam 1/2 Carta: 4 " & vbCrLf
            tmp = tmp & "Maximo de Items Tam Carta: 24" & vbCrLf
            tmp = tmp & "Maximo de Items Tam 1/2 Carta: 6" & vbCrLf
            ' Custom footer lines are reported as SI here, unlike the Dascom Tally branch, which
            ' otherwise shares this layout.
            tmp = tmp & "Lineas Personalizadas Pie de Pagina: SI" & vbCrLf
            tmp = tmp & "Caracteres Encabezados: 39 " & vbCrLf
            tmp = tmp & "Caracteres Linea Descriptiva: 40" & vbCrLf
            tmp = tmp & "Caracteres Linea adicional: 40" & vbCrLf
            tmp = tmp & "Apertura Gaveta de Dinero: Si esta Activada por Fiscalizador" & vbCrLf
            tmp = tmp & "Memoria de Auditoria: NO" & vbCrLf
            tmp = tmp & "Display de Precios: NO" & vbCrLf
            tmp = tmp & "Monto Maximo por Transacción: 9999999,99" & vbCrLf
            tmp = tmp & "Monto Maximo por día: 9999999,99" & vbCrLf
            tmp = tmp & "Codigos de Barra en Documento: NO" & vbCrLf

            ' The paper line here is fixed text naming both sizes and does not read Fis4, unlike
            ' the Dascom Tally and PNP PFII 300 branches.
            tmp = tmp & "Tamaño papel Actual: Carta y 1/2 Carta" & vbCrLf

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1140" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125_OLD" Then
            ' Three model names share this branch. Letter and half-letter limits are listed side
            ' by side: 9 and 5 client lines, 24 and 6 items.
            tmp = "Lineas Datos Cliente Tam Carta: 9 " & vbCrLf
            tmp = tmp & "Lineas Datos Cliente Tam 1/2 Carta: 5 " & vbCrLf
            tmp = tmp & "Maximo de Items Tam Carta: 24" & vbCrLf
            tmp = tmp & "Maximo de Items Tam 1/2 Carta: 6" & vbCrLf
            tmp = tmp & "Lineas Personalizadas Pie de Pagina: NO" & vbCrLf
            tmp = tmp & "Caracteres Encabezados: 39 " & vbCrLf
            tmp = tmp & "Caracteres Linea Descriptiva: 40" & vbCrLf
            tmp = tmp & "Caracteres Linea adicional: 40" & vbCrLf
            tmp = tmp & "Apertura Gaveta de Dinero: Si esta Activada por Fiscalizador" & vbCrLf
            tmp = tmp & "Memoria de Auditoria: NO" & vbCrLf
            tmp = tmp & "Display de Precios: NO" & vbCrLf
            tmp = tmp & "Monto Maximo por Transacción: 9999999,99" & vbCrLf
            tmp = tmp & "Monto Maximo por día: 9999999,99" & vbCrLf
            tmp = tmp & "Codigos de Barra en Documento: SI" & vbCrLf
            tmp = tmp & "Soporta: Code 128, Code 39, Ean 13" & vbCrLf
            ' Fis4 is read as a Boolean: False reports the current paper as Carta and True as 1/2
            ' Carta. For example, with Fis4 False a Dascom Tally 1140 gets sixteen lines, the last
            ' being "Tamaño papel Actual: Carta".
            If Not Fis4 Then
                tmp = tmp & "Tamaño papel Actual: Carta" & vbCrLf
            Else
                tmp = tmp & "Tamaño papel Actual: 1/2 Carta" & vbCrLf
            End If
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Dascom DT230" Then
            ' This Dascom DT230 text is the same as the ACLAS branch, including Qr and PDF in the
            ' barcode list.
            tmp = "Lineas Datos Cliente: 9   " & vbCrLf
            tmp = tmp & "Maximo de Items: Ilimitado" & vbCrLf
            tmp = tmp & "Lineas Personalizadas Pie de Pagina: NO" & vbCrLf
            tmp = tmp & "Caracteres Encabezados: 39 " & vbCrLf
            tmp = tmp & "Caracteres Linea Descriptiva: 30" & vbCrLf
            tmp = tmp & "Caracteres Linea adicional: 20" & vbCrLf
            tmp = tmp & "Apertura Gaveta de Dinero: Si esta Activada por Fiscalizador" & vbCrLf
            tmp = tmp & "Memoria de Auditoria: SI" & vbCrLf
            tmp = tmp & "Display de Precios: NO" & vbCrLf
            tmp = tmp & "Monto Maximo por Transacción: 9999999,99" & vbCrLf
            tmp = tmp & "Monto Maximo por día: 9999999,99" & vbCrLf
            tmp = tmp & "Codigos de Barra en Documento: SI" & vbCrLf
            tmp = tmp & "Soporta: Code 128, Code 39, Ean 13, Qr, PDF" & vbCrLf
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 220" Or ModelodeImpresionDoc = "Impresora Fiscal pnpd DT01" Then
            ' The PNP PFII 220 and pnpd DT01 share this branch, which allows only 2 client lines
            ' and 20 header characters and reports drawer opening as a plain SI.
            tmp = "Lineas Datos Cliente: 2   " & vbCrLf
            tmp = tmp & "Maximo de Items: Ilimitado" & vbCrLf
            tmp = tmp & "Lineas Personalizadas Pie de Pagina: SI" & vbCrLf
            tmp = tmp & "Caracteres Encabezados: 20 " & vbCrLf
            tmp = tmp & "Caracteres Linea Descriptiva: 20" & vbCrLf
            tmp = tmp & "Caracteres Linea adicional: 26" & vbCrLf
            tmp = tmp & "Apertura Gaveta de Dinero: SI" & vbCrLf
            tmp = tmp & "Memoria de Auditoria: NO" & vbCrLf
            tmp = tmp & "Display de Precios: NO" & vbCrLf
            ' These ceilings have ten integer digits, against seven in most other branches. Only
            ' this branch, the PNP PFII 300 and the Rigazsa branch use the longer figure.
            tmp = tmp & "Monto Maximo por Transacción: 9999999999,99" & vbCrLf
            tmp = tmp & "Monto Maximo por día: 9999999999,99" & vbCrLf
            tmp = tmp & "Codigos de Barra en Documento: NO" & vbCrLf
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 300" Then
            ' Letter and half-letter limits appear as separate lines: the same 2 client lines for
            ' both sizes, but 25 versus 8 items.
            tmp = "Lineas Datos Cliente Tam Carta: 2 " & vbCrLf
            tmp = tmp & "Lineas Datos Cliente Tam 1/2 Carta: 2 " & vbCrLf

            tmp = tmp & "Maximo de Items Tam Carta: 25" & vbCrLf
            tmp = tmp & "Maximo de Items Tam 1/2 Carta: 8" & vbCrLf
            tmp = tmp & "Lineas Personalizadas Pie de Pagina: SI" & vbCrLf
            tmp = tmp & "Caracteres Encabezados: 26 " & vbCrLf
            tmp = tmp & "Caracteres Linea Descriptiva: 40" & vbCrLf
            tmp = tmp & "Caracteres Linea adicional: 40" & vbCrLf
            tmp = tmp & "Apertura Gaveta de Dinero: SI" & vbCrLf
            tmp = tmp & "Memoria de Auditoria: NO" & vbCrLf
            tmp = tmp & "Display de Precios: NO" & vbCrLf
            tmp = tmp & "Monto Maximo por Transacción: 9999999999,99" & vbCrLf
            tmp = tmp & "Monto Maximo por día: 9999999999,99" & vbCrLf
            tmp = tmp & "Codigos de Barra en Documento: NO" & vbCrLf
            ' This is the same Fis4 test as in the Dascom Tally branch, so this model's paper line
            ' follows the same member value. With Fis4 True the branch returns fifteen lines
            ' ending in "Tamaño papel Actual: 1/2 Carta".
            If Not Fis4 Then
                tmp = tmp & "Tamaño papel Actual: Carta" & vbCrLf
            Else
                tmp = tmp & "Tamaño papel Actual: 1/2 Carta" & vbCrLf
            End If
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Rigazsa" Then
            ' The Rigazsa text matches the PNP PFII 220 branch line for line.
            tmp = "Lineas Datos Cliente: 2   " & vbCrLf
            tmp = tmp & "Maximo de Items: Ilimitado" & vbCrLf
            tmp = tmp & "Lineas Personalizadas Pie de Pagina: SI" & vbCrLf
            tmp = tmp & "Caracteres Encabezados: 20 " & vbCrLf
            tmp = tmp & "Caracteres Linea Descriptiva: 20" & vbCrLf
            tmp = tmp & "Caracteres Linea adicional: 26" & vbCrLf
            tmp = tmp & "Apertura Gaveta de Dinero: SI" & vbCrLf
            tmp = tmp & "Memoria de Auditoria: NO" & vbCrLf
            tmp = tmp & "Display de Precios: NO" & vbCrLf
            tmp = tmp & "Monto Maximo por Transacción: 9999999999,99" & vbCrLf
            tmp = tmp & "Monto Maximo por día: 9999999999,99" & vbCrLf
            tmp = tmp & "Codigos de Barra en Documento: NO" & vbCrLf
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-2100" Or ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-4000" Or ModelodeImpresionDoc = "Impresora Fiscal Solux SX-MP-4200" Then
            ' Three names across two brands share this sheet. It has the highest client-line count
            ' in the function (10) and 40 header characters, and barcodes are reported as NO, so
            ' no Soporta line follows.
            tmp = "Lineas Datos Cliente: 10   " & vbCrLf
            tmp = tmp & "Maximo de Items: Ilimitado" & vbCrLf
            tmp = tmp & "Lineas Personalizadas Pie de Pagina: NO" & vbCrLf
            tmp = tmp & "Caracteres Encabezados: 40 " & vbCrLf
            tmp = tmp & "Caracteres Linea Descriptiva: 32" & vbCrLf
            tmp = tmp & "Caracteres Linea adicional: 20" & vbCrLf
            tmp = tmp & "Apertura Gaveta de Dinero: SI" & vbCrLf
            tmp = tmp & "Memoria de Auditoria: SI" & vbCrLf
            tmp = tmp & "Display de Precios: NO" & vbCrLf
            tmp = tmp & "Monto Maximo por Transacción: 9999999,99" & vbCrLf
            tmp = tmp & "Monto Maximo por día: 9999999,99" & vbCrLf
            tmp = tmp & "Codigos de Barra en Documento: NO" & vbCrLf
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 221/222" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 221/222 OLD" Then
            ' The 221/222 name and its OLD variant share these twelve lines. The next two Vmax
            ' branches return the same text under other model names.
            tmp = "Lineas Datos Cliente: 2   " & vbCrLf
            tmp = tmp & "Maximo de Items: Ilimitado" & vbCrLf
            tmp = tmp & "Lineas Personalizadas Pie de Pagina: SI" & vbCrLf
            tmp = tmp & "Caracteres Encabezados: 26 " & vbCrLf
            tmp = tmp & "Caracteres Linea Descriptiva: 20" & vbCrLf
            tmp = tmp & "Caracteres Linea adicional: 26" & vbCrLf
            tmp = tmp & "Apertura Gaveta de Dinero: SI" & vbCrLf
            tmp = tmp & "Memoria de Auditoria: NO" & vbCrLf
            tmp = tmp & "Display de Precios: NO" & vbCrLf
            tmp = tmp & "Monto Maximo por Transacción: 9999999,99" & vbCrLf
            tmp = tmp & "Monto Maximo por día: 9999999,99" & vbCrLf
            tmp = tmp & "Codigos de Barra en Documento: NO" & vbCrLf
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 280" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224 OLD" Then
            ' This text is the same as the Vmax 221/222 branch, selected here by any of three
            ' further model names.
            tmp = "Lineas Datos Cliente: 2   " & vbCrLf
            tmp = tmp & "Maximo de Items: Ilimitado" & vbCrLf
            tmp = tmp & "Lineas Personalizadas Pie de Pagina: SI" & vbCrLf
            tmp = tmp & "Caracteres Encabezados: 26 " & vbCrLf
            tmp = tmp & "Caracteres Linea Descriptiva: 20" & vbCrLf
            tmp = tmp & "Caracteres Linea adicional: 26" & vbCrLf
            tmp = tmp & "Apertura Gaveta de Dinero: SI" & vbCrLf
            tmp = tmp & "Memoria de Auditoria: NO" & vbCrLf
            tmp = tmp & "Display de Precios: NO" & vbCrLf
            tmp = tmp & "Monto Maximo por Transacción: 9999999,99" & vbCrLf
            tmp = tmp & "Monto Maximo por día: 9999999,99" & vbCrLf
            tmp = tmp & "Codigos de Barra en Documento: NO" & vbCrLf
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 580" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax ISC-880" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax Toshiba 6145" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 801" Then
            ' This text is again identical to the other two Vmax branches, covering four more
            ' model names.
            tmp = "Lineas Datos Cliente: 2   " & vbCrLf
            tmp = tmp & "Maximo de Items: Ilimitado" & vbCrLf
            tmp = tmp & "Lineas Personalizadas Pie de Pagina: SI" & vbCrLf
            tmp = tmp & "Caracteres Encabezados: 26 " & vbCrLf
            tmp = tmp & "Caracteres Linea Descriptiva: 20" & vbCrLf
            tmp = tmp & "Caracteres Linea adicional: 26" & vbCrLf
            tmp = tmp & "Apertura Gaveta de Dinero: SI" & vbCrLf
            tmp = tmp & "Memoria de Auditoria: NO" & vbCrLf
            tmp = tmp & "Display de Precios: NO" & vbCrLf
            tmp = tmp & "Monto Maximo por Transacción: 9999999,99" & vbCrLf
            tmp = tmp & "Monto Maximo por día: 9999999,99" & vbCrLf
            tmp = tmp & "Codigos de Barra en Documento: NO" & vbCrLf
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 300" Then
            tmp = "Lineas Datos Cliente: 2   " & vbCrLf
            tmp = tmp & "Maximo de Items: Ilimitado" & vbCrLf
            tmp = tmp & "Lineas Personalizadas Pie de Pagina: SI" & vbCrLf
            tmp = tmp & "Caracteres Encabezados: 26 " & vbCrLf
            ' Unlike the other Vmax sheets, this one reports an 80-character descriptive line.
            tmp = tmp & "Caracteres Linea Descriptiva: 80" & vbCrLf
            tmp = tmp & "Caracteres Linea adicional: 26" & vbCrLf
            tmp = tmp & "Apertura Gaveta de Dinero: SI" & vbCrLf
            tmp = tmp & "Memoria de Auditoria: NO" & vbCrLf
            tmp = tmp & "Display de Precios: NO" & vbCrLf
            tmp = tmp & "Monto Maximo por Transacción: 9999999,99" & vbCrLf
            tmp = tmp & "Monto Maximo por día: 9999999,99" & vbCrLf
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-TS400FP" Or ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-T212FP" Or ModelodeImpresionDoc = "Impresora Fiscal Devtech DTP-80I" Or ModelodeImpresionDoc = "Impresora Fiscal AEG R1" Then
            ' Four names from different makers share this last branch: 4 client lines, custom
            ' footer lines SI, drawer opening SI and the three-code barcode list.
            tmp = "Lineas Datos Cliente: 4   " & vbCrLf
            tmp = tmp & "Maximo de Items: Ilimitado" & vbCrLf
            tmp = tmp & "Lineas Personalizadas Pie de Pagina: SI" & vbCrLf
            tmp = tmp & "Caracteres Encabezados: 39 " & vbCrLf
            tmp = tmp & "Caracteres Linea Descriptiva: 26" & vbCrLf
            tmp = tmp & "Caracteres Linea adicional: 26" & vbCrLf
            tmp = tmp & "Apertura Gaveta de Dinero: SI" & vbCrLf
            tmp = tmp & "Memoria de Auditoria: SI" & vbCrLf
            tmp = tmp & "Display de Precios: NO" & vbCrLf
            tmp = tmp & "Monto Maximo por Transacción: 9999999,99" & vbCrLf
            tmp = tmp & "Monto Maximo por día: 9999999,99" & vbCrLf
            tmp = tmp & "Codigos de Barra en Documento: SI" & vbCrLf
            tmp = tmp & "Soporta: Code 128, Code 39, Ean 13" & vbCrLf
        End If

        ' When a model matched, the returned string ends with vbCrLf after its last line, so a
        ' caller that splits on line breaks gets a trailing empty element. An unmatched model
        ' returns the empty string.
        Return tmp
    End Function

End Class
