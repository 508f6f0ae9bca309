' Both functions append one text record for a money movement to a per-month file under RutaMain &
' EmpFolder & "Servicios\", naming the file after the parsed date. Set_Bancos_FeedLine writes a
' pipe-separated bank movement to a file keyed by bank id and month, and can first adjust
' banco.btotal in the database. Guardar_OtherMoney_Moving writes a tab-separated currency movement
' to a file keyed by two-digit month and year. Each returns True only once its record has been
' written.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Text
Imports System.Drawing.Printing
Imports System.Math
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient.MySqlConnection
Imports MySql.Data.MySqlClient.MySqlCommand
Imports MySql.Data.MySqlClient.MySqlDataReader
Imports MySql.Data.Types
Imports MySql.Data.MySqlClient
Imports System.Data.SqlTypes
Imports System.Net.Mime.MediaTypeNames
Imports System.Web.UI.WebControls
Imports System.Net.Mail
Imports System.Drawing.Imaging
Imports com.google.zxing
Imports com.google.zxing.common
Imports com.google.zxing.qrcode
Imports System.Xml.XPath
Imports System.Web.Script.Serialization

Partial Module ModMain

    ''' <summary>
    ''' An IDBanco of 0 returns False without touching the file or the database. MasMenos True
    ''' selects "-", and the same sign goes both into the record and into the SQL expression
    ''' btotal=btotal-amount.
    ''' </summary>
    Friend Function Set_Bancos_FeedLine(ByVal IDBanco As Integer, ByVal MasMenos As Boolean, ByVal valorToTal As Double, ByVal cfecha As String, ByVal ref As String, ByVal concept As String, ByVal SiModificaelBanco As Boolean, ByVal CtrPedido As Integer, ByVal DatosExtra As String) As Boolean
        If IDBanco = 0 Then
            Set_Bancos_FeedLine = False
        Else
            Dim signo As Char = "+"c
            If MasMenos Then signo = "-"c
            ' Tabs and line breaks are stripped so the concept cannot split the record across
            ' lines or add a tab-delimited field.
            concept = LimpiarCaracterStrangeSTR(ReemP(concept.Replace(vbTab, "").Replace(vbCrLf, "")))
            Dim linea As String = "{" & cfecha & "|" & concept & "|" & ref & "|" & valorToTal & "|" & signo & "|" & 0 & "|" & CtrPedido & "|" & DatosExtra
            ' CDate runs outside the Try, so an unparseable date raises to the caller instead of
            ' returning False.
            Dim fecha As Date = CDate(cfecha)
            Dim mesAnio As String = Left(Dev_Mes(fecha.Month), 3).ToUpper() & "-" & fecha.Year
            ' The bank id is joined straight to the month tag with no separator, giving one .bnk
            ' file per bank per month.
            Dim ruta As String = RutaMain.ToString() & EmpFolder & "Servicios\" & IDBanco & mesAnio & ".bnk"
            Dim numArchivo As Object = FreeFile()
            Try
                FileOpen(numArchivo, ruta, OpenMode.Append)
                If SiModificaelBanco Then
                    ' Runs after the date is parsed and the file is opened, so a date or file
                    ' that fails leaves the balance as it was.
                    If Not Module1.CrearVarios("UPDATE banco SET btotal=btotal" & signo & PrepararMontosDBLparaDB(CStr(valorToTal)) & " where bid=" & IDBanco, 0) Then
                        ' When the balance update fails, the file is closed with nothing written
                        ' and the function reports False.
                        FileClose(numArchivo)
                        Set_Bancos_FeedLine = False
                        Exit Function
                    End If
                End If
                PrintLine(numArchivo, linea & vbTab & 0)
                FileClose(numArchivo)
                Set_Bancos_FeedLine = True
            Catch ex As Exception
                FileClose(numArchivo)
                Set_Bancos_FeedLine = False
            End Try
        End If
    End Function

    Friend Function Guardar_OtherMoney_Moving(ByVal tip As String, ByVal moneda As String, ByVal ValorMoneda As Double, ByVal ValorCambio As Double, ByVal Valortotal As Double, ByVal cfecha As String, ByVal concept As String) As Boolean
        Dim guardado As Boolean = False
        ' Fields are tab-separated here, and concept is written as given.
        Dim linea As String = "{" & cfecha & vbTab & tip & vbTab & moneda & vbTab & ValorMoneda & vbTab & ValorCambio & vbTab & Valortotal & vbTab & concept
        Dim fecha As Date = CDate(EformatTime(cfecha))
        ' Month 3 formats as "03", so the file name becomes SpDifMoney03- followed by the year and
        ' ".dat".
        Dim mesAnio As String = Format(Val(fecha.Month), "00") & "-" & fecha.Year
        Dim ruta As String = RutaMain.ToString() & EmpFolder & "Servicios\SpDifMoney" & mesAnio & ".dat"
        Dim numArchivo As Short = FreeFile()
        Try
            FileOpen(numArchivo, ruta, OpenMode.Append)
            ' Every record ends with a tab and a 0, as in the bank file.
            PrintLine(numArchivo, linea & vbTab & 0)
            FileClose(numArchivo)
            guardado = True
        Catch ex As Exception
            FileClose(numArchivo)
            guardado = False
        End Try
        If guardado Then
            Return True
        Else
            Return False
        End If
    End Function
End Module
