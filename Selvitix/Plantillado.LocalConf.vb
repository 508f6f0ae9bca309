' Sets up a print-template form for one document type. CargarLocalConfDefault puts the layout
' checkboxes, positions and font sizes into a default state for a two-letter type code.
' AbrirLocalConfDoc first applies those defaults, then, if a per-type text file exists, overwrites
' them line by line. The file is read by position, so each line index is tied to one control, and
' several values are clamped or derived before use. Any failure while loading reverts the form to
' the defaults, and clicking tlfind calls PreDoc with True.
Imports System
Imports System.Math
Imports MySql.Data.MySqlClient
Imports System.Windows.Forms

Partial Public Class Plantillado
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the layout controls for a two-letter type code: a branch sets the type-specific
    ''' states, then a common block sets everything else. A code that matches no branch gets only
    ''' the common block, with Chkserie and chkmedios disabled. Only chk1, chk5 and chk6 are
    ''' re-enabled at the start of each call, so controls disabled by the PR or OC branches stay
    ''' disabled on this form for later calls.
    ''' </summary>
    Public Sub CargarLocalConfDefault(ch As String)
        ' Any exception, such as a value outside a NumericUpDown's range, is swallowed, and every
        ' default after the failing line is left unapplied.
        Try
            ' These start disabled so that only the LE branch turns them on.
            Chkserie.Enabled = False
            chkmedios.Enabled = False
            chk5.Enabled = True
            chk6.Enabled = True
            chk1.Enabled = True
            ' LE is the only branch that enables serie and medios, and it clears the prefix. It
            ' disables chk1, chk5 and chk6, although the common block below still checks them.
            If ch = "LE" Then
                Chkserie.Enabled = True
                Chkserie.CheckState = CheckState.Unchecked
                chkmedios.Enabled = True
                chkmedios.CheckState = CheckState.Unchecked
                chktitulo.CheckState = CheckState.Unchecked
                chkvended.CheckState = CheckState.Checked
                chkcajasbul.CheckState = CheckState.Checked
                chktransporte.CheckState = CheckState.Checked
                chklotes.CheckState = CheckState.Unchecked
                chkprefijo.CheckState = CheckState.Unchecked
                txtprefijo.Text = ""
                chk5.Enabled = False
                chk6.Enabled = False
                chk1.Enabled = False

            ElseIf ch = "OE" Then

                Chkserie.Enabled = False
                chkmedios.Enabled = False
                chktitulo.CheckState = CheckState.Unchecked
                chkvended.CheckState = CheckState.Checked
                chkcajasbul.CheckState = CheckState.Checked
                chktransporte.CheckState = CheckState.Checked

            ElseIf ch = "PR" Then

                ' PR disables the seller, boxes and transport options after leaving them
                ' unchecked, so the user can't switch them back on.
                Chkserie.Enabled = False
                chkmedios.Enabled = False
                chkvended.Enabled = False
                chkcajasbul.Enabled = False
                chktransporte.Enabled = False
                chktitulo.CheckState = CheckState.Checked
                chkvended.CheckState = CheckState.Unchecked
                chkcajasbul.CheckState = CheckState.Unchecked
                chktransporte.CheckState = CheckState.Unchecked
                chktipouni.CheckState = CheckState.Unchecked
                chklotes.CheckState = CheckState.Unchecked
                ChkCodeBarDoc.Enabled = False

            ElseIf ch = "PE" Then

                Chkserie.Enabled = False
                chkmedios.Enabled = False
                chktitulo.CheckState = CheckState.Checked

            ElseIf ch = "GD" Then

                Chkserie.Enabled = False
                chkmedios.Enabled = False
                chktitulo.CheckState = CheckState.Unchecked
                chkvended.CheckState = CheckState.Checked
                chkcajasbul.CheckState = CheckState.Checked
                chktransporte.CheckState = CheckState.Checked

            ElseIf ch = "GT" Then

                Chkserie.Enabled = False
                chkmedios.Enabled = False
                chktitulo.CheckState = CheckState.Unchecked
                chkvended.CheckState = CheckState.Checked
                chkcajasbul.CheckState = CheckState.Checked
                chktransporte.CheckState = CheckState.Checked

            ElseIf ch = "OS" Then

                Chkserie.Enabled = False
                chkmedios.Enabled = False
                chktitulo.CheckState = CheckState.Checked

            ElseIf ch = "OC" Then

                Chkserie.Enabled = False
                chkmedios.Enabled = False
                chktitulo.CheckState = CheckState.Checked

                ' OC disables the prefix, transport, lots and barcode options and relabels chk4
                ' and chk9. No other branch restores these captions.
                Chkserie.Enabled = False
                chkprefijo.Enabled = False

                txtprefijo.Enabled = False
                chktransporte.Enabled = False
                chklotes.Enabled = False
                ChkCodeBarDoc.Enabled = False
                ChkNroPedidoIMpreso.Enabled = False

                chk8.Enabled = False
                chkx5.Enabled = False
                chkx6.Enabled = False
                chk4.Text = "Present"
                chk9.Text = "Tipo"

            End If
            ' The common block runs after every branch and overrides any branch value it touches;
            ' for example, ChkCodeBarDoc ends up unchecked for all codes.
            chktotal.CheckState = CheckState.Unchecked
            chkmaxitems.CheckState = CheckState.Unchecked
            chkblack.CheckState = CheckState.Checked
            chkmostrartotales.CheckState = CheckState.Checked
            chkdatacambio.CheckState = CheckState.Unchecked
            chkinotra.CheckState = CheckState.Unchecked
            ChkCodeBarDoc.CheckState = CheckState.Unchecked
            '8
            tf1.Value = 8
            tf2.Value = 8
            tf3.Value = 8
            t1.Value = 2
            t2.Value = 1
            t3.Value = 10
            t4.Value = 0
            e1.Value = 50
            e2.Value = 700
            e3.Value = 50
            epdestot.Value = 350
            epstotalgen.Value = 600
            chk1.CheckState = CheckState.Checked
            chk2.CheckState = CheckState.Unchecked
            chk3.CheckState = CheckState.Checked
            chk4.CheckState = CheckState.Unchecked
            chk5.CheckState = CheckState.Checked
            chk6.CheckState = CheckState.Checked
            chk7.CheckState = CheckState.Checked
            chk8.CheckState = CheckState.Unchecked
            chkx5.CheckState = CheckState.Unchecked
            chkx6.CheckState = CheckState.Unchecked
            nu1logo.Value = 100
            nu2logo.Value = 100
            ' The integer 0 is converted to the text "0". AbrirLocalConfDoc later keeps this value
            ' between 0 and 4.
            lblcomnderio.Text = 0
            c1.Value = 100
            c2.Value = 110
            c3.Value = 180
            c4.Value = 400
            c5.Value = 500
            cx5.Value = 550
            cx6.Value = 600
            c6.Value = 650
            c7.Value = 700
            c8.Value = 750
            nc3.Value = 70
            nc4.Value = 30
            chkmostrartotales.CheckState = CheckState.Checked
            e1v.Value = e1.Value
            e2v.Value = e1.Value
            e3v.Value = e1.Value
            e4v.Value = e2.Value
            e5v.Value = e2.Value
            chkCliente.CheckState = CheckState.Checked
            chkRif.CheckState = CheckState.Checked
            ChkDirección.CheckState = CheckState.Checked
            ChkTelefono.CheckState = CheckState.Checked
            chkFecha.CheckState = CheckState.Checked
            ChkCondición.CheckState = CheckState.Checked
            chkNroPedido.CheckState = CheckState.Checked

            ' These copy the same way: epdestot1 and epdestot2 get 350, and epstotalgen1 and
            ' epstotalgen2 get 600.
            epdestot1.Value = epdestot.Value
            epdestot2.Value = epdestot.Value
            epstotalgen1.Value = epstotalgen.Value
            epstotalgen2.Value = epstotalgen.Value

            chkshowsubtot.CheckState = CheckState.Checked
            chkshowtaxes.CheckState = CheckState.Checked
            chkshowtotPay.CheckState = CheckState.Checked

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only when the file exists and every line has been applied. If the file is
    ''' missing, it returns the Boolean default False and the form keeps the type defaults. Any
    ''' error also gives False.
    ''' </summary>
    Private Function AbrirLocalConfDoc(ByVal PRintDonde As String) As Boolean
        ' The code is upper-cased only for the file name; for example, "le01" reads
        ' "...Servicios\LE01.dll".
        Dim archivo As String = RutaMain.ToString + EmpFolder + "Servicios\" + PRintDonde.ToUpper + ".dll"
        ' The array has 93 slots (indices 0 to 92), of which 0 to 82 are used. A file with more
        ' lines throws at texto(n), and the catch handles it.
        Dim texto() As String = New String(92) {}
        Dim n As Integer = 0
        Try

            ' Defaults go first so that controls the file never sets, and the per-type Enabled
            ' states, are correct; "OC12" selects the OC branch.
            CargarLocalConfDefault(Strings.Left(PRintDonde, 2))

            If My.Computer.FileSystem.FileExists(archivo) Then
                ' The file number is fixed at 1. The catch also closes it, so a failed read does
                ' not leave it open.
                FileOpen(1, archivo, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
                Do While Not EOF(1)
                    ' The first character of each line is dropped, and the value starts at the
                    ' second character.
                    texto(n) = Mid(LineInput(1), 2)
                    n += 1
                Loop
                FileClose(1)

                ' Strings convert implicitly to CheckState or Decimal. A non-numeric entry, or one
                ' outside a control's range, throws and sends control to the catch.
                Chkserie.CheckState = texto(0)
                nudocnumber.Value = Val(texto(1))
                chkmedios.CheckState = texto(2)
                chktotal.CheckState = texto(3)
                chktitulo.CheckState = texto(4)

                chkmaxitems.CheckState = texto(5)
                chkvended.CheckState = texto(6)
                chkcajasbul.CheckState = texto(7)
                chktransporte.CheckState = texto(8)
                chkblack.CheckState = texto(9)

                ' Some indices are checked before use: index 10 above 4 becomes 0, and indices 11
                ' and 12 above 1 become 0.
                If Val(texto(10)) > 4 Then texto(10) = 0
                lblcomnderio.Text = Val(texto(10))

                If Val(texto(11)) > 1 Then texto(11) = 0
                chklotes.CheckState = texto(11)

                If Val(texto(12)) > 1 Then texto(12) = 0
                chkprefijo.CheckState = texto(12)
                txtprefijo.Text = texto(13)

                chkx5.CheckState = texto(14)
                chkx6.CheckState = texto(15)
                cx5.Value = texto(16)
                cx6.Value = texto(17)

                ChkCodeBarDoc.CheckState = texto(18)

                t1.Value = texto(19)
                t2.Value = texto(20)
                chkTituloItems.CheckState = Val(texto(21))
                t3.Value = texto(22)
                t4.Value = texto(23)
                e1.Value = texto(24)
                e2.Value = texto(25)
                e3.Value = texto(26)
                epstotalgen.Value = texto(27)
                chk1.CheckState = texto(28)
                chk2.CheckState = texto(29)
                chk3.CheckState = texto(30)
                chk4.CheckState = texto(31)
                chk5.CheckState = texto(32)
                chk6.CheckState = texto(33)
                chk7.CheckState = texto(34)
                c1.Value = texto(35)
                c2.Value = texto(36)
                c3.Value = texto(37)
                c4.Value = texto(38)
                c5.Value = texto(39)

                c6.Value = texto(40)
                c7.Value = texto(41)
                ' Logo sizes outside 10 to 800 are reset to 100; for example, "5" becomes 100.
                If Val(texto(42)) > 800 Or Val(texto(42)) < 10 Then texto(42) = 100
                If Val(texto(43)) > 800 Or Val(texto(43)) < 10 Then texto(43) = 100
                nu1logo.Value = Val(texto(42))
                nu2logo.Value = Val(texto(43))
                nc3.Value = texto(44)
                nc4.Value = texto(45)

                ' The include-logo flag is forced to 1 when it is not 0 or 1.
                If Val(texto(46)) > 1 Or Val(texto(46)) < 0 Then texto(46) = 1
                chkIncluirLogo.CheckState = Val(texto(46))
                chk9.CheckState = Val(texto(47))
                c9.Value = Val(texto(48))
                ' Font sizes at indices 49 and 50 fall back to 8 when they are not numeric.
                If Not IsNumeric(texto(49)) Then texto(49) = 8
                If Not IsNumeric(texto(50)) Then texto(50) = 8
                tf1.Value = texto(49)
                tf2.Value = texto(50)

                If Val(texto(51)) > 1 Then texto(51) = 0
                chktipouni.CheckState = Val(texto(51))
                If Val(texto(52)) > 1 Then texto(52) = 0
                ' c8 is kept at 500 or more; for example, "450" becomes 600.
                If Val(texto(53)) < 500 Then texto(53) = 600
                If Val(texto(54)) > 5 Then texto(54) = 4
                chk8.CheckState = Val(texto(52))
                c8.Value = Val(texto(53))

                ' The third font size must be numeric and between 4 and 20, otherwise it becomes
                ' 8.
                If Not IsNumeric(texto(55)) Then texto(55) = 8
                If Val(texto(55)) < 4 Or Val(texto(55)) > 20 Then texto(55) = 8

                tf3.Value = texto(55)

                ' epdestot is derived from the grand-total position at index 27. With texto(27) =
                ' "600", an entry of "700" (beyond 600) or "12" (below 13) both become 350.
                If Not IsNumeric(texto(56)) Then texto(56) = Val(texto(27)) - 250
                If Val(texto(56)) < 13 Or Val(texto(56)) > Val(texto(27)) Then texto(56) = Val(texto(27)) - 250
                epdestot.Value = Val(texto(56))

                ' The show-totals flag becomes 1 when it is not numeric or is above 1. Index 58
                ' also falls back to 1, while 59-61 and 63 fall back to 0.
                If Not IsNumeric(texto(57)) Then texto(57) = 1
                If Val(texto(57)) > 1 Then texto(57) = 1
                chkmostrartotales.CheckState = Val(texto(57))

                If Val(texto(58)) > 1 Then texto(58) = 1
                chkdatacambio.CheckState = Val(texto(58))
                If Val(texto(59)) > 1 Then texto(59) = 0
                chkelaborado.CheckState = Val(texto(59))
                If Val(texto(60)) > 1 Then texto(60) = 0
                chkrecuadros.CheckState = Val(texto(60))
                If Val(texto(61)) > 1 Then texto(61) = 0
                chkinotra.CheckState = Val(texto(61))

                ' NafterTotal is applied without a range check.
                NafterTotal.Value = Val(texto(62))
                If Val(texto(63)) > 1 Then texto(63) = 0
                ChkNroPedidoIMpreso.CheckState = Val(texto(63))


                If Val(texto(70)) > 1 Or Val(texto(64)) < 10 Then
                    texto(64) = Val(texto(24))
                    texto(65) = Val(texto(24))
                    texto(66) = Val(texto(24))
                    texto(67) = Val(texto(25))
                    texto(68) = Val(texto(25))
                    texto(69) = 1
                    texto(70) = 1
                    texto(71) = 1
                    texto(72) = 1
                    texto(73) = 1
                    texto(74) = 1
                    texto(75) = 1
                    texto(76) = Val(texto(56))
                    texto(77) = Val(texto(56))
                    texto(78) = Val(texto(27))
                    texto(79) = Val(texto(27))
                    texto(80) = 1
                    texto(81) = 1
                    texto(82) = 1

                End If
                ' These are applied the same way whether the values came from the file or from the
                ' rebuild above.
                e1v.Value = Val(texto(64))
                e2v.Value = Val(texto(65))
                e3v.Value = Val(texto(66))
                e4v.Value = Val(texto(67))
                e5v.Value = Val(texto(68))
                chkCliente.CheckState = Val(texto(69))
                chkRif.CheckState = Val(texto(70))
                ChkDirección.CheckState = Val(texto(71))
                ChkTelefono.CheckState = Val(texto(72))
                chkFecha.CheckState = Val(texto(73))
                ChkCondición.CheckState = Val(texto(74))
                chkNroPedido.CheckState = Val(texto(75))


                epdestot1.Value = Val(texto(76))
                epdestot2.Value = Val(texto(77))
                epstotalgen1.Value = Val(texto(78))
                epstotalgen2.Value = Val(texto(79))
                chkshowsubtot.CheckState = Val(texto(80))
                chkshowtaxes.CheckState = Val(texto(81))
                chkshowtotPay.CheckState = Val(texto(82))

                ' This is reached only after every assignment has succeeded.
                AbrirLocalConfDoc = True

            End If


        Catch ex As Exception
            ' The catch closes the file and reloads the defaults, so no half-loaded mix of saved
            ' and default values remains.
            FileClose(1)
            CargarLocalConfDefault(Strings.Left(PRintDonde, 2))
            AbrirLocalConfDoc = False
        End Try


    End Function


    ''' <summary>
    ''' Clicking tlfind calls PreDoc with True.
    ''' </summary>
    Private Sub Tlfind_Click(sender As Object, e As EventArgs) Handles tlfind.Click
        PreDoc(True)
    End Sub

End Class
