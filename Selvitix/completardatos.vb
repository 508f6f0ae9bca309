''' <summary>
''' Dialog that collects a country, department and municipality and returns them as one
''' star-delimited string. On load, only when MyCodeCountry is 170, it sets country "CO", fills the
''' department list and, if lblaq already holds at least five fields, restores the earlier choice.
''' Picking a department looks up its code and lists its municipalities, and picking a municipality
''' looks up that code. OK checks the three codes and writes lblaq to ClienteSet or Clientes, chosen
''' by the form caption.
''' </summary>
Public Class completardatos
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdok.Click
        If lblcodcountry.Text = "" Then
            MsgBox("Pais Incorrecto", MsgBoxStyle.Exclamation, "Error en datos")
            Exit Sub
        End If
        ' Val gives 0 for blank or non-numeric text, so an unresolved department is rejected.
        If Val(lblcoddeparta.Text) = 0 Then
            MsgBox("Departamento Incorrecto", MsgBoxStyle.Exclamation, "Error en datos")
            Exit Sub
        End If
        If Val(lblcodmunicp.Text) = 0 Then
            MsgBox("Municipio Incorrecto", MsgBoxStyle.Exclamation, "Error en datos")
            Exit Sub
        End If

        ' Stars are stripped from names so they cannot add fields; country "CO", department 11
        ' "X", municipality 2 "Y" gives "CO*11*X*2*Y*".
        lblaq.Text = lblcodcountry.Text + "*" + lblcoddeparta.Text + "*" + (cmbdeparta.Text).Replace("*", "") _
            + "*" + lblcodmunicp.Text + "*" + cmbmunicip.Text.Replace("*", "") + "*" + "" & ""

        ' The caller is chosen by the form caption, so the caption must match this literal
        ' exactly.
        If Me.Text = "Definir Datos extras" Then
            ClienteSet.lblextradatos.Text = lblaq.Text
        Else
            Clientes.lblextradatos.Text = lblaq.Text
        End If

        Me.Close()
    End Sub

    Private Sub completardatos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Combos stay disabled unless the country-170 branch or a department code above 0 enables
        ' them.
        cmbcountry.Enabled = False
        cmbdeparta.Enabled = False
        cmbmunicip.Enabled = False

        cmbcountry.Items.Clear()
        If MyCodeCountry = 170 Then
            lblcodcountry.Text = "CO"
            Dim vListados As New Prod_listados
            Dim vcounttrydata As String = vListados.DevDatosEspCountry(lblcodcountry.Text, 0, 1)
            cmbcountry.Items.Add(vcounttrydata)
            cmbcountry.Text = vcounttrydata

            cmbdeparta.Enabled = True
            Dim vdatasCol As New Datas_COL
            lblcoddeparta.Text = CStr(0)
            cmbdeparta.Text = ""
            vdatasCol.Listar_Departamentos(Me.cmbdeparta)
            cmbdeparta.Focus()
        End If

        If lblaq.Text <> "" Then
            Dim vcamposcli As String()
            vcamposcli = Split(lblaq.Text, "*")
            ' UBound above 3 means at least five fields, indexes 0 to 4, which are read below.
            If UBound(vcamposcli) > 3 Then
                lblcodcountry.Text = vcamposcli(0)
                lblcoddeparta.Text = vcamposcli(1)
                cmbdeparta.Text = vcamposcli(2)
                lblcodmunicp.Text = vcamposcli(3)
                ' The returned code is discarded, so the stored department code is kept.
                Call TraerelDepartamento(cmbdeparta.Text)
                If Val(lblcoddeparta.Text) > 0 Then
                    Call ListarMunicipios(CInt(Val(lblcoddeparta.Text)))
                    cmbmunicip.Enabled = True
                    cmbmunicip.Focus()
                End If
                ' The municipality name is set after its list is filled.
                cmbmunicip.Text = vcamposcli(4)
            End If
        End If
    End Sub

    Private Sub cmbdeparta_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbdeparta.SelectedIndexChanged
        ' The Focused check skips list and text changes made by code during Load.
        If Not cmbdeparta.Focused Then Exit Sub
        If cmbdeparta.Text = "" Then Exit Sub

        lblcoddeparta.Text = TraerelDepartamento(cmbdeparta.Text)
        ' A new department clears the old municipality code, so OK rejects until one is picked.
        lblcodmunicp.Text = CStr(0)
        If Val(lblcoddeparta.Text) > 0 Then
            Call ListarMunicipios(CInt(Val(lblcoddeparta.Text)))
            cmbmunicip.Enabled = True
            cmbmunicip.Focus()
        End If
    End Sub

    Public Function TraerelDepartamento(ByVal elrname As String) As String
        ' For any country other than 170 the code is "0", which OK treats as invalid.
        Dim ico As String = "0"
        If MyCodeCountry = 170 Then
            Dim vdatasCol As New Datas_COL
            ico = vdatasCol.DevDatosDepart_COL(elrname, 1, 2)
            Return ico
        Else
            Return ico
        End If
    End Function

    Public Sub ListarMunicipios(ByVal elrname As Integer)

        ' For other countries the municipality list is left unchanged.
        If MyCodeCountry = 170 Then
            Dim vdatasCol As New Datas_COL
            vdatasCol.Listar_Municipios(cmbmunicip, elrname)
        Else

        End If
    End Sub

    Public Function TraerelMunicipio(ByVal elcodmun As Integer, ByVal elrname As String) As String
        Dim ico As String = "0"
        If MyCodeCountry = 170 Then
            Dim vdatasCol As New Datas_COL
            ico = vdatasCol.DevDatosMunicipio_COL(CStr(elcodmun), elrname, 0, 3)
            Return ico
        Else
            Return ico
        End If
    End Function

    Private Sub cmbmunicip_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbmunicip.SelectedIndexChanged

        If Not cmbmunicip.Focused Then Exit Sub
        If cmbmunicip.Text = "" Then Exit Sub

        ' The lookup pairs the chosen name with the current department code.
        lblcodmunicp.Text = TraerelMunicipio(CInt(Val(lblcoddeparta.Text)), cmbmunicip.Text)

    End Sub

    Private Sub completardatos_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub
End Class
