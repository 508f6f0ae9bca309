' Writes a value into TxtPorcent based on the first three characters of a code, then calls
' SumarCampos. Most codes map to one fixed number. Some codes pick one of three numbers depending
' on the amount in lbltotaluni. The box is first cleared and made read-only, so only code "001"
' leaves it editable, and any code with no branch leaves it blank before SumarCampos runs.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports MySql.Data.MySqlClient

Partial Public Class RetencionesISLR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the first three characters of acode are compared, so "002-ABC" and "002" take the same
    ''' branch. A string shorter than three characters matches none of the branches. Branches are
    ''' tested from top to bottom and the first match wins.
    ''' </summary>
    Private Sub ProtocolList(ByVal acode As String)
        ' Resetting before the chain means a code that matches nothing leaves TxtPorcent empty and
        ' read-only, rather than keeping a value from an earlier call.
        TxtPorcent.ReadOnly = True
        TxtPorcent.Text = ""
        ' Leading characters count, so a code passed as " 002" compares " 00" and falls through
        ' every branch.
        If Strings.Left(acode, 3) = "001" Then
            ' Code "001" is the only branch that unlocks the box. It stays blank for the user to
            ' type into, and nothing in this method fills it.
            TxtPorcent.ReadOnly = False
            TxtPorcent.Text = ""
        ElseIf Strings.Left(acode, 3) = "002" Then

            ' Numeric literals reach Text through implicit conversion, so the box holds the digits
            ' as a string; for example, 3 becomes "3". Every fixed-value branch below works the
            ' same way.
            TxtPorcent.Text = 3
        ElseIf Strings.Left(acode, 3) = "006" Then

            TxtPorcent.Text = 3
        ElseIf Strings.Left(acode, 3) = "010" Then

            TxtPorcent.Text = 3
        ElseIf Strings.Left(acode, 3) = "012" Then

            TxtPorcent.Text = 3
        ElseIf Strings.Left(acode, 3) = "014" Then

            TxtPorcent.Text = 3
        ElseIf Strings.Left(acode, 3) = "018" Then

            TxtPorcent.Text = 3
        ElseIf Strings.Left(acode, 3) = "025" Then

            TxtPorcent.Text = 3
        ElseIf Strings.Left(acode, 3) = "041" Then

            ' Values do not follow the numeric order of the codes: 041 gives 34 while 045 gives
            ' 16, so each code has to be checked on its own when editing the table.
            TxtPorcent.Text = 34
        ElseIf Strings.Left(acode, 3) = "045" Then

            TxtPorcent.Text = 16
        ElseIf Strings.Left(acode, 3) = "049" Then

            TxtPorcent.Text = 3
        ElseIf Strings.Left(acode, 3) = "053" Then

            TxtPorcent.Text = 1
        ElseIf Strings.Left(acode, 3) = "057" Then

            TxtPorcent.Text = 3
        ElseIf Strings.Left(acode, 3) = "061" Then

            TxtPorcent.Text = 3
        ElseIf Strings.Left(acode, 3) = "065" Then

            TxtPorcent.Text = 3
        ElseIf Strings.Left(acode, 3) = "069" Then

            TxtPorcent.Text = 1
        ElseIf Strings.Left(acode, 3) = "071" Then

            TxtPorcent.Text = 1
        ElseIf Strings.Left(acode, 3) = "073" Then

            TxtPorcent.Text = 3
        ElseIf Strings.Left(acode, 3) = "075" Then

            TxtPorcent.Text = 3
        ElseIf Strings.Left(acode, 3) = "077" Then

            TxtPorcent.Text = 3
        ElseIf Strings.Left(acode, 3) = "079" Then

            TxtPorcent.Text = 3
        ElseIf Strings.Left(acode, 3) = "083" Then

            TxtPorcent.Text = 3

        ElseIf Strings.Left(acode, 3) = "004" Then

            ' The chain continues with more codes in no numeric order. A new code can be added as
            ' another ElseIf anywhere, but a duplicate placed after an existing branch for the
            ' same code would never be reached.
            TxtPorcent.Text = 5
        ElseIf Strings.Left(acode, 3) = "008" Then

            TxtPorcent.Text = 5
        ElseIf Strings.Left(acode, 3) = "016" Then

            TxtPorcent.Text = 5
        ElseIf Strings.Left(acode, 3) = "020" Then

            TxtPorcent.Text = 5
        ElseIf Strings.Left(acode, 3) = "027" Then

            TxtPorcent.Text = 5
        ElseIf Strings.Left(acode, 3) = "043" Then

            TxtPorcent.Text = 34

        ElseIf Strings.Left(acode, 3) = "047" Then

            TxtPorcent.Text = 16
        ElseIf Strings.Left(acode, 3) = "051" Then

            TxtPorcent.Text = 5
        ElseIf Strings.Left(acode, 3) = "055" Then

            TxtPorcent.Text = 2
        ElseIf Strings.Left(acode, 3) = "059" Then

            TxtPorcent.Text = 5
        ElseIf Strings.Left(acode, 3) = "063" Then

            TxtPorcent.Text = 5
        ElseIf Strings.Left(acode, 3) = "067" Then

            TxtPorcent.Text = 5
        ElseIf Strings.Left(acode, 3) = "070" Then

            TxtPorcent.Text = 1
        ElseIf Strings.Left(acode, 3) = "072" Then

            TxtPorcent.Text = 3
        ElseIf Strings.Left(acode, 3) = "074" Then

            TxtPorcent.Text = 5
        ElseIf Strings.Left(acode, 3) = "076" Then

            TxtPorcent.Text = 5
        ElseIf Strings.Left(acode, 3) = "078" Then

            TxtPorcent.Text = 5
        ElseIf Strings.Left(acode, 3) = "081" Then

            TxtPorcent.Text = 5
        ElseIf Strings.Left(acode, 3) = "084" Then

            TxtPorcent.Text = 5
        ElseIf Strings.Left(acode, 3) = "086" Then

            TxtPorcent.Text = 3
        ElseIf Strings.Left(acode, 3) = "005" Then
            'construccion
            If CDbl(Me.lbltotaluni.Text) <= 2000 Then
                ' CDbl parses the text of lbltotaluni on each comparison, so the label must
                ' already hold a number when this runs. Text that CDbl cannot convert, such as an
                ' empty string, raises an InvalidCastException. That exception leaves TxtPorcent
                ' cleared and skips the SumarCampos call.
                TxtPorcent.Text = 15
            ElseIf CDbl(Me.lbltotaluni.Text) > 2000 And CDbl(Me.lbltotaluni.Text) <= 3000 Then
                ' Worked boundaries: 2000 gives 15, 2500 and 3000 give 22, and 3000.01 gives 34.
                ' The three ranges cover every finite number, so one of them always assigns.
                TxtPorcent.Text = 22
            ElseIf CDbl(Me.lbltotaluni.Text) > 3000 Then
                ' Because And evaluates both operands, the label is parsed again even when the
                ' first test is already false; the outcome is the same either way.
                TxtPorcent.Text = 34
            End If
        ElseIf Strings.Left(acode, 3) = "009" Then
            'construccion
            If CDbl(Me.lbltotaluni.Text) <= 2000 Then
                ' This is the same three-tier rule as code 005, with identical thresholds and
                ' values. It is repeated for 009, 023, 028, 029, 031, 033, 035, 037, 039, 056, 060
                ' and 030, so a change to the tiers must be made in each of those branches to keep
                ' them consistent.
                TxtPorcent.Text = 15
            ElseIf CDbl(Me.lbltotaluni.Text) > 2000 And CDbl(Me.lbltotaluni.Text) <= 3000 Then
                TxtPorcent.Text = 22
            ElseIf CDbl(Me.lbltotaluni.Text) > 3000 Then
                TxtPorcent.Text = 34
            End If

        ElseIf Strings.Left(acode, 3) = "017" Then

            TxtPorcent.Text = 5
        ElseIf Strings.Left(acode, 3) = "021" Then

            TxtPorcent.Text = 5
        ElseIf Strings.Left(acode, 3) = "023" Then
            'construccion
            If CDbl(Me.lbltotaluni.Text) <= 2000 Then
                TxtPorcent.Text = 15
            ElseIf CDbl(Me.lbltotaluni.Text) > 2000 And CDbl(Me.lbltotaluni.Text) <= 3000 Then
                TxtPorcent.Text = 22
            ElseIf CDbl(Me.lbltotaluni.Text) > 3000 Then
                TxtPorcent.Text = 34
            End If
        ElseIf Strings.Left(acode, 3) = "024" Then

            ' 4.95 is the only fractional value in the table. Converting it to text uses the
            ' current culture, so the box may show "4,95" where the decimal separator is a comma,
            ' and anything that later reads the box must accept that form.
            TxtPorcent.Text = 4.95

        ElseIf Strings.Left(acode, 3) = "028" Then
            'construccion
            If CDbl(Me.lbltotaluni.Text) <= 2000 Then
                TxtPorcent.Text = 15
            ElseIf CDbl(Me.lbltotaluni.Text) > 2000 And CDbl(Me.lbltotaluni.Text) <= 3000 Then
                TxtPorcent.Text = 22
            ElseIf CDbl(Me.lbltotaluni.Text) > 3000 Then
                TxtPorcent.Text = 34
            End If
        ElseIf Strings.Left(acode, 3) = "029" Then
            'construccion
            If CDbl(Me.lbltotaluni.Text) <= 2000 Then
                TxtPorcent.Text = 15
            ElseIf CDbl(Me.lbltotaluni.Text) > 2000 And CDbl(Me.lbltotaluni.Text) <= 3000 Then
                TxtPorcent.Text = 22
            ElseIf CDbl(Me.lbltotaluni.Text) > 3000 Then
                TxtPorcent.Text = 34
            End If
        ElseIf Strings.Left(acode, 3) = "031" Then
            'construccion
            If CDbl(Me.lbltotaluni.Text) <= 2000 Then
                TxtPorcent.Text = 15
            ElseIf CDbl(Me.lbltotaluni.Text) > 2000 And CDbl(Me.lbltotaluni.Text) <= 3000 Then
                TxtPorcent.Text = 22
            ElseIf CDbl(Me.lbltotaluni.Text) > 3000 Then
                TxtPorcent.Text = 34
            End If
        ElseIf Strings.Left(acode, 3) = "033" Then
            'construccion
            If CDbl(Me.lbltotaluni.Text) <= 2000 Then
                TxtPorcent.Text = 15
            ElseIf CDbl(Me.lbltotaluni.Text) > 2000 And CDbl(Me.lbltotaluni.Text) <= 3000 Then
                TxtPorcent.Text = 22
            ElseIf CDbl(Me.lbltotaluni.Text) > 3000 Then
                TxtPorcent.Text = 34
            End If
        ElseIf Strings.Left(acode, 3) = "035" Then
            'construccion
            If CDbl(Me.lbltotaluni.Text) <= 2000 Then
                TxtPorcent.Text = 15
            ElseIf CDbl(Me.lbltotaluni.Text) > 2000 And CDbl(Me.lbltotaluni.Text) <= 3000 Then
                TxtPorcent.Text = 22
            ElseIf CDbl(Me.lbltotaluni.Text) > 3000 Then
                TxtPorcent.Text = 34
            End If
        ElseIf Strings.Left(acode, 3) = "037" Then
            'construccion
            If CDbl(Me.lbltotaluni.Text) <= 2000 Then
                TxtPorcent.Text = 15
            ElseIf CDbl(Me.lbltotaluni.Text) > 2000 And CDbl(Me.lbltotaluni.Text) <= 3000 Then
                TxtPorcent.Text = 22
            ElseIf CDbl(Me.lbltotaluni.Text) > 3000 Then
                TxtPorcent.Text = 34
            End If
        ElseIf Strings.Left(acode, 3) = "039" Then
            'construccion
            If CDbl(Me.lbltotaluni.Text) <= 2000 Then
                TxtPorcent.Text = 15
            ElseIf CDbl(Me.lbltotaluni.Text) > 2000 And CDbl(Me.lbltotaluni.Text) <= 3000 Then
                TxtPorcent.Text = 22
            ElseIf CDbl(Me.lbltotaluni.Text) > 3000 Then
                TxtPorcent.Text = 34
            End If
        ElseIf Strings.Left(acode, 3) = "040" Then
            TxtPorcent.Text = 10
        ElseIf Strings.Left(acode, 3) = "044" Then
            TxtPorcent.Text = 34
        ElseIf Strings.Left(acode, 3) = "048" Then
            TxtPorcent.Text = 16
        ElseIf Strings.Left(acode, 3) = "052" Then
            TxtPorcent.Text = 5
        ElseIf Strings.Left(acode, 3) = "056" Then
            'construccion
            If CDbl(Me.lbltotaluni.Text) <= 2000 Then
                TxtPorcent.Text = 15
            ElseIf CDbl(Me.lbltotaluni.Text) > 2000 And CDbl(Me.lbltotaluni.Text) <= 3000 Then
                TxtPorcent.Text = 22
            ElseIf CDbl(Me.lbltotaluni.Text) > 3000 Then
                TxtPorcent.Text = 34
            End If
        ElseIf Strings.Left(acode, 3) = "060" Then
            'construccion
            If CDbl(Me.lbltotaluni.Text) <= 2000 Then
                TxtPorcent.Text = 15
            ElseIf CDbl(Me.lbltotaluni.Text) > 2000 And CDbl(Me.lbltotaluni.Text) <= 3000 Then
                TxtPorcent.Text = 22
            ElseIf CDbl(Me.lbltotaluni.Text) > 3000 Then
                TxtPorcent.Text = 34
            End If
        ElseIf Strings.Left(acode, 3) = "064" Then
            TxtPorcent.Text = 5
        ElseIf Strings.Left(acode, 3) = "068" Then
            TxtPorcent.Text = 5
        ElseIf Strings.Left(acode, 3) = "082" Then
            TxtPorcent.Text = 5
        ElseIf Strings.Left(acode, 3) = "085" Then
            TxtPorcent.Text = 5

        ElseIf Strings.Left(acode, 3) = "003" Then
            ' Most codes in this last group give 34. The exceptions are 030, which uses the tiered
            ' rule, and 046, which gives 16.
            TxtPorcent.Text = 34
        ElseIf Strings.Left(acode, 3) = "007" Then
            TxtPorcent.Text = 34
        ElseIf Strings.Left(acode, 3) = "011" Then
            TxtPorcent.Text = 34
        ElseIf Strings.Left(acode, 3) = "013" Then
            TxtPorcent.Text = 34
        ElseIf Strings.Left(acode, 3) = "015" Then
            TxtPorcent.Text = 34
        ElseIf Strings.Left(acode, 3) = "019" Then
            TxtPorcent.Text = 34
        ElseIf Strings.Left(acode, 3) = "022" Then
            TxtPorcent.Text = 34
        ElseIf Strings.Left(acode, 3) = "026" Then
            TxtPorcent.Text = 34
        ElseIf Strings.Left(acode, 3) = "030" Then
            'construccion
            If CDbl(Me.lbltotaluni.Text) <= 2000 Then
                TxtPorcent.Text = 15
            ElseIf CDbl(Me.lbltotaluni.Text) > 2000 And CDbl(Me.lbltotaluni.Text) <= 3000 Then
                TxtPorcent.Text = 22
            ElseIf CDbl(Me.lbltotaluni.Text) > 3000 Then
                TxtPorcent.Text = 34
            End If
        ElseIf Strings.Left(acode, 3) = "032" Then
            TxtPorcent.Text = 34
        ElseIf Strings.Left(acode, 3) = "034" Then
            TxtPorcent.Text = 34
        ElseIf Strings.Left(acode, 3) = "036" Then
            TxtPorcent.Text = 34
        ElseIf Strings.Left(acode, 3) = "038" Then
            TxtPorcent.Text = 34
        ElseIf Strings.Left(acode, 3) = "042" Then
            TxtPorcent.Text = 34
        ElseIf Strings.Left(acode, 3) = "046" Then
            TxtPorcent.Text = 16
        ElseIf Strings.Left(acode, 3) = "050" Then
            TxtPorcent.Text = 34
        ElseIf Strings.Left(acode, 3) = "054" Then
            TxtPorcent.Text = 34
        ElseIf Strings.Left(acode, 3) = "058" Then
            TxtPorcent.Text = 34
        ElseIf Strings.Left(acode, 3) = "062" Then
            TxtPorcent.Text = 34
        ElseIf Strings.Left(acode, 3) = "066" Then
            TxtPorcent.Text = 34
        ElseIf Strings.Left(acode, 3) = "080" Then
            TxtPorcent.Text = 34
        End If
        ' SumarCampos runs on every path that completes without an exception, including unmatched
        ' codes and code 001 with a blank box. It therefore sees whatever TxtPorcent holds at this
        ' point.
        SumarCampos()
    End Sub

End Class
