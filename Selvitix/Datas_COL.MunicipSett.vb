Partial Public Class Datas_COL
    ''' <summary>
    ''' Municipality number Nindice (three digits) of the department Ndepart (two digits), as
    ''' "Nombre|Departamento|Código del municipio|Código DANE"; "" when there is none. Holds the
    ''' capital of each department (for Cundinamarca its first municipality).
    ''' </summary>
    Friend Function MunicipSett_COL(ByVal Ndepart As String, ByVal Nindice As String) As String
        ' Only index "000" holds data, so a scan of indices 000 to 1000 finds at most one
        ' municipality per department. Every other index returns "".
        If Nindice <> "000" Then Return ""
        Dim Nombre As String
        ' Codes are compared as two-character text, so "5" without a leading zero matches nothing.
        ' The callers format it with "00".
        Select Case Ndepart
            Case "91" : Nombre = "Leticia"
            Case "05" : Nombre = "Medellín"
            Case "81" : Nombre = "Arauca"
            Case "08" : Nombre = "Barranquilla"
            Case "11" : Nombre = "Bogotá, D.C."
            Case "13" : Nombre = "Cartagena de Indias"
            Case "15" : Nombre = "Tunja"
            Case "17" : Nombre = "Manizales"
            Case "18" : Nombre = "Florencia"
            Case "85" : Nombre = "Yopal"
            Case "19" : Nombre = "Popayán"
            Case "20" : Nombre = "Valledupar"
            Case "27" : Nombre = "Quibdó"
            Case "23" : Nombre = "Montería"
            Case "25" : Nombre = "Agua de Dios"
            Case "94" : Nombre = "Inírida"
            Case "95" : Nombre = "San José del Guaviare"
            Case "41" : Nombre = "Neiva"
            Case "44" : Nombre = "Riohacha"
            Case "47" : Nombre = "Santa Marta"
            Case "50" : Nombre = "Villavicencio"
            Case "52" : Nombre = "Pasto"
            Case "54" : Nombre = "Cúcuta"
            Case "86" : Nombre = "Mocoa"
            Case "63" : Nombre = "Armenia"
            Case "66" : Nombre = "Pereira"
            Case "68" : Nombre = "Bucaramanga"
            Case "88" : Nombre = "San Andrés"
            Case "70" : Nombre = "Sincelejo"
            Case "73" : Nombre = "Ibagué"
            Case "76" : Nombre = "Cali"
            Case "97" : Nombre = "Mitú"
            Case "99" : Nombre = "Puerto Carreño"
            ' An unknown department returns before Nombre is used.
            Case Else : Return ""
        End Select
        ' For example, Ndepart "05" gives "Medellín|05|001|05001". Split on "|", field 0 is the
        ' name and field 3 joins the department code with "001".
        Return Nombre & "|" & Ndepart & "|001|" & Ndepart & "001"
    End Function
End Class
