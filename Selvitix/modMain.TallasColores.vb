Imports System.Data.SqlClient
Imports System.Net.Mail
Imports Selvitix.PrintersUSE
Imports ZXing
Imports ZXing.Common
Imports ZXing.QrCode.Internal
Imports System.Drawing.Imaging

Partial Module ModMain

#Region "Busca color"
    ''' <summary>
    ''' Retorna el código RGB de un color en base a su nombre
    ''' </summary>
    ''' <param name="idcolor">nombre del color ej: rojo</param>
    Friend Function eReturnCodeColores(ByVal idcolor As String) As Integer
        ' ToLower uses the current culture and a Nothing name throws here, so callers must pass a
        ' string. Matching is exact, accents included: "carmesi" without the accent is not found
        ' and falls to the white default below.
        Select Case idcolor.ToLower
            Case "rojo"
                ' RGB packs red in the low byte: value = R + G*256 + B*65536, so RGB(255, 0, 0) =
                ' 255 and RGB(0, 0, 128) = 8388608. Consumers must read it in that order, not as
                ' 0xRRGGBB.
                Return RGB(255, 0, 0)
            Case "carmesí" 'carmesi
                Return RGB(200, 20, 60)
            Case "bermellón" ' bermellon
                Return RGB(227, 66, 51)
            Case "escarlata" ' rojo fuerte
                Return RGB(255, 36, 0)
            Case "granate" ' rojo oscuro
                Return RGB(128, 0, 0)
            Case "carmín" ' rojo ladrillo
                Return RGB(150, 0, 24)
            Case "amaranto" ' rojo rosado
                Return RGB(229, 43, 80)
            Case "verde" ' verde color
                Return RGB(0, 255, 0)
            Case "chartreuse" ' verde amarillo
                Return RGB(127, 255, 0)
            Case "kelly" ' verde oscuro
                Return RGB(76, 187, 23)
            Case "verde agua" ' verde azul
                Return RGB(80, 200, 120)
            Case "xanadu" ' verde ceniza
                Return RGB(115, 134, 120)
            Case "jade" ' verde mar
                Return RGB(0, 168, 107)
            Case "veronés" ' verde azul 2
                Return RGB(64, 130, 109)
            Case "arlequín" ' verde brillante
                Return RGB(68, 148, 74)
            Case "espárrago" ' verde amarillo apagado
                Return RGB(123, 160, 91)
            Case "verde oliva" ' verde oscuro apagado
                Return RGB(107, 142, 35)
            Case "azul claro" ' azul claro
                Return RGB(176, 196, 222)
            Case "verde cazador" ' verde oscuro apagado
                Return RGB(53, 94, 59)
            Case "azul cobalto" ' azul fuerte
                Return RGB(0, 71, 171)
            Case "azul marino" ' azul grisaceo
                Return RGB(18, 10, 143)
            Case "azul petróleo" ' azul oscuro
                Return RGB(1, 70, 99)
            Case "azul" ' azul oscuro
                Return RGB(0, 0, 250)
            Case "zafiro" ' azul oscuro 2
                Return RGB(1, 49, 180)
            Case "índigo" ' azul purpura oscuro
                Return RGB(75, 0, 130)
            Case "turquí" ' azul negro oscuro
                Return RGB(0, 0, 128)
            Case "prusia" ' azul negro oscuro 2
                Return RGB(0, 49, 83)
            Case "majorelle" ' purpura grisaceo
                Return RGB(96, 80, 220)
            Case "klein" ' azul grisaceo oscuro
                Return RGB(0, 47, 167)
            Case "magenta" ' magenta oscuro
                Return RGB(255, 0, 255)
            Case "fucsia" ' rojo rosado oscuro
                Return RGB(263, 63, 146)
            Case "morado" ' purpura oscuro
                Return RGB(197, 75, 140)
            Case "malva" ' purpura brillante
                Return RGB(224, 176, 255)
            Case "lila" ' purpura menos brillante
                Return RGB(200, 162, 200)
            Case "salmón" ' laranja claro
                Return RGB(254, 195, 172)
            Case "lavanda" ' azul purpura claro
                Return RGB(230, 230, 250)
            Case "rosa" ' rojo rosado claro
                Return RGB(255, 192, 203)
            Case "cian", "cyan" ' azul verde intenso
                Return RGB(0, 255, 255)
            Case "turquesa" ' verde azul brillante (3)
                Return RGB(48, 213, 200)
            Case "celeste" ' azul brillante
                Return RGB(135, 206, 255)
            Case "cerúleo" ' azul claro apagado (2)
                Return RGB(155, 196, 226)
            Case "aguamarina" ' verde azul brillante
                Return RGB(127, 255, 212)
            Case "amarillo" ' amarillo dorado
                Return RGB(255, 255, 0)
            Case "limón", "lima" ' amarillo agua
                Return RGB(253, 232, 15)
            Case "oro", "dorado", "gold" ' amarillo oscuro
                Return RGB(255, 215, 0)
            Case "ámbar" ' amarillo
                Return RGB(255, 192, 5)
            Case "caqui", "kaki" ' amarillo oscuro apagado
                Return RGB(240, 230, 140)
            Case "marrón", "marron" ' marron oscuro
                Return RGB(150, 75, 0)
            Case "ocre" ' naranja ligeramente oscuro
                Return RGB(204, 119, 34)
            Case "siena" ' amarillo rojizo oscuro
                Return RGB(184, 115, 51)
            Case "borgoña" ' rojo purpura oscuro
                Return RGB(120, 0, 32)
            Case "violeta" ' purpura brillante (2)
                Return RGB(139, 0, 255)
            Case "floral" ' purpura apagado
                Return RGB(181, 126, 220)
            Case "amatista" ' purpura claro apagado
                Return RGB(153, 102, 204)
            Case "púrpura", "purpura"
                Return RGB(102, 0, 153)
            Case "naranja" ' naranja oscuro
                Return RGB(255, 112, 40)
            Case "coral" ' naranja oscuro apagado
                Return RGB(255, 127, 80)
            Case "zanahoria" ' naranja oscuro rojizo
                Return RGB(237, 145, 33)
            Case "sésamo" ' amarillo naranja oscuro
                Return RGB(255, 140, 105)
            Case "albaricoque" ' naranja dorado apagado
                Return RGB(251, 206, 177)
            Case "beis", "beige" ' amarillo claro apagado
                Return RGB(245, 222, 179)
            Case "durazno", "piel" ' amarillo naranja claro
                Return RGB(255, 200, 160)
            Case "blanco", "nieve" ' white
                Return RGB(255, 255, 255)
            Case "lino" ' amarillo dorado claro
                Return RGB(250, 240, 230)
            Case "hueso"
                Return RGB(245, 245, 220)
            Case "marfil"
                Return RGB(255, 253, 208)
            Case "plata", "plateado", "silver"
                Return RGB(192, 192, 192)
            Case "zinc"
                Return RGB(186, 196, 200)
            Case "gris"
                Return RGB(128, 128, 128)
            Case "negro", "black", "preto" ' black
                Return RGB(0, 0, 0)
            Case "indefinido", "sin color"
                Return RGB(255, 255, 255)
        End Select
        ' Unknown names get white, the same value as "blanco" and "indefinido", so a caller cannot
        ' tell an unmatched name from a real white.
        Return RGB(255, 255, 255)
    End Function
    ''' <summary>
    ''' Obtiene el nombre de la talla
    ''' </summary>
    ''' <param name="bfind">id de la talla</param>
    Friend Function DevTallaName(ByVal bfind As Integer) As String
        ' Returns "" when the connection fails, when the id has no row, and when the query throws;
        ' callers see the same empty result for all three.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return ""
        End If

        ' MyData is replaced on every call so rows from a previous lookup are never read as this
        ' one's result.
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim tbase As String = ""
        Try
            MyCommand.CommandText = "Select tatipo from tyctallvinc where taid =" & bfind & ""
            MyAdapter.Fill(MyData)
            ' If several rows match, only the first row's value is returned.
            If MyData.Rows.Count > 0 Then
                tbase = MyData.Rows(0).Item("tatipo").ToString
                CN_Close(CoN)
            End If
            CN_Close(CoN)
            Return tbase
        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Obtiene el id de la talla
    ''' </summary>
    ''' <param name="bfind">nombre de la talla</param>
    Friend Function DevTallaID(ByVal bfind As String) As Integer
        ' Returns 0 when the connection fails, when no row has this size name, and on any
        ' exception.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return 0
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim tbase = 0
        Try
            MyCommand.CommandText = "Select taid from tyctallvinc where tatipo = @tatipo"
            ' The command object is shared across lookups, so parameters left by an earlier call
            ' are cleared before adding this one.
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@tatipo", bfind)
            MyAdapter.Fill(MyData)
            ' Cleared again after the fill so a later lookup that builds its SQL without @tatipo
            ' is not handed a stale parameter.
            MyCommand.Parameters.Clear()
            If MyData.Rows.Count > 0 Then
                ' Val turns a non-numeric value into 0, which is also the "not found" and "error"
                ' result, so 0 always means no usable id.
                tbase = CInt(Val(MyData.Rows(0).Item("taid").ToString))
                CN_Close(CoN)
            End If
            CN_Close(CoN)
            Return tbase
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Obtiene el index del Color
    ''' </summary>
    ''' <param name="bfind">Dato a buscar</param>
    Friend Function DevColorID(ByVal bfind As String) As Integer
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return 0
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim tbase = 0
        Try
            MyCommand.CommandText = "Select caid from tyccolorvinc where catipo = @catipo"
            ' The same clearing rule as the size lookup applies to the shared command's
            ' parameters.
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@catipo", bfind)
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            If MyData.Rows.Count > 0 Then
                ' A missing or non-numeric caid yields 0, the same value used for "not found".
                tbase = CInt(Val(MyData.Rows(0).Item("caid").ToString))
                CN_Close(CoN)
            End If
            CN_Close(CoN)
            Return tbase
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Obtiene el nombre en Texto del color
    ''' </summary>
    ''' <param name="bfind">id del color</param>
    Friend Function DevColorName(ByVal bfind As Integer) As String
        ' An empty string covers a failed connection, an unknown id and a query error alike.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return ""
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim tbase As String = ""
        Try
            MyCommand.CommandText = "Select catipo from tyccolorvinc where caid =" & bfind & ""
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                tbase = MyData.Rows(0).Item("catipo").ToString
                CN_Close(CoN)
            End If
            CN_Close(CoN)
            Return tbase
        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try
    End Function

#End Region

End Module
