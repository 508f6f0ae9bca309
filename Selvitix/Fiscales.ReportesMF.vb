' Routes fiscal-memory Z reports and audit-memory document reports to the driver class for a
' printer family, chosen by the exact model name string. Each method tests the name against
' hard-coded lists, makes a new driver object for the matching family, turns its generic order or
' document-type arguments into the codes that family's method expects, and returns that method's
' Boolean. No state is kept between calls, so the methods can be called in any order. A name that
' is in no list gives False.
#Region "Imports"

Imports System.Drawing.Printing
Imports System.Data.Common
Imports System.Data.DataTable
Imports System.Data.DataSet
Imports MySql.Data
Imports MySql.Data.Types
Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.ControlChars
Imports System.Convert

#End Region


Partial Public Class Fiscales

    ''' <summary>
    ''' Prints the Z reports whose numbers fall between zeta1 and zeta2. Both bounds go to the
    ''' driver unchanged, so any checks on format or order are left to the driver. cmdorden picks
    ''' one of three report variants: 0 gives the first, 1 the second, and any other value, negative
    ''' ones included, gives the third. For example, cmdorden = 7 behaves like cmdorden = 2.
    ''' </summary>
    Public Function GET_ReporteZporNumerosMF(ByVal ModelodeImpresionDoc As String, ByVal zeta1 As String, ByVal zeta2 As String, ByVal cmdorden As Short) As Boolean

        ' The names must match exactly, including spacing and suffixes such as "_OLD" or "PLUS".
        ' VB's Or does not short-circuit, so every comparison in the chain is evaluated even after
        ' one matches.
        If ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-280" Or ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-350" Or ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-812" Or ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9" Or ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9 PLUS" Or ModelodeImpresionDoc = "Impresora Fiscal OKI" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1140" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125_OLD" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom DT230" Or ModelodeImpresionDoc = "Impresora Fiscal Custom Kube" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 112" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 80" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 20" Or ModelodeImpresionDoc = "Impresora Fiscal Pantum 3100DL" Or ModelodeImpresionDoc = "Impresora Fiscal STAR HSP7000" Then

            ' A new driver instance is created on every call and dropped when the method returns.
            Dim function_1 As FiscalPrinters_TheFactory = New FiscalPrinters_TheFactory()
            ' For this family, 0 sends an empty mode string, 1 sends "I3S", and anything else
            ' sends "I3M". The date-range method uses "I2S" and "I2M" for the same positions.
            If cmdorden = 0 Then
                Return function_1.BIO_Report_NuZetaMF(zeta1, zeta2, "")
            ElseIf cmdorden = 1 Then
                Return function_1.BIO_Report_NuZetaMF(zeta1, zeta2, "I3S")
            Else
                Return function_1.BIO_Report_NuZetaMF(zeta1, zeta2, "I3M")
            End If

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Rigazsa" Then  ''rigazsa

            Dim function_1 As FiscalPrinters_NetSoft = New FiscalPrinters_NetSoft()
            ' Rigazsa takes a one-letter mode: "D" for 0, "C" for 1, "M" otherwise.
            If cmdorden = 0 Then
                Return function_1.RIGReport_NuZeta(zeta1, zeta2, "D")
            ElseIf cmdorden = 1 Then
                Return function_1.RIGReport_NuZeta(zeta1, zeta2, "C")
            Else
                Return function_1.RIGReport_NuZeta(zeta1, zeta2, "M")
            End If

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 220" Or ModelodeImpresionDoc = "Impresora Fiscal pnpd DT01" Or ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 300" Then ''pnp

            Dim function_1 As FiscalPrinters_Pnp = New FiscalPrinters_Pnp()
            ' The PNP models use the same letter table as Rigazsa: "D", "C", "M".
            If cmdorden = 0 Then
                Return function_1.PNPReport_NuZeta(zeta1, zeta2, "D")
            ElseIf cmdorden = 1 Then
                Return function_1.PNPReport_NuZeta(zeta1, zeta2, "C")
            Else
                Return function_1.PNPReport_NuZeta(zeta1, zeta2, "M")
            End If

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-2100" Or ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-4000" Or ModelodeImpresionDoc = "Impresora Fiscal Solux SX-MP-4200" Then ''''bematech

            ' The Bematech driver takes only the two bounds. All three branches make the same
            ' call, so cmdorden does not reach this family.
            Dim function_1 As FiscalPrinters_Bematech = New FiscalPrinters_Bematech()
            If cmdorden = 0 Then
                Return function_1.BM_Report_NuZeta(zeta1, zeta2)
            ElseIf cmdorden = 1 Then
                Return function_1.BM_Report_NuZeta(zeta1, zeta2)
            Else
                Return function_1.BM_Report_NuZeta(zeta1, zeta2)
            End If

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 280" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 580" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax ISC-880" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax Toshiba 6145" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 801" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 300" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224 OLD" Then

            Dim function_1 As FiscalPrinters_Vmax = New FiscalPrinters_Vmax()
            ' Vmax uses "DIA" for both 0 and 1, and "MES" only when cmdorden is something else,
            ' e.g. 2 gives "MES".
            If cmdorden = 0 Then
                Return function_1.Vx_Report_NuZeta(zeta1, zeta2, "DIA")
            ElseIf cmdorden = 1 Then
                Return function_1.Vx_Report_NuZeta(zeta1, zeta2, "DIA")
            Else
                Return function_1.Vx_Report_NuZeta(zeta1, zeta2, "MES")
            End If

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-TS400FP" Or ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-T212FP" Then
            ' Every branch sends an empty mode string, so the result is the same whatever cmdorden
            ' is.
            Dim EcrFunciones As FiscalPrinters_CorpEcrs = New FiscalPrinters_CorpEcrs()
            If cmdorden = 0 Then
                Return EcrFunciones.QUO_Report_NuZetaMF(zeta1, zeta2, "")
            ElseIf cmdorden = 1 Then
                Return EcrFunciones.QUO_Report_NuZetaMF(zeta1, zeta2, "")
            Else
                Return EcrFunciones.QUO_Report_NuZetaMF(zeta1, zeta2, "")
            End If
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Devtech DTP-80I" Then
            ' Uses a separate driver class from the Sewoo models but the same method name and the
            ' same constant empty mode.
            Dim EcrFunciones As FiscalPrinters_IICorpEcrs = New FiscalPrinters_IICorpEcrs()
            If cmdorden = 0 Then
                Return EcrFunciones.QUO_Report_NuZetaMF(zeta1, zeta2, "")
            ElseIf cmdorden = 1 Then
                Return EcrFunciones.QUO_Report_NuZetaMF(zeta1, zeta2, "")
            Else
                Return EcrFunciones.QUO_Report_NuZetaMF(zeta1, zeta2, "")
            End If

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal AEG R1" Then
            ' AEG receives an empty mode for every cmdorden value.
            Dim EcrFunciones As FiscalPrinters_Aeg = New FiscalPrinters_Aeg()
            If cmdorden = 0 Then
                Return EcrFunciones.AEG_Report_NuZetaMF(zeta1, zeta2, "")
            ElseIf cmdorden = 1 Then
                Return EcrFunciones.AEG_Report_NuZetaMF(zeta1, zeta2, "")
            Else
                Return EcrFunciones.AEG_Report_NuZetaMF(zeta1, zeta2, "")
            End If

        Else
            ' Unknown model names return False without creating any driver, so the caller cannot
            ' tell an unsupported model apart from a failed print.
            Return False
        End If


    End Function
    ''' <summary>
    ''' Same dispatch as the report by number, but zeta1 and zeta2 are a date range. Each supported
    ''' model appears in the list for each method it supports, so a new model must be added to every
    ''' method separately.
    ''' </summary>
    Public Function Get_ReporteZporFechasMF(ByVal ModelodeImpresionDoc As String, ByVal zeta1 As String, ByVal zeta2 As String, ByVal cmdorden As Short) As Boolean
        If ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-280" Or ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-350" Or ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-812" Or ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9" Or ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9 PLUS" Or ModelodeImpresionDoc = "Impresora Fiscal OKI" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1140" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125_OLD" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom DT230" Or ModelodeImpresionDoc = "Impresora Fiscal Custom Kube" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 112" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 80" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 20" Or ModelodeImpresionDoc = "Impresora Fiscal Pantum 3100DL" Or ModelodeImpresionDoc = "Impresora Fiscal STAR HSP7000" Then

            ' The date bounds in zeta1 and zeta2 are passed through as strings. Parsing them is
            ' left to each driver.
            Dim function_1 As FiscalPrinters_TheFactory = New FiscalPrinters_TheFactory()
            ' Same three-way split as the number report, but with the "I2" prefix: "" for 0, "I2S"
            ' for 1, "I2M" otherwise.
            If cmdorden = 0 Then
                Return function_1.BIO_Report_FechasMF(zeta1, zeta2, "")
            ElseIf cmdorden = 1 Then
                Return function_1.BIO_Report_FechasMF(zeta1, zeta2, "I2S")
            Else
                Return function_1.BIO_Report_FechasMF(zeta1, zeta2, "I2M")
            End If

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 220" Or ModelodeImpresionDoc = "Impresora Fiscal pnpd DT01" Or ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 300" Then ''pnp

            Dim function_1 As FiscalPrinters_Pnp = New FiscalPrinters_Pnp()
            ' The result is held in a local and returned once after the branch. This works the
            ' same as returning directly.
            Dim Raze As Boolean
            ' The same "D", "C", "M" letter table as the PNP number report.
            If cmdorden = 0 Then
                Raze = function_1.PNPReport_FechaZeta(zeta1, zeta2, "D")
            ElseIf cmdorden = 1 Then
                Raze = function_1.PNPReport_FechaZeta(zeta1, zeta2, "C")
            Else
                Raze = function_1.PNPReport_FechaZeta(zeta1, zeta2, "M")
            End If
            Return Raze

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Rigazsa" Then  ''rigazsa

            Dim function_1 As FiscalPrinters_NetSoft = New FiscalPrinters_NetSoft()
            Dim Raze As Boolean
            ' Rigazsa uses the same letters, sent to its date-range method.
            If cmdorden = 0 Then
                Raze = function_1.RIGReport_FechaZeta(zeta1, zeta2, "D")
            ElseIf cmdorden = 1 Then
                Raze = function_1.RIGReport_FechaZeta(zeta1, zeta2, "C")
            Else
                Raze = function_1.RIGReport_FechaZeta(zeta1, zeta2, "M")
            End If
            Return Raze
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-2100" Or ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-4000" Or ModelodeImpresionDoc = "Impresora Fiscal Solux SX-MP-4200" Then ''''bematech

            Dim function_1 As FiscalPrinters_Bematech = New FiscalPrinters_Bematech()
            Dim Rs As Boolean
            ' Bematech takes only the two bounds here as well, so the three branches are
            ' identical.
            If cmdorden = 0 Then
                Rs = function_1.BM_ReportFechas(zeta1, zeta2)
            ElseIf cmdorden = 1 Then
                Rs = function_1.BM_ReportFechas(zeta1, zeta2)
            Else
                Rs = function_1.BM_ReportFechas(zeta1, zeta2)
            End If
            Return Rs

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 280" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 580" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax ISC-880" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax Toshiba 6145" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 801" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 300" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224 OLD" Then

            Dim function_1 As FiscalPrinters_Vmax = New FiscalPrinters_Vmax()
            Dim Rs As Boolean
            ' "DIA" for 0 and 1, "MES" for any other cmdorden.
            If cmdorden = 0 Then
                Rs = function_1.Vx_Report_fECHas(zeta1, zeta2, "DIA")
            ElseIf cmdorden = 1 Then
                Rs = function_1.Vx_Report_fECHas(zeta1, zeta2, "DIA")
            Else
                Rs = function_1.Vx_Report_fECHas(zeta1, zeta2, "MES")
            End If
            Return Rs

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-TS400FP" Or ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-T212FP" Then
            Dim EcrFunciones As FiscalPrinters_CorpEcrs = New FiscalPrinters_CorpEcrs()
            Dim Rs As Boolean
            ' Unlike the number report, this family gets cmdorden as a digit string: "0", "1", or
            ' "2" for any other value. For example, cmdorden = 4 sends "2".
            If cmdorden = 0 Then
                Rs = EcrFunciones.QUO_Report_FechasMF(zeta1, zeta2, "0")
            ElseIf cmdorden = 1 Then
                Rs = EcrFunciones.QUO_Report_FechasMF(zeta1, zeta2, "1")
            Else
                Rs = EcrFunciones.QUO_Report_FechasMF(zeta1, zeta2, "2")
            End If
            Return Rs
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Devtech DTP-80I" Then
            Dim EcrFunciones As FiscalPrinters_IICorpEcrs = New FiscalPrinters_IICorpEcrs()
            Dim Rs As Boolean
            ' The same digit mapping as the Sewoo branch, on the other driver class.
            If cmdorden = 0 Then
                Rs = EcrFunciones.QUO_Report_FechasMF(zeta1, zeta2, "0")
            ElseIf cmdorden = 1 Then
                Rs = EcrFunciones.QUO_Report_FechasMF(zeta1, zeta2, "1")
            Else
                Rs = EcrFunciones.QUO_Report_FechasMF(zeta1, zeta2, "2")
            End If
            Return Rs
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal AEG R1" Then
            Dim EcrFunciones As FiscalPrinters_Aeg = New FiscalPrinters_Aeg()
            Dim Rs As Boolean
            ' AEG also gets "0", "1" or "2" here, while the number report always sends it an empty
            ' string.
            If cmdorden = 0 Then
                Rs = EcrFunciones.AEG_Report_FechasMF(zeta1, zeta2, "0")
            ElseIf cmdorden = 1 Then
                Rs = EcrFunciones.AEG_Report_FechasMF(zeta1, zeta2, "1")
            Else
                Rs = EcrFunciones.AEG_Report_FechasMF(zeta1, zeta2, "2")
            End If
            Return Rs
        Else
            ' An unlisted model returns False without any message.
            Return False
        End If


    End Function
    ''' <summary>
    ''' Prints documents from the printer's audit memory between desde and hasta. ruct is a
    ''' document-type name, and ntipoFechaoNum chooses between the two range methods where a family
    ''' has both; 1 is sent to the methods named for dates. Some families reject a document type
    ''' with a modal message box and return False, so calling this from code with no UI can block on
    ''' the dialog.
    ''' </summary>
    Public Function Get_DOC_FromMemoriaAuditoria(ByVal ModelodeImpresionDoc As String, ByVal desde As String, ByVal hasta As String, ByVal ruct As String, ByVal ntipoFechaoNum As Short) As Boolean
        Dim N_Init_Type_Doc As Integer
        ' Turns the type name into a code from 0 to 5: credit note 1, debit note 2, non-fiscal 3,
        ' Z report 4, X report 5. Any other text, including an empty string or a misspelling,
        ' becomes 0, and the families below treat 0 as an invoice.
        If ruct = "Nota de Credito" Then
            N_Init_Type_Doc = 1
        ElseIf ruct = "Nota de Débito" Then
            N_Init_Type_Doc = 2
        ElseIf ruct = "Documento No fiscal" Then
            N_Init_Type_Doc = 3
        ElseIf ruct = "Reporte Z" Then
            N_Init_Type_Doc = 4
        ElseIf ruct = "Reporte X" Then
            N_Init_Type_Doc = 5
        Else
            N_Init_Type_Doc = 0
        End If
        If ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-280" Or ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-350" Or ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-812" Or ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9" Or ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9 PLUS" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125_OLD" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1140" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom DT230" Or ModelodeImpresionDoc = "Impresora Fiscal Custom Kube" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 112" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 80" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 20" Or ModelodeImpresionDoc = "Impresora Fiscal Pantum 3100DL" Or ModelodeImpresionDoc = "Impresora Fiscal STAR HSP7000" Then

            Dim function_1 As FiscalPrinters_TheFactory = New FiscalPrinters_TheFactory()
            ' Each code maps to one letter: X, Z, T, D, C, or F for 0. The else branch covers
            ' every value not matched above, so the "@" set here is always replaced.
            Dim tip As String = "@"
            If N_Init_Type_Doc = 5 Then
                tip = "X"
            ElseIf N_Init_Type_Doc = 4 Then
                tip = "Z"
            ElseIf N_Init_Type_Doc = 3 Then
                tip = "T"
            ElseIf N_Init_Type_Doc = 2 Then
                tip = "D"
            ElseIf N_Init_Type_Doc = 1 Then
                tip = "C"
            Else
                tip = "F"
            End If
            ' Both branches call the same driver method; the only difference is the letter's case.
            ' For example, a Z report with ntipoFechaoNum = 1 sends "z", and any other value sends
            ' "Z".
            If ntipoFechaoNum = 1 Then
                Return function_1.BIO_RepMemAuditoriaNro(desde, hasta, tip.ToLower())
            Else
                Return function_1.BIO_RepMemAuditoriaNro(desde, hasta, tip.ToUpper())
            End If

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal OKI" Then


            ' OKI is accepted by both Z-report methods but not here. The user gets a blocking
            ' warning and the result is False.
            MsgBox("¡Función No permitida para " + ModelodeImpresionDoc + "!", vbExclamation, "Memoria de Auditoria")
            Return False


        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 220" Or ModelodeImpresionDoc = "Impresora Fiscal pnpd DT01" Or ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 300" Then ''pnp

            Dim function_1 As FiscalPrinters_Pnp = New FiscalPrinters_Pnp()
            ' PNP only supports invoices (F), credit notes (C) and non-fiscal documents (N). Debit
            ' notes and Z or X reports show a warning and return False before any driver method
            ' runs.
            Dim tip As String = "T"
            If N_Init_Type_Doc = 0 Then
                tip = "F"
            ElseIf N_Init_Type_Doc = 1 Then
                tip = "C"
            ElseIf N_Init_Type_Doc = 2 Then
                MsgBox("¡Esta impresora no Realiza Notas de Debito!", vbExclamation, "Función no disponible")
                Return False
            ElseIf N_Init_Type_Doc = 3 Then
                tip = "N"
            ElseIf N_Init_Type_Doc = 4 Then
                MsgBox("¡Esta impresora no almacena reportes Z en Memoria de auditoria, solo documentos!", vbExclamation, "Función no disponible")
                Return False
            ElseIf N_Init_Type_Doc = 5 Then
                MsgBox("¡Esta impresora no almacena reportes X en Memoria de auditoria, solo documentos!", vbExclamation, "Función no disponible")
                Return False
            Else

                tip = "T"
            End If

            ' 1 selects the date-range audit method. Any other value, including 0 or 2, selects
            ' the number-range method.
            If ntipoFechaoNum = 1 Then
                Return function_1.PNPReport_AuditoriaPFecha(desde, hasta, tip)
            Else
                Return function_1.PNPReport_AuditoriaPNumero(desde, hasta, tip)
            End If

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Rigazsa" Then  ''rigazsa

            ' Rigazsa uses the same letter table as PNP and rejects the same three types with the
            ' same messages.
            Dim function_1 As FiscalPrinters_NetSoft = New FiscalPrinters_NetSoft()
            Dim tip As String = "T"
            If N_Init_Type_Doc = 0 Then
                tip = "F"
            ElseIf N_Init_Type_Doc = 1 Then
                tip = "C"
            ElseIf N_Init_Type_Doc = 2 Then
                MsgBox("¡Esta impresora no Realiza Notas de Debito!", vbExclamation, "Función no disponible")
                Return False
            ElseIf N_Init_Type_Doc = 3 Then
                tip = "N"
            ElseIf N_Init_Type_Doc = 4 Then
                MsgBox("¡Esta impresora no almacena reportes Z en Memoria de auditoria, solo documentos!", vbExclamation, "Función no disponible")
                Return False
            ElseIf N_Init_Type_Doc = 5 Then
                MsgBox("¡Esta impresora no almacena reportes X en Memoria de auditoria, solo documentos!", vbExclamation, "Función no disponible")
                Return False
            Else

                tip = "T"
            End If

            If ntipoFechaoNum = 1 Then
                Return function_1.RIGReport_AuditoriaPFecha(desde, hasta, tip)
            Else
                Return function_1.RIGReport_AuditoriaPNumero(desde, hasta, tip)
            End If


        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-2100" Or ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-4000" Or ModelodeImpresionDoc = "Impresora Fiscal Solux SX-MP-4200" Then
            ' Bematech receives the numeric code 0 to 5 directly. It has a single audit method, so
            ' ntipoFechaoNum does not reach it.
            Dim function_1 As FiscalPrinters_Bematech = New FiscalPrinters_Bematech()
            Return function_1.BM_Auditoria(desde, hasta, N_Init_Type_Doc)

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 280" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 580" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax ISC-880" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax Toshiba 6145" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 801" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 300" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224 OLD" Then
            'VmaxRepMemAuditoria
            Dim function_1 As FiscalPrinters_Vmax = New FiscalPrinters_Vmax()
            ' Only desde and the type code reach the Vmax driver; hasta and ntipoFechaoNum are not
            ' passed. Any False from the driver is reported to the user as "function not
            ' permitted", whatever the cause.
            If function_1.Vx_Auditoria(desde, N_Init_Type_Doc) Then
                Return True
            Else

                MsgBox("¡Función No permitida para " + ModelodeImpresionDoc + "!", vbExclamation, "Memoria de Auditoria")
                Return False

            End If

        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-TS400FP" Or ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-T212FP" Then
            Dim EcrFunciones As FiscalPrinters_CorpEcrs = New FiscalPrinters_CorpEcrs()

            ' This family also receives the numeric code directly, split into date and number
            ' methods by ntipoFechaoNum as with PNP.
            If ntipoFechaoNum = 1 Then
                Return EcrFunciones.QUO_RepMemAuditoriaFecha(desde, hasta, N_Init_Type_Doc)
            Else
                Return EcrFunciones.QUO_RepMemAuditoriaNro(desde, hasta, N_Init_Type_Doc)
            End If
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Devtech DTP-80I" Then
            Dim EcrFunciones As FiscalPrinters_IICorpEcrs = New FiscalPrinters_IICorpEcrs()

            ' The Devtech driver uses the same split and the same numeric code as the Sewoo
            ' branch.
            If ntipoFechaoNum = 1 Then
                Return EcrFunciones.QUO_RepMemAuditoriaFecha(desde, hasta, N_Init_Type_Doc)
            Else
                Return EcrFunciones.QUO_RepMemAuditoriaNro(desde, hasta, N_Init_Type_Doc)
            End If
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal AEG R1" Then
            Dim EcrFunciones As FiscalPrinters_Aeg = New FiscalPrinters_Aeg()

            ' AEG follows the same pattern: a date method when ntipoFechaoNum is 1, and the number
            ' method otherwise.
            If ntipoFechaoNum = 1 Then
                Return EcrFunciones.AEG_RepMemAuditoriaFecha(desde, hasta, N_Init_Type_Doc)
            Else
                Return EcrFunciones.AEG_RepMemAuditoriaNro(desde, hasta, N_Init_Type_Doc)
            End If

        End If
        ' Reached by any model not listed above.
        Return False
    End Function

End Class
