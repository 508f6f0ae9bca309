' Loads a per-document output configuration from a text file named after the requested
' destination, and returns True on success or False on any failure. Each line is read with its
' first character dropped, parsed with Val, and copied into the caller's integer array Oblo,
' mostly in file order. Out-of-range values are replaced with defaults before they are copied. One
' line is kept as text in Oblo1(1). Oblo needs at least 69 slots and Oblo1 at least two.
Partial Public Class dPdf


    Public Function CargarConfDoc(ByVal PRintDonde As String, ByVal Oblo() As Integer, ByVal Oblo1() As String) As Boolean
        Dim vart As String
        Dim Cd As Integer = 0

        ' The file name is the destination in upper case with a .dll extension, under RutaMain,
        ' EmpFolder and "Servicios\", but it is read as plain text lines.
        vart = RutaMain.ToString & EmpFolder & "Servicios\" & PRintDonde.ToUpper & ".dll"

        Try
            ' This gives 81 slots, indexes 0 to 80, so a longer file throws when it is read and
            ' the function returns False.
            Dim Lns(80) As String
            FileOpen(1, vart, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Do While Not EOF(1)
                ' Mid(..., 2) keeps the text from the second character onward, dropping the first
                ' character of every line.
                Lns(Cd) = Mid(LineInput(1), 2)
                Cd += 1
            Loop
            FileClose(1)

            Oblo(0) = Val(Lns(0))
            Oblo(1) = Val(Lns(2))
            Oblo(2) = Val(Lns(3))
            Oblo(3) = Val(Lns(4))
            Oblo(4) = Val(Lns(5))
            Oblo(5) = Val(Lns(6))
            Oblo(6) = Val(Lns(7))
            Oblo(7) = Val(Lns(8))
            Oblo(8) = Val(Lns(9))
            If Val(Lns(10)) > 4 Then Lns(10) = 0
            Oblo(9) = Val(Lns(10))
            ' Flag lines such as this one only check the upper bound, resetting any value above 1
            ' to 0.
            If Val(Lns(11)) > 1 Then Lns(11) = 0
            Oblo(10) = Val(Lns(11))
            If Val(Lns(12)) > 1 Then Lns(12) = 0
            Oblo(11) = Val(Lns(12))
            Oblo(12) = Val(Lns(14))
            Oblo(13) = Val(Lns(15))
            Oblo(14) = Val(Lns(16))
            Oblo(15) = Val(Lns(17))
            Oblo(16) = Val(Lns(18))
            Oblo(17) = Val(Lns(19))
            Oblo(18) = Val(Lns(20))
            Oblo(19) = Val(Lns(1))
            Oblo(20) = Val(Lns(22))
            Oblo(21) = Val(Lns(23))
            Oblo(22) = Val(Lns(24))
            Oblo(23) = Val(Lns(25))
            Oblo(24) = Val(Lns(26))
            Oblo(25) = Val(Lns(27))
            Oblo(26) = Val(Lns(28))
            Oblo(27) = Val(Lns(29))
            Oblo(28) = Val(Lns(30))
            Oblo(29) = Val(Lns(31))
            Oblo(30) = Val(Lns(32))
            Oblo(31) = Val(Lns(33))
            Oblo(32) = Val(Lns(34))
            Oblo(33) = Val(Lns(35))
            Oblo(34) = Val(Lns(36))
            Oblo(35) = Val(Lns(37))
            Oblo(36) = Val(Lns(38))
            Oblo(37) = Val(Lns(39))
            Oblo(38) = Val(Lns(40))
            Oblo(39) = Val(Lns(41))
            ' Values outside 10 to 800 become 100; for example, 5 or 900 both become 100.
            If Val(Lns(42)) > 800 Or Val(Lns(42)) < 10 Then Lns(42) = 100
            If Val(Lns(43)) > 800 Or Val(Lns(43)) < 10 Then Lns(43) = 100
            Oblo(40) = Val(Lns(42))
            Oblo(41) = Val(Lns(43))
            Oblo(42) = Val(Lns(44))
            Oblo(43) = Val(Lns(45))
            Oblo(44) = Val(Lns(46))
            Oblo(45) = Val(Lns(47))
            Oblo(46) = Val(Lns(48))

            If Not IsNumeric(Lns(49)) Then Lns(49) = 8
            If Not IsNumeric(Lns(50)) Then Lns(50) = 8
            Oblo(47) = Val(Lns(49))
            Oblo(48) = Val(Lns(50))
            If Val(Lns(51)) > 1 Then Lns(51) = 0
            Oblo(49) = Val(Lns(51))
            If Val(Lns(52)) > 1 Then Lns(52) = 0
            If Val(Lns(53)) < 500 Then Lns(53) = 600
            If Val(Lns(54)) > 5 Then Lns(54) = 4
            Oblo(50) = Val(Lns(52))
            Oblo(51) = Val(Lns(53))
            Oblo(52) = Val(Lns(54))

            If Not IsNumeric(Lns(55)) Then Lns(55) = 8
            ' Non-numeric values, or values outside 4 to 20, fall back to 8.
            If Val(Lns(55)) < 4 Or Val(Lns(55)) > 20 Then Lns(55) = 8
            Oblo(53) = Val(Lns(55))
            If Not IsNumeric(Lns(56)) Then Lns(56) = Val(Lns(27)) - 250
            If Val(Lns(56)) < 13 Or Val(Lns(56)) > Val(Lns(27)) Then Lns(56) = Val(Lns(27)) - 250
            Oblo(54) = Val(Lns(56))
            If Not IsNumeric(Lns(57)) Then Lns(57) = 1
            If Val(Lns(57)) > 1 Then Lns(57) = 1
            Oblo(55) = Val(Lns(57))
            If Val(Lns(58)) > 1 Then Lns(58) = 1
            Oblo(56) = Val(Lns(58))
            If Val(Lns(59)) > 1 Then Lns(59) = 0
            Oblo(57) = Val(Lns(59))
            If Val(Lns(60)) > 1 Then Lns(60) = 0
            Oblo(58) = Val(Lns(60))
            If Val(Lns(61)) > 1 Then Lns(61) = 0
            Oblo(59) = Val(Lns(61))
            Oblo(60) = Val(Lns(62))
            Oblo(61) = Val(Lns(63))
            Oblo(62) = Val(Lns(64))
            Oblo(63) = Val(Lns(65))
            Oblo(64) = Val(Lns(66))
            Oblo(65) = Val(Lns(67))
            Oblo(66) = Val(Lns(68))
            Oblo(67) = Val(Lns(69))
            Oblo(68) = Val(Lns(70))
            Oblo1(1) = Lns(13)
            If Oblo1.Length > 2 Then Oblo1(2) = ""

            CargarConfDoc = True

        Catch ex As Exception
            ' The file is closed here as well so that handle 1 is released even if reading failed;
            ' Oblo may already be partly filled.
            FileClose(1)
            CargarConfDoc = False
        End Try
    End Function
End Class
