' Moves salary-profile settings from an older data file into the emprofile table and the form's
' controls, then loads the current settings file into the form. CONF_Perfil_Open runs the steps in
' order. If the older file exists, it calls CONF_Perfil_OpenOlder, which empties emprofile,
' recreates up to ten base-salary profiles, and uses GetlastIDProfilesueldos to relabel the
' employees who carried each old name. Both readers parse line-based files by dropping the first
' character of each line and reading values by fixed line position. AlumbraPerfil then normalizes
' the eight calculation-mode combos, and Calsuma derives the day, week-hour and hour figures from
' a base salary.
Imports MySql.Data.Common
Imports MySql.Data.MySqlClient

Partial Public Class Empleados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the whole file was read and every step ran without an exception. A
    ''' False result can still leave emprofile already emptied or partly rebuilt, because the
    ''' database work happens before the controls are filled.
    ''' </summary>
    Private Function CONF_Perfil_OpenOlder() As Boolean
        Dim truta As String = RutaMain.ToString & EmpFolder & "Data\perfilE_01_.dat"
        Dim Lee As String
        ' Holds 111 lines. A longer file makes items(i) throw, which is caught and returns False.
        ' Lines that are missing stay Nothing, so their IsNumeric checks fail and those slots are
        ' skipped.
        Dim items(0 To 110) As String
        Dim nfile As Short = FreeFile()
        Dim i As Integer
        Try
            FileOpen(nfile, truta, OpenMode.Input)
            Do Until EOF(nfile)
                ' Mid from position 2 drops each line's first character, so a line "#1500" is
                ' stored as "1500". An empty line becomes an empty string.
                Lee = Mid(LineInput(nfile), 2)
                items(i) = Lee
                i += 1
            Loop

            ' Each SueldoBase array holds four fields. Index 0 is the amount, 1 and 2 are
            ' integer-like values passed through Val, and 3 is the signed value given to
            ' CreatePerfilSueldo.
            Dim SueldoBase1(0 To 3) As String
            Dim SueldoBase2(0 To 3) As String
            Dim SueldoBase3(0 To 3) As String
            Dim SueldoBase4(0 To 3) As String
            Dim SueldoBase5(0 To 3) As String
            Dim SueldoBase6(0 To 3) As String
            Dim SueldoBase7(0 To 3) As String
            Dim SueldoBase8(0 To 3) As String
            Dim SueldoBase9(0 To 3) As String
            Dim SueldoBase10(0 To 3) As String
            SueldoBase1(0) = items(0)
            SueldoBase1(1) = items(6)
            SueldoBase1(2) = items(9)
            SueldoBase1(3) = items(12)

            SueldoBase2(0) = items(1)
            SueldoBase2(1) = items(7)
            SueldoBase2(2) = items(10)
            SueldoBase2(3) = items(13)
            SueldoBase3(0) = items(2)
            SueldoBase3(1) = items(8)
            SueldoBase3(2) = items(11)
            SueldoBase3(3) = items(14)


            ' Profiles 4–6 repeat the same layout 51 lines further on: amounts on 51–53, then
            ' 57–59, 60–62 and 63–65.
            SueldoBase4(0) = items(51)
            SueldoBase4(1) = items(57)
            SueldoBase4(2) = items(60)
            SueldoBase4(3) = items(63)

            SueldoBase5(0) = items(52)
            SueldoBase5(1) = items(58)
            SueldoBase5(2) = items(61)
            SueldoBase5(3) = items(64)
            SueldoBase6(0) = items(53)
            SueldoBase6(1) = items(59)
            SueldoBase6(2) = items(62)
            SueldoBase6(3) = items(65)

            ' Profiles 7–10 use four-line runs: amounts on 77–80, then 85–88, 89–92 and 93–96.
            SueldoBase7(0) = items(77)
            SueldoBase7(1) = items(85)
            SueldoBase7(2) = items(89)
            SueldoBase7(3) = items(93)

            SueldoBase8(0) = items(78)
            SueldoBase8(1) = items(86)
            SueldoBase8(2) = items(90)
            SueldoBase8(3) = items(94)
            SueldoBase9(0) = items(79)
            SueldoBase9(1) = items(87)
            SueldoBase9(2) = items(91)
            SueldoBase9(3) = items(95)

            SueldoBase10(0) = items(80)
            SueldoBase10(1) = items(88)
            SueldoBase10(2) = items(92)
            SueldoBase10(3) = items(96)

            Dim jjx As Integer = 0

            ' The whole table is cleared before any insert. This keeps the new rows as the highest
            ' emprid values, which GetlastIDProfilesueldos relies on right after each insert.
            Dim sqlx1 As String = "DELETE FROM emprofile;"
            Dim pki As Boolean = CrearVarios(sqlx1, 1)
            If pki = True Then jjx += 1

            ' Reused by all ten slots. Only its value from the current slot matters, because each
            ' block checks it right after assigning it.
            Dim iSueldo1 As Boolean
            'sueldoBase1
            If IsNumeric(SueldoBase1(0)) = True Then


                ' CDbl runs only after IsNumeric passes, so it cannot fail here. An amount of zero
                ' or a negative amount leaves that profile uncreated and its employees unrenamed.
                If CDbl(SueldoBase1(0)) > 0 Then
                    Dim pSignoidSueldo1 As Double = 0.0#
                    ' The fourth field falls back to 0 when it is blank or non-numeric. The second
                    ' and third fields go through Val instead, so "12abc" gives 12 and "abc" gives
                    ' 0.
                    If IsNumeric(SueldoBase1(3)) = True Then pSignoidSueldo1 = CDbl(SueldoBase1(3))

                    iSueldo1 = CreatePerfilSueldo("Sueldo Base 1", SueldoBase1(0), Val(SueldoBase1(1)), Val(SueldoBase1(2)), pSignoidSueldo1, 0, 0, 0)

                    If iSueldo1 Then
                        ' Takes the id of the row just inserted by reading MAX(emprid). This
                        ' depends on no other insert happening in between. It returns 0 if the
                        ' connection or query fails.
                        Dim idSueldo As Integer = GetlastIDProfilesueldos()
                        ' For example, an inserted id of 7 gives "7-Sueldo Base".
                        Dim nomSueldo As String = idSueldo & "-Sueldo Base"


                        ' Employees whose salary text was the old slot name now point at the
                        ' id-based name. The new value never matches another slot's "Sueldo Base
                        ' N", so later slots cannot rename the same employees twice. The equality
                        ' test also keeps "Sueldo Base 1" from matching "Sueldo Base 10".
                        Dim sql2 As String = "UPDATE employes SET emsueldotxt='" & nomSueldo & "' where emsueldotxt='Sueldo Base 1';"
                        Dim pk As Boolean = CrearVarios(sql2, 0)


                    End If

                End If
            End If
            'sueldoBase2
            If IsNumeric(SueldoBase2(0)) = True Then


                If CDbl(SueldoBase2(0)) > 0 Then




                    Dim pSignoidSueldo1 As Double = 0.0#
                    If IsNumeric(SueldoBase2(3)) = True Then pSignoidSueldo1 = CDbl(SueldoBase2(3))

                    iSueldo1 = CreatePerfilSueldo("Sueldo Base 2", SueldoBase2(0), Val(SueldoBase2(1)), Val(SueldoBase2(2)), pSignoidSueldo1, 0, 0, 0)

                    If iSueldo1 Then
                        Dim idSueldo As Integer = GetlastIDProfilesueldos()
                        Dim nomSueldo As String = idSueldo & "-Sueldo Base"


                        Dim sql2 As String = "UPDATE employes SET emsueldotxt='" & nomSueldo & "' where emsueldotxt='Sueldo Base 2';"
                        Dim pk As Boolean = CrearVarios(sql2, 0)


                    End If

                End If
            End If

            'sueldoBase3
            If IsNumeric(SueldoBase3(0)) = True Then


                If CDbl(SueldoBase3(0)) > 0 Then

                    Dim pSignoidSueldo1 As Double = 0.0#
                    If IsNumeric(SueldoBase3(3)) = True Then pSignoidSueldo1 = CDbl(SueldoBase3(3))

                    iSueldo1 = CreatePerfilSueldo("Sueldo Base 3", SueldoBase3(0), Val(SueldoBase3(1)), Val(SueldoBase3(2)), pSignoidSueldo1, 0, 0, 0)

                    If iSueldo1 Then
                        Dim idSueldo As Integer = GetlastIDProfilesueldos()
                        Dim nomSueldo As String = idSueldo & "-Sueldo Base"


                        Dim sql2 As String = "UPDATE employes SET emsueldotxt='" & nomSueldo & "' where emsueldotxt='Sueldo Base 3';"
                        Dim pk As Boolean = CrearVarios(sql2, 0)


                    End If

                End If
            End If

            'sueldoBase4
            If IsNumeric(SueldoBase4(0)) = True Then


                If CDbl(SueldoBase4(0)) > 0 Then

                    Dim pSignoidSueldo1 As Double = 0.0#
                    If IsNumeric(SueldoBase4(3)) = True Then pSignoidSueldo1 = CDbl(SueldoBase4(3))

                    iSueldo1 = CreatePerfilSueldo("Sueldo Base 4", SueldoBase4(0), Val(SueldoBase4(1)), Val(SueldoBase4(2)), pSignoidSueldo1, 0, 0, 0)

                    If iSueldo1 Then
                        Dim idSueldo As Integer = GetlastIDProfilesueldos()
                        Dim nomSueldo As String = idSueldo & "-Sueldo Base"


                        Dim sql2 As String = "UPDATE employes SET emsueldotxt='" & nomSueldo & "' where emsueldotxt='Sueldo Base 4';"
                        Dim pk As Boolean = CrearVarios(sql2, 0)


                    End If

                End If
            End If

            'sueldoBase5
            If IsNumeric(SueldoBase5(0)) = True Then


                If CDbl(SueldoBase5(0)) > 0 Then


                    Dim pSignoidSueldo1 As Double = 0.0#
                    If IsNumeric(SueldoBase5(3)) = True Then pSignoidSueldo1 = CDbl(SueldoBase5(3))

                    iSueldo1 = CreatePerfilSueldo("Sueldo Base 5", SueldoBase5(0), Val(SueldoBase5(1)), Val(SueldoBase5(2)), pSignoidSueldo1, 0, 0, 0)

                    If iSueldo1 Then
                        Dim idSueldo As Integer = GetlastIDProfilesueldos()
                        Dim nomSueldo As String = idSueldo & "-Sueldo Base"


                        Dim sql2 As String = "UPDATE employes SET emsueldotxt='" & nomSueldo & "' where emsueldotxt='Sueldo Base 5';"
                        Dim pk As Boolean = CrearVarios(sql2, 0)


                    End If

                End If
            End If

            'sueldoBase6
            If IsNumeric(SueldoBase6(0)) = True Then


                If CDbl(SueldoBase6(0)) > 0 Then


                    Dim pSignoidSueldo1 As Double = 0.0#
                    If IsNumeric(SueldoBase6(3)) = True Then pSignoidSueldo1 = CDbl(SueldoBase6(3))

                    iSueldo1 = CreatePerfilSueldo("Sueldo Base 6", SueldoBase6(0), Val(SueldoBase6(1)), Val(SueldoBase6(2)), pSignoidSueldo1, 0, 0, 0)

                    If iSueldo1 Then
                        Dim idSueldo As Integer = GetlastIDProfilesueldos()
                        Dim nomSueldo As String = idSueldo & "-Sueldo Base"


                        Dim sql2 As String = "UPDATE employes SET emsueldotxt='" & nomSueldo & "' where emsueldotxt='Sueldo Base 6';"
                        Dim pk As Boolean = CrearVarios(sql2, 0)


                    End If

                End If
            End If

            'sueldoBase7
            If IsNumeric(SueldoBase7(0)) = True Then


                If CDbl(SueldoBase7(0)) > 0 Then


                    Dim pSignoidSueldo1 As Double = 0.0#
                    If IsNumeric(SueldoBase7(3)) = True Then pSignoidSueldo1 = CDbl(SueldoBase7(3))

                    iSueldo1 = CreatePerfilSueldo("Sueldo Base 7", SueldoBase7(0), Val(SueldoBase7(1)), Val(SueldoBase7(2)), pSignoidSueldo1, 0, 0, 0)

                    If iSueldo1 Then
                        Dim idSueldo As Integer = GetlastIDProfilesueldos()
                        Dim nomSueldo As String = idSueldo & "-Sueldo Base"


                        Dim sql2 As String = "UPDATE employes SET emsueldotxt='" & nomSueldo & "' where emsueldotxt='Sueldo Base 7';"
                        Dim pk As Boolean = CrearVarios(sql2, 0)


                    End If

                End If
            End If

            'sueldoBase8
            If IsNumeric(SueldoBase8(0)) = True Then


                If CDbl(SueldoBase8(0)) > 0 Then

                    Dim pSignoidSueldo1 As Double = 0.0#
                    If IsNumeric(SueldoBase8(3)) = True Then pSignoidSueldo1 = CDbl(SueldoBase8(3))

                    iSueldo1 = CreatePerfilSueldo("Sueldo Base 8", SueldoBase8(0), Val(SueldoBase8(1)), Val(SueldoBase8(2)), pSignoidSueldo1, 0, 0, 0)

                    If iSueldo1 Then
                        Dim idSueldo As Integer = GetlastIDProfilesueldos()
                        Dim nomSueldo As String = idSueldo & "-Sueldo Base"


                        Dim sql2 As String = "UPDATE employes SET emsueldotxt='" & nomSueldo & "' where emsueldotxt='Sueldo Base 8';"
                        Dim pk As Boolean = CrearVarios(sql2, 0)


                    End If

                End If
            End If

            'sueldoBase9
            If IsNumeric(SueldoBase9(0)) = True Then


                If CDbl(SueldoBase9(0)) > 0 Then
                    Dim pSignoidSueldo1 As Double = 0.0#
                    If IsNumeric(SueldoBase9(3)) = True Then pSignoidSueldo1 = CDbl(SueldoBase9(3))
                    iSueldo1 = CreatePerfilSueldo("Sueldo Base 9", SueldoBase9(0), Val(SueldoBase9(1)), Val(SueldoBase9(2)), pSignoidSueldo1, 0, 0, 0)

                    If iSueldo1 Then
                        Dim idSueldo As Integer = GetlastIDProfilesueldos()
                        Dim nomSueldo As String = idSueldo & "-Sueldo Base"


                        Dim sql2 As String = "UPDATE employes SET emsueldotxt='" & nomSueldo & "' where emsueldotxt='Sueldo Base 9';"
                        Dim pk As Boolean = CrearVarios(sql2, 0)


                    End If

                End If
            End If

            'sueldoBase10
            If IsNumeric(SueldoBase10(0)) = True Then


                If CDbl(SueldoBase10(0)) > 0 Then

                    Dim pSignoidSueldo1 As Double = 0.0#
                    If IsNumeric(SueldoBase10(3)) = True Then pSignoidSueldo1 = CDbl(SueldoBase10(3))

                    iSueldo1 = CreatePerfilSueldo("Sueldo Base 10", SueldoBase10(0), Val(SueldoBase10(1)), Val(SueldoBase10(2)), pSignoidSueldo1, 0, 0, 0)

                    If iSueldo1 Then
                        Dim idSueldo As Integer = GetlastIDProfilesueldos()
                        Dim nomSueldo As String = idSueldo & "-Sueldo Base"

                        Dim sql2 As String = "UPDATE employes SET emsueldotxt='" & nomSueldo & "' where emsueldotxt='Sueldo Base 10';"
                        Dim pk As Boolean = CrearVarios(sql2, 0)


                    End If

                End If
            End If


            tx1.Text = items(18)
            tx2.Text = items(19)
            tx3.Text = items(20)
            tx4.Text = items(21)
            tx5.Text = items(22)
            tx6.Text = items(23)
            tx7.Text = items(24)
            tx8.Text = items(25)


            txp1.Text = items(28)
            txp2.Text = items(29)
            txp3.Text = items(30)
            txp4.Text = items(31)
            txp5.Text = items(32)
            txp6.Text = items(33)
            txp7.Text = items(34)
            txp8.Text = items(35)


            txa1.Text = items(38)
            txa2.Text = items(39)
            txa3.Text = items(40)
            txa4.Text = items(41)
            txa5.Text = items(42)
            txa6.Text = items(43)
            txa7.Text = items(44)
            txa8.Text = items(45)

            ' A blank or non-numeric line is skipped, so it no longer throws after the database
            ' changes are already done. A value outside the control's Minimum/Maximum still would.
            If IsNumeric(items(48)) Then numax1.Value = CDec(items(48))
            If IsNumeric(items(49)) Then numax2.Value = CDec(items(49))
            If IsNumeric(items(50)) Then numax3.Value = CDec(items(50))
            ' The older file has no value for this control, so it is given a fixed 80.
            numax4.Value = 80

            cmcal1.Text = items(69)
            cmcal2.Text = items(70)
            cmcal3.Text = items(71)
            cmcal4.Text = items(72)
            cmcal5.Text = items(73)
            cmcal6.Text = items(74)
            cmcal7.Text = items(75)
            cmcal8.Text = items(76)
            i = 0
            FileClose(nfile)

            Return True
        Catch ex As Exception
            ' The file is closed on the failure path too, so the file number returned by FreeFile
            ' is released either way.
            FileClose(nfile)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Connects on each call. It returns 0 when the connection fails, when the query throws, or
    ''' when the table is empty.
    ''' </summary>
    Public Function GetlastIDProfilesueldos() As Integer


        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return 0
        ' MyData, MyCommand, MyAdapter and CoN are shared members reused by this call and replaced
        ' or reconfigured each time.
        MyData = New DataTable
        'MYSQL COMMAND-------------------------

        MyCommand.Connection = CoN
        MyCommand.CommandText = "select max(emprid) from emprofile;"
        MyAdapter.SelectCommand = MyCommand

        Try

            Dim mrecord As Integer = 0
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                ' On an empty table MAX returns NULL, whose ToString is an empty string. Val turns
                ' that into 0.
                mrecord = Val(MyData.Rows(0)(0).ToString)
            End If

            ' The connection is closed on both the success and the exception path before
            ' returning.
            CN_Close(CoN)
            Return mrecord
        Catch ex As Exception
            CN_Close(CoN)

            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Returns False when the current file is missing or cannot be read. In that case the controls
    ''' keep whatever values they had, or whatever the migration just put in them.
    ''' </summary>
    Private Function CONF_Perfil_Open() As Boolean

        Dim truta As String = RutaMain.ToString & EmpFolder & "Data\perfilE_01_.dat"

        If My.Computer.FileSystem.FileExists(truta) Then
            ' The older file is handled first, so its values are in the database and controls
            ' before the current file is read over them.
            Dim iok As Boolean = CONF_Perfil_OpenOlder()
            If iok Then

                ' The older file is deleted only when both the migration and CONF_perfil_closed
                ' report success. After any failure it stays on disk and is processed again on the
                ' next open.
                If CONF_perfil_closed() Then

                    My.Computer.FileSystem.DeleteFile(truta)
                    MsgBox("¡Los parametros de sueldo han cambiado, debe verificar el ajuste de los sueldos!", vbExclamation, "Nuevos Perfiles de Sueldo")

                End If
            End If

        End If
        'ok sueldos
        truta = RutaMain.ToString & EmpFolder & "Data\perfilE_01E_.dat"

        If My.Computer.FileSystem.FileExists(truta) = False Then Return False


        Dim Lee As String
        ' Holds 66 lines. A longer file throws inside the Try and returns False.
        Dim items(0 To 65) As String
        ' Uses a fixed file number 1 instead of FreeFile. CONF_Perfil_OpenOlder has already closed
        ' its own handle on both of its exit paths.
        Dim nfile As Short = 1
        Dim i As Integer
        Try
            FileOpen(nfile, truta, OpenMode.Input)
            Do Until EOF(nfile)
                Lee = Mid(LineInput(nfile), 2)
                items(i) = Lee
                i += 1
            Loop


            tx1.Text = items(0)
            tx2.Text = items(1)
            tx3.Text = items(2)
            tx4.Text = items(3)
            tx5.Text = items(4)
            tx6.Text = items(5)
            tx7.Text = items(6)
            tx8.Text = items(7)

            tx8.Text = items(8)
            tx8.Text = items(9)

            txp1.Text = items(10)
            txp2.Text = items(11)
            txp3.Text = items(12)
            txp4.Text = items(13)
            txp5.Text = items(14)
            txp6.Text = items(15)
            txp7.Text = items(16)
            txp8.Text = items(17)

            txp8.Text = items(18)
            txp8.Text = items(19)


            txa1.Text = items(20)
            txa2.Text = items(21)
            txa3.Text = items(22)
            txa4.Text = items(23)
            txa5.Text = items(24)
            txa6.Text = items(25)
            txa7.Text = items(26)
            txa8.Text = items(27)

            txa8.Text = items(28)
            txa8.Text = items(29)

            ' These values are set through Text here, while the older reader sets Value and skips
            ' non-numeric lines.
            numax1.Text = items(30)
            numax2.Text = items(31)
            numax3.Text = items(32)


            cmcal1.Text = items(33)
            cmcal2.Text = items(34)
            cmcal3.Text = items(35)
            cmcal4.Text = items(36)
            cmcal5.Text = items(37)
            cmcal6.Text = items(38)
            cmcal7.Text = items(39)
            cmcal8.Text = items(40)

            ' A blank or non-numeric line falls back to "0", which keeps a bad value out of
            ' numax4's Text.
            If IsNumeric(items(41)) = False Then items(41) = 0

            numax4.Text = items(41)

            i = 0
            FileClose(nfile)
            'grilla
            AlumbraPerfil()
            Plantillar()
            Return True
        Catch ex As Exception
            FileClose(nfile)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Any combo whose text is not one of the four known modes is reset to "1.Mensual". This
    ''' includes empty text from a short file.
    ''' </summary>
    Public Sub AlumbraPerfil()
        Dim cheak As Boolean
        ' A string can equal at most one of the four literals, so the Xor chain is True exactly
        ' when one matches. "3.Semanal" gives True, while "5.Anual" or "" gives False.
        cheak = CBool(cmcal1.Text = "1.Mensual" Xor cmcal1.Text = "3.Semanal" Xor cmcal1.Text = "2.Trimestral" Xor cmcal1.Text = "4.Integral")

        If cheak = False Then
            cmcal1.Text = "1.Mensual"
        End If

        cheak = CBool(cmcal2.Text = "1.Mensual" Xor cmcal2.Text = "3.Semanal" Xor cmcal2.Text = "2.Trimestral" Xor cmcal2.Text = "4.Integral")
        If cheak = False Then
            cmcal2.Text = "1.Mensual"
        End If

        cheak = CBool(cmcal3.Text = "1.Mensual" Xor cmcal3.Text = "3.Semanal" Xor cmcal3.Text = "2.Trimestral" Xor cmcal3.Text = "4.Integral")
        If cheak = False Then
            cmcal3.Text = "1.Mensual"
        End If

        cheak = CBool(cmcal4.Text = "1.Mensual" Xor cmcal4.Text = "3.Semanal" Xor cmcal4.Text = "2.Trimestral" Xor cmcal4.Text = "4.Integral")
        If cheak = False Then
            cmcal4.Text = "1.Mensual"
        End If
        cheak = CBool(cmcal5.Text = "1.Mensual" Xor cmcal5.Text = "3.Semanal" Xor cmcal5.Text = "2.Trimestral" Xor cmcal5.Text = "4.Integral")
        If cheak = False Then
            cmcal5.Text = "1.Mensual"
        End If

        cheak = CBool(cmcal6.Text = "1.Mensual" Xor cmcal6.Text = "3.Semanal" Xor cmcal6.Text = "2.Trimestral" Xor cmcal6.Text = "4.Integral")
        If cheak = False Then
            cmcal6.Text = "1.Mensual"
        End If

        cheak = CBool(cmcal7.Text = "1.Mensual" Xor cmcal7.Text = "3.Semanal" Xor cmcal7.Text = "2.Trimestral" Xor cmcal7.Text = "4.Integral")
        If cheak = False Then
            cmcal7.Text = "1.Mensual"
        End If

        cheak = CBool(cmcal8.Text = "1.Mensual" Xor cmcal8.Text = "3.Semanal" Xor cmcal8.Text = "2.Trimestral" Xor cmcal8.Text = "4.Integral")
        If cheak = False Then
            cmcal8.Text = "1.Mensual"
        End If

    End Sub

    ''' <summary>
    ''' Derives the daily cost, weekly hours and hourly cost from txtsueldobase and the two hour/day
    ''' controls, writing the results into three labels.
    ''' </summary>
    Public Sub Calsuma()
        Dim pok As Boolean = False


        ' Non-numeric input is overwritten with 0 so the CDbl on the next line cannot throw.
        If IsNumeric(txtsueldobase.Text) = False Then txtsueldobase.Text = 0
        If CDbl(txtsueldobase.Text) > 0 Then pok = True

        ' A zero or negative salary zeroes all three labels and skips the division steps.
        If pok = False Then
            lblcostopordia.Text = 0
            lblhorasporsemana.Text = 0
            lblcostoporhora.Text = 0
            Exit Sub
        End If


        ' Divides by a fixed 30 days. A base of 3000 gives 100 per day.
        lblcostopordia.Text = My_Formati(CDbl(txtsueldobase.Text) / 30, DecTot, 0) ' days in month
        ' Hours per day times days per week, for example 8 × 5 = 40.
        lblhorasporsemana.Text = My_Formati(nhorasxdia.Value * ndiasxsemana.Value, DecTot, 0)
        ' Reads the day cost back from the formatted label instead of recomputing it, so any
        ' formatting My_Formati applies carries into this result. For example, 100 / 8 = 12.5.
        lblcostoporhora.Text = My_Formati(CDbl(lblcostopordia.Text) / nhorasxdia.Value, DecTot, 0)

    End Sub

End Class
