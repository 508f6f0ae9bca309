Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography

Partial Module ModMain
    Private ReadOnly Aleatorio As New Random

    ''' <summary>
    ''' The merchant (card terminal) link in use, 1 to 5; 0 when none. It is the merchant module
    ''' setting read from fijos into ModVpos.
    ''' </summary>
    Friend ReadOnly Property YesVpos As Integer
        Get
            Return ModVpos
        End Get
    End Property

    ''' <summary>
    ''' Random whole number from Ndesde to Nhasta, both included.
    ''' </summary>
    Friend Function GenerarNumeroAleatorioEntre(ByVal Ndesde As Integer, ByVal Nhasta As Integer) As Integer
        If Nhasta < Ndesde Then Return Ndesde
        Return Aleatorio.Next(Ndesde, Nhasta + 1)
    End Function

    ''' <summary>
    ''' Signature that ties a stored order line to its grid row: the moment to the millisecond
    ''' plus five random digits, 20 characters (pedidos.jiditem).
    ''' </summary>
    Friend Function ItemCodeSignatureUnique() As String
        Return Now.ToString("yyMMddHHmmssfff") & GenerarNumeroAleatorioEntre(10000, 99999)
    End Function

    ''' <summary>
    ''' Removes what breaks the SQL texts and the tab- or "|"-separated files the program writes:
    ''' quotes, backslash, "|" and control characters (tab, line breaks). The ends are trimmed.
    ''' </summary>
    Friend Function LimpiarCaracterStrangeSTR(ByVal Ntexto As String) As String
        If Ntexto Is Nothing Then Return ""
        Dim Limpio As New Text.StringBuilder
        For Each c As Char In Ntexto
            If Char.IsControl(c) Then Continue For
            If "'""`´\|".IndexOf(c) >= 0 Then Continue For
            Limpio.Append(c)
        Next
        Return Limpio.ToString.Trim
    End Function

    Private Function ClaveDeCifrado(ByVal Nclave As String) As TripleDESCryptoServiceProvider
        Dim Cifrador As New TripleDESCryptoServiceProvider
        Using Hash As New MD5CryptoServiceProvider
            Cifrador.Key = Hash.ComputeHash(Text.Encoding.UTF8.GetBytes(Nclave))
        End Using
        Cifrador.Mode = CipherMode.ECB
        Return Cifrador
    End Function

    ''' <summary>
    ''' Encrypts a text with a key for the support files (adjustments, transfers, supplier
    ''' lists). The result is Base64, so it fits on one line of a text file.
    ''' </summary>
    Friend Function EncryptStr(ByVal Ntexto As String, ByVal Nclave As String) As String
        Using Cifrador As TripleDESCryptoServiceProvider = ClaveDeCifrado(Nclave)
            Dim Datos() As Byte = Text.Encoding.UTF8.GetBytes(Ntexto)
            Return Convert.ToBase64String(Cifrador.CreateEncryptor.TransformFinalBlock(Datos, 0, Datos.Length))
        End Using
    End Function

    ''' <summary>
    ''' Inverse of EncryptStr with the same key. A text that was not made with it gives "".
    ''' </summary>
    Friend Function UnEncryptStr(ByVal Ntexto As String, ByVal Nclave As String) As String
        Try
            Using Cifrador As TripleDESCryptoServiceProvider = ClaveDeCifrado(Nclave)
                Dim Datos() As Byte = Convert.FromBase64String(Ntexto)
                Return Text.Encoding.UTF8.GetString(Cifrador.CreateDecryptor.TransformFinalBlock(Datos, 0, Datos.Length))
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Builds the INSERT that copies one row of a local table to a branch with the same schema.
    ''' Returns "" when the row is not found or cannot be read.
    ''' </summary>
    Private Function InsertDesdeFilaLocal(ByVal Ntabla As String, ByVal Ncampo As String, ByVal Nvalor As String) As String
        If Not Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return ""
        Dim Tabla As New DataTable
        Dim Comando As New MySqlCommand("select * from " & Ntabla & " where " & Ncampo & "=@valor limit 1", CoN)
        Comando.Parameters.AddWithValue("@valor", Nvalor)
        Try
            Using Adaptador As New MySqlDataAdapter(Comando)
                Adaptador.Fill(Tabla)
            End Using
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try
        If Tabla.Rows.Count = 0 Then Return ""
        Dim Campos As New Text.StringBuilder
        Dim Valores As New Text.StringBuilder
        For Each Columna As DataColumn In Tabla.Columns
            Dim v As Object = Tabla.Rows(0)(Columna)
            If Campos.Length > 0 Then Campos.Append(",") : Valores.Append(",")
            Campos.Append(Columna.ColumnName)
            If IsDBNull(v) Then
                Valores.Append("NULL")
            ElseIf TypeOf v Is Date Then
                Valores.Append("'" & CDate(v).ToString("yyyy-MM-dd HH:mm:ss") & "'")
            ElseIf TypeOf v Is Boolean Then
                Valores.Append(If(CBool(v), "1", "0"))
            ElseIf IsNumeric(v) AndAlso Not TypeOf v Is String Then
                Valores.Append(Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))
            Else
                Valores.Append("'" & MySqlHelper.EscapeString(v.ToString) & "'")
            End If
        Next
        Return "INSERT INTO " & Ntabla & "(" & Campos.ToString & ") VALUES(" & Valores.ToString & ")"
    End Function

    Friend Function Get_StrucForCreateProductos(ByVal Ncodigo As String) As String
        Return InsertDesdeFilaLocal("productos", "pcode", Ncodigo)
    End Function

    Friend Function Get_StrucForCreatePseudo(ByVal Ncodigo As String) As String
        Return InsertDesdeFilaLocal("pseudoprod", "pcodeasoc", Ncodigo)
    End Function
End Module
