' Sends one HTTP request through RestSharp and returns its outcome as text. ParametroRestApi
' carries a key and value pair, which PostRestApi uses both for headers and for request
' parameters. The caller supplies the URL, a method word, both lists and an optional body object.
Imports RestSharp

Public Class ParametroRestApi

    Public Property CLaveX As String
    Public Property ValorX As String

    Public Sub New()

    End Sub

    Public Sub New(_clave As String, _valor As String)
        Me.CLaveX = _clave
        Me.ValorX = _valor

    End Sub


End Class

Public Class ApiPost
    Public Sub New()

    End Sub


    Friend Function PostRestApi(ByVal Nmethod As String, ByVal Lurl As String, ByVal Lheaders As List(Of ParametroRestApi), ByVal Lparametros As List(Of ParametroRestApi), ByVal Objeto As Object) As String

        Dim Resp As String
        Try

            Dim requ As RestRequest, resultadoR As String


            Dim optionRes As New RestClient(Lurl)
            requ = New RestSharp.RestRequest()

            ' Only the exact lowercase words "put" and "get" select those methods; anything else
            ' sends POST.
            If Nmethod = "put" Then
                requ.Method = Method.Put
            ElseIf Nmethod = "get" Then
                requ.Method = Method.Get
            Else
                requ.Method = Method.Post
            End If


            For Each hd As ParametroRestApi In Lheaders
                requ.AddHeader(hd.CLaveX, hd.ValorX)
            Next

            For Each par As ParametroRestApi In Lparametros
                requ.AddParameter(par.CLaveX, par.ValorX)
            Next


            ' The body object is attached only when no parameters were given.
            If Lparametros.Count = 0 Then requ.AddBody(Objeto)

            Try
                Dim Res As Object = optionRes.Execute(requ)
                Dim rescad As String = Res.Content.ToString
                ' Success yields the status code, a pipe, then the content; any exception yields
                ' an empty string.
                resultadoR = Res.StatusCode & "|" & rescad
                Resp = resultadoR
            Catch ex As Exception
                Resp = ""
            End Try
        Catch ex As Exception
            Resp = ""
        End Try

        Return Resp
    End Function
End Class
