' Looks up a supplier and shows its data, resets the form for a new withholding entry, and fills
' the withholding concept combo with coded entries. BuscarProv passes the search text to
' ObtenerDatosdeProveedores and spreads the returned pipe-separated record over the name, id,
' address, phone and mail controls. PulsarBotonNUevo runs from the TlNuevo button or from other
' callers. It refuses to start while Unidadtributaria is not positive; otherwise it clears the
' form and sets the person-type and residence defaults before calling ValidarSustraendoInfo.
' Addlist1 and Addlist2 each rebuild cmConceptpReten and TxtPorcent from scratch, and they differ
' in whether the percentage box stays editable.
Partial Public Class RetencionesISLR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the lookup yields a non-empty record that splits into at least six
    ''' fields; an empty search, an empty record or any exception gives False.
    ''' </summary>
    Friend Function BuscarProv(Bfind As String) As Boolean
        ' An empty search string returns at once, before the lookup is called and before any label
        ' is cleared, so the previous supplier's data stays on screen.
        If Bfind = "" Then Return False
        Try
            Dim Encontrado As Boolean = False
            Dim datos As String

            ' The result is read as one text line with fields separated by "|", and an empty
            ' string means no match. The second argument is always 1 in this method.
            datos = ObtenerDatosdeProveedores(Bfind, 1)

            ' All six supplier fields are blanked before the result is examined, so a failed
            ' lookup does not leave the previous supplier's details next to the "not found"
            ' message.
            TxtNombre.Text = ""
            lblIdProveedor.Text = ""
            lblDirCliente.Text = ""
            lblmail.Text = ""
            lblInformate.Text = ""
            lbltelef.Text = ""

            If datos <> "" Then
                ' Field positions: 0 id, 1 name, 3 address, 4 phone, 5 mail. Field 2 is never read
                ' here. A record with fewer than six fields throws at the first missing index and
                ' reaches the Catch, with the earlier fields already written to the controls.
                Dim Arr() As String = Split(datos, "|")
                TxtNombre.Text = Arr(1)
                ' Val keeps only the leading numeric part of the id, so "0042" shows as 42,
                ' "12abc" as 12 and a non-numeric id as 0.
                lblIdProveedor.Text = Val(Arr(0))
                lblDirCliente.Text = Arr(3)
                lbltelef.Text = Arr(4)
                lblmail.Text = Arr(5)
                ' Any mail of fewer than three characters, including an empty one, disables
                ' Tlemail. This method never enables Tlemail, so its enabled state depends on
                ' whatever set it before.
                If lblmail.Text.Length < 3 Then Tlemail.Enabled = False
                lblInformate.Text = "Proveedor Existente"
                Encontrado = True
            Else
                lblInformate.Text = "Proveedor No encontrado"
            End If
            ' Stays False on the not-found path, so callers can tell a miss from a hit without
            ' reading lblInformate.
            Return Encontrado
        Catch ex As Exception

            ' Exceptions are swallowed with no message. Controls filled before the failure keep
            ' their values, and lblInformate keeps whatever text it had at that moment.
            Return False

        End Try
    End Function
    ''' <summary>
    ''' The handler delegates so that other code can trigger the same reset through the public
    ''' PulsarBotonNUevo.
    ''' </summary>
    Private Sub mnnuevo_Click(sender As Object, e As EventArgs) Handles TlNuevo.Click
        PulsarBotonNUevo()
    End Sub

    Public Sub PulsarBotonNUevo()

        ' The guard runs before Limpiar, so when the tax unit value is zero or negative the user
        ' gets the warning and the form is left exactly as it was.
        If Unidadtributaria <= 0 Then
            MsgBox("¡El valor de la Unidad tributaría no está definido, ingrese en configuración en formatos y defina el valor de la misma!", MsgBoxStyle.Exclamation, "Parametros por definir")
            Exit Sub
        End If

        ' Clearing comes first, so the defaults set below are not wiped by Limpiar.
        Limpiar()
        ' Pn1 becomes editable for the new entry, while Pt1, TlRevisar and the date box are locked
        ' until later steps enable them.
        Pn1.Enabled = True
        Pt1.Enabled = False
        TlRevisar.Enabled = False
        txtDateEmiteDocAll.Enabled = False
        ' Both combos get their defaults before ValidarSustraendoInfo is called, so that call sees
        ' "Juridica" and "Residente" rather than leftover selections.
        CmbTipoPersona.Text = "Juridica"
        CmbResidente.Text = "Residente"
        ValidarSustraendoInfo()
        ' TlAplicaRetenc stays off and only TlCancel is available. TlNuevo is disabled, so a
        ' second click cannot restart the entry while this one is open.
        TlAplicaRetenc.Enabled = False
        TlCancel.Enabled = True
        TlNuevo.Enabled = False
        Nnuevo = 0
        ' Focus goes to the tax id box because the supplier is the first thing entered.
        txtrif.Focus()
    End Sub

    ''' <summary>
    ''' Fills the combo with three share-related concepts that use two-digit codes. Unlike Addlist1,
    ''' it leaves TxtPorcent editable, so the percentage is typed in by the user.
    ''' </summary>
    Private Sub Addlist2()
        ' Clearing Items and Text removes both the old choices and any typed or selected value
        ' left from a previous list.
        cmConceptpReten.Items.Clear()
        cmConceptpReten.Text = ""
        TxtPorcent.Text = ""
        TxtPorcent.ReadOnly = False

        cmConceptpReten.Items.Add("01  Dividendo en Acciones (DA)")
        cmConceptpReten.Items.Add("02  Dividendo en Efectivo (DE)")
        cmConceptpReten.Items.Add("03  Venta de Acciones (VA)")
    End Sub
    ''' <summary>
    ''' Rebuilds the concept list from two Short selectors. eltipo = 1 chooses one group of tables
    ''' and any other value the other; juri = 1 chooses the first table of that group and any other
    ''' value, not only 2, falls to the Else table.
    ''' </summary>
    Private Sub Addlist1(eltipo As Short, juri As Short)
        cmConceptpReten.Items.Clear()
        cmConceptpReten.Text = ""
        TxtPorcent.Text = ""
        ' The percentage box is cleared and made read-only here, so the user cannot type a
        ' percentage while one of these lists is loaded.
        TxtPorcent.ReadOnly = True

        ' "001" is added in every branch and is always the first item.
        cmConceptpReten.Items.Add("001 Sueldos y Salarios")

        ' eltipo = 1 lists no interest-on-capital entries, 022 to 024, and no enrichment entries,
        ' 029 to 040; only the other branch offers them.
        If eltipo = 1 Then
            ' For example, Addlist1(1, 1) gives 21 items (001, 004, 008 ... 086), while
            ' Addlist1(1, 2) skips this block and gives 22 items (001, 002, 006 ... 083).
            If juri = 1 Then       '1 =jurídica 2=Natural
                ' Every item begins with a three-digit code followed by the description. Within
                ' each table the codes rise in the order they are added, so the combo lists them
                ' by code.
                cmConceptpReten.Items.Add("004 Honorarios Profesionales No Mercantiles")
                cmConceptpReten.Items.Add("008 Honorarios Profesionales Mancomunados No Mercantiles")
                cmConceptpReten.Items.Add("016 Comisiones pagadas por la venta de bienes inmuebles")
                cmConceptpReten.Items.Add("020 Cualquier otra Comisión distintas a Remuneraciones accesorias de los sueldos, salarios y demás remuneraciones similares")
                cmConceptpReten.Items.Add("027 Intereses pagados por las personas jurídicas o comunidades a cualquier otra persona natural, jurídica o comunidad")
                cmConceptpReten.Items.Add("043 Ganancias Obtenidas por Juegos y Apuestas")
                cmConceptpReten.Items.Add("047 Ganancias Obtenidas por Premios de Loterías y de Hipódromos")
                cmConceptpReten.Items.Add("051 Pagos a Propietarios de Animales de Carrera por concepto de Premios")
                cmConceptpReten.Items.Add("055 Pagos a Empresas Contratistas o Subcontratistas domiciliadas o no en el país, por la ejecución de obras o de la prestación de servicios en base a valuaciones y ordenes de pago")
                cmConceptpReten.Items.Add("059 Pagos a los Arrendadores de los bienes inmuebles a los Arrendadores de los bienes inmuebles situados en el país")
                cmConceptpReten.Items.Add("063 Cánones de Arrendamientos de Bienes Muebles situados en el país")
                cmConceptpReten.Items.Add("067 Pagos de las Empresas Emisoras de Tarjetas de Crédito o Consumo por la Venta de Bienes y servicios, o cualquier otro concepto")
                cmConceptpReten.Items.Add("070 Pagos de las Empresas Emisoras de Tarjetas de Crédito por la venta de gasolina en las Estaciones de Servicios")
                cmConceptpReten.Items.Add("072 Pagos por Gastos de Transporte conformados por Fletes")
                cmConceptpReten.Items.Add("074 Pagos de las Empresas de Seguro, las Sociedades de Corretaje de Seguros y las Empresas de Reaseguros por las Prestaciones de Servicios que le son propios")
                cmConceptpReten.Items.Add("076 Pagos de las Empresas de Seguro a sus Contratistas por la Reparación de Daños sufridos de sus Asegurados")
                cmConceptpReten.Items.Add("078 Pagos de las Empresas de Seguros a Clínicas, Hospitales y/o Centros de Salud por la Atención Medica a sus Asegurados")
                cmConceptpReten.Items.Add("081 Cantidades que se paguen por adquisición de Fondos de Comercio situados en el país")
                cmConceptpReten.Items.Add("084 Pagos por Servicios de Publicidad y Propaganda y la Cesión de la Venta de Espacios para tales fines")
                cmConceptpReten.Items.Add("086 Pagos por Servicios de Publicidad y Propaganda y la Cesión de la Venta de Espacios para tales fines a Emisoras de Radio")

            Else
                ' The juri <> 1 tables include entries absent from the juri = 1 tables, such as
                ' 010 and 012 here, and leave out others, such as 086.
                cmConceptpReten.Items.Add("002 Honorarios Profesionales No Mercantiles")
                cmConceptpReten.Items.Add("006 Honorarios Profesionales Mancomunados No Mercantiles")
                cmConceptpReten.Items.Add("010 Honorarios Profesionales pagados a Jinetes, Veterinarios, Preparadores o Entrenadores")
                cmConceptpReten.Items.Add("012 Honorarios Profesionales pagados por Clínicas, Hospitales, Centros de Salud, Bufetes, Escritorios, Oficinas, Colegios Profesionales u otra Institución Profesionales No Mercantiles a Profesionales sin relación de dependencia")
                cmConceptpReten.Items.Add("014 Comisiones pagadas por la venta de bienes inmuebles")
                cmConceptpReten.Items.Add("018 Cualquier otra Comisión distintas a Remuneraciones accesorias de los sueldos, salarios y demás remuneraciones similares")
                cmConceptpReten.Items.Add("025 Intereses pagados por las personas jurídicas o comunidades a cualquier otra persona natural, jurídica o comunidad")
                cmConceptpReten.Items.Add("041 Ganancias Obtenidas por Juegos y Apuestas")
                cmConceptpReten.Items.Add("045 Ganancias Obtenidas por Premios de Loterías y de Hipódromos")
                cmConceptpReten.Items.Add("049 Pagos a Propietarios de Animales de Carrera por concepto de Premios")
                cmConceptpReten.Items.Add("053 Pagos a Empresas Contratistas o Subcontratistas domiciliadas o no en el país, por la ejecución de obras o de la prestación de servicios en base a valuaciones y ordenes de pago")
                cmConceptpReten.Items.Add("057 Pagos a los Arrendadores de los bienes inmuebles a los Arrendadores de los bienes inmuebles situados en el país")
                cmConceptpReten.Items.Add("061 Cánones de Arrendamientos de Bienes Muebles situados en el país")
                cmConceptpReten.Items.Add("065 Pagos de las Empresas Emisoras de Tarjetas de Crédito o Consumo por la Venta de Bienes y servicios, o cualquier otro concepto")
                cmConceptpReten.Items.Add("069 Pagos de las Empresas Emisoras de Tarjetas de Crédito por la venta de gasolina en las Estaciones de Servicios")
                cmConceptpReten.Items.Add("071 Pagos por Gastos de Transporte conformados por Fletes")
                cmConceptpReten.Items.Add("073 Pagos de las Empresas de Seguro, las Sociedades de Corretaje de Seguros y las Empresas de Reaseguros por las Prestaciones de Servicios que le son propios")
                cmConceptpReten.Items.Add("075 Pagos de las Empresas de Seguro a sus Contratistas por la Reparación de Daños sufridos de sus Asegurados")
                cmConceptpReten.Items.Add("077 Pagos de las Empresas de Seguros a Clínicas, Hospitales y/o Centros de Salud por la Atención Medica a sus Asegurados")
                cmConceptpReten.Items.Add("079 Cantidades que se paguen por adquisición de Fondos de Comercio situados en el país")
                cmConceptpReten.Items.Add("083 Pagos por Servicios de Publicidad y Propaganda y la Cesión de la Venta de Espacios para tales fines")

            End If

        Else
            ' Example: Addlist1(2, 1) gives the longest list, 24 items from 001 to 085, and it is
            ' the only table that includes 024, 029 and 040.
            If juri = 1 Then
                cmConceptpReten.Items.Add("005 Honorarios Profesionales No Mercantiles")
                cmConceptpReten.Items.Add("009 Honorarios Profesionales Mancomunados No Mercantiles")
                cmConceptpReten.Items.Add("017 Comisiones pagadas por la venta de bienes inmuebles")
                cmConceptpReten.Items.Add("021 Cualquier otra Comisión distintas a Remuneraciones accesorias de los sueldos, salarios y demás remuneraciones similares")
                cmConceptpReten.Items.Add("023 Intereses de Capitales tomados en préstamo e invertidos en la producción de la renta")
                cmConceptpReten.Items.Add("024 Intereses provenientes de préstamos y otros créditos pagaderos a instituciones financieras constituidas en el exterior y no domiciliadas en el país")
                cmConceptpReten.Items.Add("028 Intereses pagados por las personas jurídicas o comunidades a cualquier otra persona natural, jurídica o comunidad")
                cmConceptpReten.Items.Add("029 Enriquecimientos Netos de las Agencias Internacionales cuando el pagador sea una personas jurídica o comunidad domiciliada en el país")
                cmConceptpReten.Items.Add("031 Enriquecimientos Netos de Gastos de Transporte conformados por fletes pagados a agencias o empresas de transporte internacional constituidas y domiciliadas enel exterior")
                cmConceptpReten.Items.Add("033 Enriquecimientos Netos de Exhibición de Películas, Cine o la Televisión")
                cmConceptpReten.Items.Add("035 Enriquecimientos obtenidos por concepto de regalías y demás participaciones análogas")
                cmConceptpReten.Items.Add("037 Enriquecimientos obtenidos por las Remuneraciones, Honorarios y pagos análogos por Asistencia Técnica")
                cmConceptpReten.Items.Add("039 Enriquecimientos obtenidos por Servicios Tecnológicos utilizados en el país o cedidos a Terceros")
                cmConceptpReten.Items.Add("040 Enriquecimientos Netos derivados de las Primas de Seguros y Reaseguros")
                cmConceptpReten.Items.Add("044 Ganancias Obtenidas por Juegos y Apuestas")
                cmConceptpReten.Items.Add("048 Ganancias Obtenidas por Premios de Loterías y de Hipódromos")
                cmConceptpReten.Items.Add("052 Pagos a Propietarios de Animales de Carrera por concepto de Premios")
                cmConceptpReten.Items.Add("056 Pagos a Empresas Contratistas o Subcontratistas domiciliadas o no en el país, por la ejecución de obras o de la prestación de servicios en base a valuaciones y ordenes de pago")
                cmConceptpReten.Items.Add("060 Pagos a los Arrendadores de los bienes inmuebles a los Arrendadores de los bienes inmuebles situados en el país")
                cmConceptpReten.Items.Add("064 Cánones de Arrendamientos de Bienes Muebles situados en el país")
                cmConceptpReten.Items.Add("068 Pagos de las Empresas Emisoras de Tarjetas de Crédito o Consumo por la Venta de Bienes y servicios, o cualquier otro concepto")
                cmConceptpReten.Items.Add("082 Cantidades que se paguen por adquisición de Fondos de Comercio situados en el país")
                cmConceptpReten.Items.Add("085 Pagos por Servicios de Publicidad y Propaganda y la Cesión de la Venta de Espacios para tales fines")

            Else
                ' Reached for any juri other than 1 when eltipo is not 1; Addlist1(2, 2) gives 22
                ' items from 001 to 080.
                cmConceptpReten.Items.Add("003 Honorarios Profesionales No Mercantiles")
                cmConceptpReten.Items.Add("007 Honorarios Profesionales Mancomunados No Mercantiles")
                cmConceptpReten.Items.Add("011 Honorarios Profesionales pagados a Jinetes,Veterinarios, Preparadores o Entrenadores")
                cmConceptpReten.Items.Add("013 Honorarios Profesionales pagados por Clínicas, Hospitales, Centros de Salud, Bufetes, Escritorios, Oficinas, Colegios Profesionales u otra Institución Profesionales No Mercantiles a Profesionales sin relación de dependencia")
                cmConceptpReten.Items.Add("015 Comisiones pagadas por la venta de bienes inmuebles")
                cmConceptpReten.Items.Add("019 Cualquier otra Comisión distintas a Remuneraciones accesorias de los sueldos, salarios y demás remuneraciones similares")
                cmConceptpReten.Items.Add("022 Intereses de Capitales tomados en préstamo e invertidos en la producción de la renta")
                cmConceptpReten.Items.Add("026 Intereses pagados por las personas jurídicas o comunidades a cualquier otra persona natural, jurídica o comunidad")
                cmConceptpReten.Items.Add("030 Enriquecimientos Netos de Gastos de Transporte conformados por fletes pagados a agencias o empresas de transporte internacional constituidas y domiciliadas en el exterior")
                cmConceptpReten.Items.Add("032 Enriquecimientos Netos de Exhibición de Películas, Cine o la Televisión")
                cmConceptpReten.Items.Add("034 Enriquecimientos obtenidos por concepto de regalías y demás participaciones análogas")
                cmConceptpReten.Items.Add("036 Enriquecimientos obtenidos por las Remuneraciones, Honorarios y pagos análogos por Asistencia Técnica")
                cmConceptpReten.Items.Add("038 Enriquecimientos obtenidos por Servicios Tecnológicos utilizados en el país o cedidos a Terceros")
                cmConceptpReten.Items.Add("042 Ganancias Obtenidas por Juegos y Apuestas")
                cmConceptpReten.Items.Add("046 Ganancias Obtenidas por Premios de Loterías y de Hipódromos")
                cmConceptpReten.Items.Add("050 Pagos a Propietarios de Animales de Carrera por concepto de Premios")
                cmConceptpReten.Items.Add("054 Pagos a Empresas Contratistas o Subcontratistas domiciliadas o no en el país, por la ejecución de obras o de la prestación de servicios en base a valuaciones y ordenes de pago")
                cmConceptpReten.Items.Add("058 Pagos a los Arrendadores de los bienes inmuebles a los Arrendadores de los bienes inmuebles situados en el país")
                cmConceptpReten.Items.Add("062 Cánones de Arrendamientos de Bienes Muebles situados en el país")
                cmConceptpReten.Items.Add("066 Pagos de las Empresas Emisoras de Tarjetas de Crédito o Consumo por la Venta de Bienes y servicios, cualquier otro concepto")
                cmConceptpReten.Items.Add("080 Cantidades que se paguen por adquisición de Fondos de Comercio situados en el país")

            End If

        End If



    End Sub

End Class
