' Fills combo boxes with identification types, departments and municipalities, and turns a user's
' choice back into numeric codes or record fields. Department and municipality records come from
' DepartSett_COL and MunicipSett_COL as pipe-delimited strings, with an empty string where no
' record exists. The listing and lookup methods probe indexes one after another up to a fixed
' limit. The identification labels listed here must stay identical to the strings
' DevTipoIdentificationInt matches.
Partial Public Class Datas_COL
    Friend Function DevDatosMunicipio_COL(licode As String, nnombre As String, whatyuwant As Integer, Leretono As Integer) As String
        Dim salir As String = "0"
        Dim i As Integer = 0
        Do
            ' Val then Format means "5" and "05" both give "05", and non-numeric text gives "00".
            Dim xDatasetMunicipio As String = MunicipSett_COL(Format(Val(licode), "00"), Format(i, "000"))
            If xDatasetMunicipio <> "" Then


                Dim xDatasetSplit() As String = Split(xDatasetMunicipio, "|")

                ' Field indexes above 3 fall back to 0, the municipality name.
                If whatyuwant > 3 Then whatyuwant = 0
                If xDatasetSplit(whatyuwant).ToUpper.Equals(nnombre.ToUpper) Then
                    ' Returns the first case-insensitive match; with no match the result stays
                    ' "0".
                    salir = xDatasetSplit(Leretono)
                    Exit Do
                End If
            End If
            i += 1
            ' Indexes 0 through 1000 are probed, and empty records are skipped rather than ending
            ' the scan, so gaps are tolerated.
            If i > 1000 Then Exit Do
        Loop

        Return salir
    End Function
    Friend Sub Listar_Identificacion(oblo As Object)
        Dim objx As New ComboBox
        ' The new ComboBox is discarded; oblo must itself be a ComboBox.
        objx = oblo
        objx.Items.Clear()
        objx.Items.Add("Registro Civil")
        objx.Items.Add("Tarjeta de Identidad")
        objx.Items.Add("Cédula de Ciudadanía")
        objx.Items.Add("Tarjeta de Extranjería")
        objx.Items.Add("Cédula de Extranjería")
        objx.Items.Add("NIT")
        objx.Items.Add("Pasaporte")
        objx.Items.Add("Documento de Identificación Extranjero")
        objx.Items.Add("NIT de otro país")
        objx.Items.Add("NUIP")
        ' This default agrees with the Case Else code 13 below.
        objx.Text = "Cédula de Ciudadanía"
    End Sub
    Friend Function DevTipoIdentificationInt(nTipoRegistro As String) As Integer
        Dim salir As Integer
        Select Case nTipoRegistro
            Case "Registro Civil" : salir = 11
            Case "Tarjeta de Identidad" : salir = 12
            Case "Cédula de Ciudadanía" : salir = 13
            Case "Tarjeta de Extranjería" : salir = 21
            Case "Cédula de Extranjería" : salir = 22
            Case "NIT" : salir = 31
            Case "Pasaporte" : salir = 41
            Case "Documento de Identificación Extranjero" : salir = 42
            Case "NIT de otro país" : salir = 50
            Case "NUIP" : salir = 91
            ' Unknown or empty text maps to 13, Cédula de Ciudadanía.
            Case Else : salir = 13
        End Select

        Return salir
    End Function
    Friend Function DevTipoPersonaColInt(nTipoRegistro As String) As Integer
        Dim salir As Integer
        Select Case nTipoRegistro
            Case "Persona Jurídica" : salir = 1
            ' Only the exact text "Persona Jurídica" gives 1.
            Case Else : salir = 2
        End Select
        Return salir
    End Function
    Friend Sub Listar_Departamentos(oblo As Object)
        Dim objx As New ComboBox
        objx = oblo
        objx.Items.Clear()
        Dim i As Integer = 0
        Do
            Dim xDatasetDepartamento As String = DepartSett_COL(Format(i, "00"))
            If xDatasetDepartamento <> "" Then
                Dim xDatasetSplit() As String = Split(xDatasetDepartamento, "|")
                ' Field 1 of each record is its display name.
                objx.Items.Add(xDatasetSplit(1))

            End If
            i += 1
            If i > 100 Then Exit Do
        Loop
    End Sub
    Friend Sub Listar_Municipios(oblo As Object, ndepart As Integer)
        Dim objx As New ComboBox
        objx = oblo
        objx.Items.Clear()
        Dim i As Integer = 0
        Do
            Dim xDatasetDepartamento As String = MunicipSett_COL(Format(ndepart, "00"), Format(i, "000"))
            If xDatasetDepartamento <> "" Then
                Dim xDatasetSplit() As String = Split(xDatasetDepartamento, "|")
                ' Field 0 is shown, matching lookups with whatyuwant 0.
                objx.Items.Add(xDatasetSplit(0))
            End If
            i += 1
            If i > 1000 Then Exit Do
        Loop
    End Sub

End Class
