' Part of the setup form that fills its controls from a per-station text configuration file and
' checks the chosen billing settings. Local_Conf reads the file line by line into a positional
' array and copies each entry, normalised, into a fixed control, so each line's position in the
' file decides which control it feeds. ControloHibridFCTError compares the primary and alternate
' billing combos that Local_Conf fills from entries 16 and 69. ConServerDat depends on the
' Chkdesglosa state that Local_Conf sets from entry 37. The two currency helpers convert between
' the combo text and its stored number.
Imports System.Data.Odbc
Imports System.Data.OleDb

Partial Public Class Setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when the primary and alternate billing methods conflict, after warning the
    ''' user. Returns False when there is no conflict: either combo is blank, or the pair is one
    ''' "Impresora Fiscal" with one "Factura Digital " or one "Forma Libre..." method.
    ''' </summary>
    Private Function ControloHibridFCTError() As Boolean
        Dim ACr As Boolean = True

        ' Only the first 16 characters are compared, so variants that share that prefix count as
        ' the same method.
        Dim BA1 As String = Strings.Left(cmfacturaaqui.Text, 16)
        Dim BA2 As String = Strings.Left(cmfacturaaquiAlterna.Text, 16)

        If BA1 = "" Or BA2 = "" Then
            Return False
        End If

        Dim cF1 As Byte = 0
        Dim cF2 As Byte = 0
        Dim cF3 As Byte = 0

        If BA1 = BA2 Then
            MsgBox("¡El metodo de facturación principal está con conflicto con el secundario, No pueden ser iguales!", MsgBoxStyle.Exclamation, "Error de configuración de metodos")
            Return ACr
        End If

        If BA1 = "Impresora Fiscal" Then cF1 = cF1 + 1
        If BA2 = "Impresora Fiscal" Then cF1 = cF1 + 1
        ' The trailing space is part of the 16-character prefix, so a text that is exactly
        ' "Factura Digital" with nothing after it is not counted.
        If BA1 = "Factura Digital " Then cF3 = cF3 + 1
        If BA2 = "Factura Digital " Then cF3 = cF3 + 1
        If Strings.Left(BA1, 11) = "Forma Libre" Then cF2 = cF2 + 1
        If Strings.Left(BA2, 11) = "Forma Libre" Then cF2 = cF2 + 1

        ' A count of 1 means exactly one of the two combos holds that method. Two fiscal printers
        ' give cF1 = 2, which fails both checks and ends in the error below.
        If cF3 = 1 And cF1 = 1 Then
            Return False ' autorizado porque es Hibrida
        End If


        If cF2 = 1 And cF1 = 1 Then
            Return False ' autorizado porque es Hibrida
        End If

        MsgBox("¡El metodo de facturación principal está con conflicto con el metodo secundario!", MsgBoxStyle.Exclamation, "Error de configuración de metodos")

        Return ACr
    End Function

    ''' <summary>
    ''' Maps the currency combo text to its stored code: "Moneda A" gives 1, "Moneda B" gives 2, and
    ''' any other text gives 0. DevPromoMonedalStr reverses this, turning 0 into "Moneda Principal".
    ''' </summary>
    Function DevPromoMonedalINT(ByVal nloc As String) As Integer
        Dim Dev As Integer = 0
        If nloc = "Moneda A" Then
            Dev = 1
        ElseIf nloc = "Moneda B" Then
            Dev = 2
        Else
            Dev = 0
        End If
        Return Dev

    End Function

    Function DevPromoMonedalStr(ByVal nloc As Integer) As String
        Dim Dec As String = "Moneda Principal"
        If nloc = 1 Then
            Dec = "Moneda A"
        ElseIf nloc = 2 Then
            Dec = "Moneda B"
        End If
        Return Dec
    End Function
    Private Function ConServerDat() As Boolean
        ' Exit Function leaves the default result, so the function returns False while the option
        ' is unchecked.
        If Chkdesglosa.CheckState = CheckState.Unchecked Then Exit Function
        Dim CONNT As New TicketCasMy
        If CONNT.PNDBAccess_CheckConnected = True Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub Local_Conf()

        Dim LArch As String
        Dim b(0 To 90) As String
        ' The file name is built from the install root, the company folder and the station
        ' identity, so each station reads its own file.
        LArch = RutaMain.ToString & EmpFolder & "Data\" & yosoy & "_con.ini"
        ' When the file is absent, the controls keep their current values.
        If My.Computer.FileSystem.FileExists(LArch) = False Then Exit Sub

        Dim nFiled As Short
        Dim i As Integer
        nFiled = FreeFile()

        Try
            FileOpen(nFiled, LArch, OpenMode.Input)
            Do While Not EOF(nFiled)
                ' Mid(..., 2) drops the first character of every line, and b has slots for 91
                ' lines (indices 0 to 90).
                b(i) = Mid(LineInput(nFiled), 2)
                i = i + 1
            Loop

            ' The CheckState and numeric control assignments convert the text implicitly. A value
            ' that cannot be converted throws, skips every later entry, and leaves the earlier
            ' controls already set.
            chkstartday.CheckState = b(0)
            chkfacturaraqui.CheckState = b(1)
            chkYesF4.CheckState = b(2)
            ' A one-character IP entry such as a placeholder "0" is shown as blank.
            If Len(b(3)) = 1 Then b(3) = ""
            TxtfiscalIP.Text = b(3)

            ChkSelEmpresaStart.CheckState = Val(b(4))
            Chkeste2.CheckState = b(5)
            Chkeste3.CheckState = b(6)
            cmbgavetamodelo.Text = b(7)
            txtpuertogaveta.Text = b(8)
            ' Numeric codes are turned into their display labels: "0" becomes "No Definida" and
            ' "1" becomes "Genérica".
            If cmbgavetamodelo.Text = "0" Then cmbgavetamodelo.Text = "No Definida"
            If cmbgavetamodelo.Text = "1" Then cmbgavetamodelo.Text = "Genérica"
            cmbdisplay.Text = b(9)
            txtpuertodisplay.Text = b(10)
            If cmbdisplay.Text = "0" Then cmbdisplay.Text = "No Definido"
            If cmbdisplay.Text = "1" Then cmbdisplay.Text = "LCD 20x20"
            Txtpuertoprinter.Text = b(11)
            nucopiremote.Value = Val(b(12))
            cmbbalanzadigital.Text = b(13)
            txtpuertobalanza.Text = b(14)
            If b(15) = "0" Then b(15) = ""
            TxtSerieNumberA.Text = b(15)

            cmfacturaaqui.Text = b(16)
            txtimpresorafact.Text = b(17)
            CmbpresuModelo.Text = b(18)
            txtImpresoraRemota.Text = b(19)
            cmborden.Text = b(20)
            txtimpresoraorden.Text = b(21)
            cmbpedido.Text = b(22)
            txtimpresorapedi.Text = b(23)
            chkexigectrl.CheckState = b(24)
            Chkcbhojaser.CheckState = b(25)
            nucopiafact.Value = b(26)
            nuordene.Value = b(27)
            chkotros.CheckState = b(28)
            cmbremotafact.Text = b(29)
            Chkpesoint.CheckState = b(30)
            cdesde.Value = b(31)
            ndesde.Value = b(32)
            impresorapres2.Text = b(33)
            cHasta.Value = b(34)
            nhasta.Value = b(35)
            ' Only these two texts are accepted. Anything else is replaced by a default that
            ' depends on Pfiscal.
            If b(36) = "Usar Impresora Fiscal" Or b(36) = "Selección de Impresoras Instaladas" Then
                cmbrecip.Text = b(36)
            Else
                If Pfiscal = True Then
                    cmbrecip.Text = "Usar Impresora Fiscal"
                Else
                    cmbrecip.Text = "Selección de Impresoras Instaladas"
                End If
            End If

            ' Any value other than 1 turns off the ticket-server option and clears its connection
            ' entry, so the parsing below is skipped.
            If Val(b(37)) = 1 Then
            Else
                b(37) = 0
                b(38) = ""
            End If

            Chkdesglosa.CheckState = Val(b(37))
            LbldataserverTicket.Text = "Sin Conexión"
            If b(38) <> "" And Chkdesglosa.CheckState = 1 Then
                Dim ConsPasa As String()
                ConsPasa = Split(b(38), "|")
                ' At least four "|" parts are needed. For example, "srv|db|pw|x" gives UBound 3
                ' and fills the labels, while "srv|db|pw" gives UBound 2 and the status stays "Sin
                ' Conexión". The "En Linea" status is set from parsing alone, not from a
                ' connection test.
                If UBound(ConsPasa) > 2 Then
                    LblTserver.Text = ConsPasa(0)
                    LBlTdatabase.Text = ConsPasa(1)
                    LblTpassRut.Text = ConsPasa(2)
                    LbldataserverTicket.Text = "En Linea"
                End If
            End If


            chkyesf2.CheckState = Val(b(39))

            ' The hour value is clamped to 1 to 24. For example, "30" becomes 24, and "0" or text
            ' becomes 1.
            If Val(b(40)) > 24 Then b(40) = 24
            If Val(b(40)) <= 0 Then b(40) = 1

            mtime1.Value = Val(b(40))

            ' Values above 1 fall back to 0, so this check box gets only 0 or 1 from these values.
            ' The same rule applies to entries 42 to 47 and 52.
            If Val(b(41)) > 1 Then b(41) = 0
            chkMakeBackup.CheckState = Val(b(41))

            If Val(b(42)) > 1 Then b(42) = 0
            ChkRecomendarBackup.CheckState = Val(b(42))


            If Val(b(43)) > 1 Then b(43) = 0
            chkvacio3.CheckState = Val(b(43))
            If Val(b(44)) > 1 Then b(44) = 0
            chkpreciof7.CheckState = Val(b(44))
            If Val(b(45)) > 1 Then b(45) = 0
            chknomasclave.CheckState = Val(b(45))
            If Val(b(46)) > 1 Then b(46) = 0
            chkstarptoprinter.CheckState = Val(b(46))
            If Val(b(47)) > 1 Then b(47) = 0
            chkmnotifica.CheckState = Val(b(47))
            cmbtiporecibos.Text = b(48)

            cmbguiadespacho.Text = b(49)
            txtimpresoraguia.Text = b(50)
            nuguia.Value = Val(b(51))

            If Val(b(52)) > 1 Then b(52) = 0
            chkactivarqr.CheckState = Val(b(52))


            ' The four range bounds are raised to at least 1 before they reach the numeric
            ' controls.
            If Val(b(53)) < 1 Then b(53) = 1
            If Val(b(54)) < 1 Then b(54) = 1
            If Val(b(55)) < 1 Then b(55) = 1
            If Val(b(56)) < 1 Then b(56) = 1
            cdesde1.Value = Val(b(53))
            ndesde1.Value = Val(b(54))
            chasta1.Value = Val(b(55))
            nhasta1.Value = Val(b(56))

            If b(57) = "0" Then b(57) = ""

            If b(58) = "0" Then b(58) = ""

            cmbguiatraslado.Text = b(57)
            txtimpresoratraslado.Text = b(58)
            ' PlaINTextVPSTR converts the stored value into the combo text.
            CmbPlantextVP.Text = PlaINTextVPSTR(b(59))
            CmbLectorHuellas.Text = b(60)
            CmbOrdenesServicio.Text = b(61)
            TxtPrinterOrdenservicio.Text = b(62)
            nutraslado.Value = Val(b(63))
            NuAutodesgloseB.Value = Val(b(64))
            ChkLecturaBPesoDesglose.CheckState = Val(b(65))
            NuAutoBalanzaC.Value = Val(b(66))
            ChkLecturaCPeso.CheckState = Val(b(67))
            ChkBiometricoNo.CheckState = Val(b(68))


            cmfacturaaquiAlterna.Text = b(69)
            txtimpresorafactAlterna.Text = b(70)
            nucopiafactAlterna.Value = Val(b(71))
            TxtpuertoprinterAlterna.Text = b(72)
            TxtfiscalIPAlterna.Text = b(73)

            ' Any value not starting with "Estand" becomes "Estandar". A value starting with
            ' "Ticket" already fails the first test, so the combo only receives a text that starts
            ' with "Estand".
            If Strings.Left(b(74), 6) <> "Estand" Or Strings.Left(b(74), 6) = "Ticket" Then b(74) = "Estandar"
            CmbOrdenCompra.Text = b(74)

            If b(75) = "0" Then b(75) = ""
            lblRutaPlu.Text = b(75)

            ' A "0" entry is shown as the default line terminator choice.
            If b(76) = "0" Then b(76) = "Default (CrLF)"
            cmbCharacLineBal.Text = b(76)

            cmbEquipoDefault.Text = b(77)

            TxtSerieNumberB.Text = b(78)

            FileClose(nFiled)
        Catch ex As Exception
            ' The file handle is closed before the message is shown, so a partial load does not
            ' leave the file open.
            FileClose(nFiled)
            MsgBox("¡No se pudo cargar toda la configuración! " & ex.Message, MsgBoxStyle.Exclamation, "Error de configuración")
            Exit Sub
        End Try


    End Sub

End Class
