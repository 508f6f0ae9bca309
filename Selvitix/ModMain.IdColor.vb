' Translates Spanish color names into numeric color ids for the rest of the program. Each
' recognized name maps to a fixed id from 0 to 77, and any other text maps to the same id as "sin
' color".
Partial Module ModMain


    ''' <summary>
    ''' Compares the whole input against each label, so the input must match a label exactly,
    ''' punctuation included. The Integer literals are returned as their decimal text because the
    ''' declared return type is String, so "azur" gives "23" and callers that need a number must
    ''' parse it.
    ''' </summary>
    Friend Function eReturnIDColor(ByVal idcolor As String) As String
        Select Case idcolor
            ' "sin color" shares id 0 with the Case Else fallback, so a result of "0" cannot tell
            ' an explicit no-color choice apart from an unknown name.
            Case "sin color"
                Return 0
            Case "rojo"
                Return 1
            Case "carmesí"
                Return 2
            Case "bermellón"
                Return 3
            Case "escarlata"
                Return 4
            Case "granate"
                Return 5
            Case "carmín"
                Return 6
            Case "amaranto"
                Return 7
            Case "verde"
                Return 8
            Case "chartreuse"
                Return 9
            Case "verde Kelly"
                Return 10
            Case "verde agua"
                Return 11
            Case "xanadu"
                Return 12
            Case "jade"
                Return 13
            Case "verde veronés"
                Return 14
            Case "arlequín"
                Return 15
            Case "espárrago"
                Return 16
            Case "verde oliva"
                Return 17
            Case "azul claro"
                Return 18
            Case "verde cazador"
                Return 19
            Case "azul cobalto"
                Return 20
            Case "azul marino"
                Return 21
            Case "azul petróleo"
                Return 22
            Case "azur"
                Return 23
            Case "zafiro"
                Return 24
            Case "índigo"
                Return 25
            Case "turquí"
                Return 26
            Case "azul de Prusia"
                Return 27
            Case "azul majorelle"
                Return 28
            Case "azul Klein"
                Return 29
            Case "magenta"
                Return 30
            Case "fucsia"
                Return 31
            Case "morado"
                Return 32
            Case "malva"
                Return 33
            Case "lila"
                Return 34
            Case "salmón"
                Return 35
            Case "lavanda"
                Return 36
            Case "rosa"
                Return 37
            Case "cian"
                Return 38
            Case "turquesa"
                Return 39
            Case "celeste"
                Return 40
            Case "cerúleo"
                Return 41
            Case "aguamarina"
                Return 42
            Case "amarillo"
                Return 43
            ' Alternative spellings are one combined label rather than separate Case values, so
            ' "limón" or "lima" alone does not match and ends in Case Else with "0".
            Case "limón o lima"
                Return 44
            Case "oro, dorado"
                Return 45
            Case "ámbar"
                Return 46
            Case "caqui, kaki"
                Return 47
            Case "amarillo indio"
                Return 48
            Case "amarillo selectivo"
                Return 49
            Case "marrón"
                Return 50
            Case "marron caqui"
                Return 51
            Case "ocre"
                Return 52
            Case "siena"
                Return 53
            Case "siena pálido"
                Return 54
            Case "borgoña"
                Return 55
            Case "violeta"
                Return 56
            Case "lavanda floral"
                Return 57
            Case "amatista"
                Return 58
            ' This label starts with a capital P while the others are lowercase. Under a
            ' case-sensitive comparison, "púrpura" typed in lowercase matches nothing here and
            ' falls through to "0".
            Case "Púrpura"
                Return 59
            Case "púrpura de Tiro"
                Return 60
            Case "naranja"
                Return 61
            Case "coral"
                Return 62
            Case "zanahoria"
                Return 63
            Case "sésamo"
                Return 64
            Case "albaricoque"
                Return 65
            Case "beis, beige"
                Return 66
            Case "durazno, piel"
                Return 67
            Case "blanco"
                Return 68
            Case "nieve"
                Return 69
            Case "lino"
                Return 70
            Case "hueso"
                Return 71
            Case "marfil"
                Return 72
            Case "plata, plateado"
                Return 73
            Case "zinc"
                Return 74
            Case "gris"
                Return 75
            Case "negro"
                Return 76
            ' "indefinido" gets its own id, 77, separate from the 0 used for "sin color" and
            ' unmatched input, so the two cases stay distinguishable downstream.
            Case "indefinido"
                Return 77
            ' Every unlisted or misspelled name returns "0" without raising an error, so bad input
            ' cannot be told apart from "sin color".
            Case Else
                Return 0
        End Select
    End Function

  
End Module
