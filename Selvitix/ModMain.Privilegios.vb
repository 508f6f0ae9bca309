' Checks whether the current user may carry out an action, either by asking for a password or
' fingerprint (Seguro) or by looking up a numbered action against the user's stored permissions
' (ValidarPrivilegios). Both read the module-level Quien_es. Its first two characters select a
' role, and the characters after them form a string of '0'/'1' flags. CalcPrivilegios reads one of
' those flags by zero-based position. The fields WhitoutSafe, NoBiometricHere and
' UsarBiometricFingerKey are set elsewhere and decide which dialog Seguro opens. Quien_es must
' therefore hold the logged-in user's value before either check runs.
Imports System.Data.OleDb
Imports System.Math
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing

Partial Module ModMain
    '*****************Authentication-fingerprint-card******************'
    Friend UsarBiometricFingerKey As Integer '0:no use., 1:password user, 2:authetincation
    ''' <summary>
    ''' When True, Seguro never opens the fingerprint form. In release builds, users whose prefix is
    ''' 24 or 25 are also sent to Seguridad for every action code except 22.
    ''' </summary>
    Friend WhitoutSafe As Boolean
    ''' <summary>
    ''' When True, Seguro uses the password form even if UsarBiometricFingerKey asks for
    ''' fingerprints.
    ''' </summary>
    Friend NoBiometricHere As Boolean
    ''' <summary>
    ''' Cleared at the start of every Seguro call, so after the dialog closes it is True only if
    ''' something during that call set it.
    ''' </summary>
    Friend HrespA As Boolean
    Friend Quien_es As String = "" 'usuario que acceso
    ''' <summary>
    ''' Only its first two characters are read here, into a local in Seguro.
    ''' </summary>
    Friend Quien_esDiarioOper As String = ""
    ''' <summary>
    ''' CodEA is handed to the chosen dialog through its Tag, and edescribe through a label's Tag,
    ''' so the dialog can tell which action it is guarding. In Debug builds the #If blocks drop out,
    ''' so a dialog always opens and Seguridad is never called.
    ''' </summary>
    Friend Function Seguro(ByVal CodEA As Short, ByVal edescribe As String) As Boolean
        'autentificar usando Password o Huella 

        HrespA = False
#If Not Debug Then
        ' The two-character role prefix, compared as text against "25" and "24" below.
        Dim lUsu As String: lUsu = Left(Quien_es, 2)
        Dim lAdmInst As String: lAdmInst = Left(Quien_esDiarioOper, 2)
        ' Defaults to True, so every user outside the two prefixes below goes on to the dialog
        ' path.
        Dim AjustUsers As Boolean = True
        ' And binds tighter than Or, so this reads as (WhitoutSafe And prefix 25) Or (WhitoutSafe
        ' And prefix 24). For example, with WhitoutSafe True, Quien_es starting "25" and CodEA 9,
        ' AjustUsers becomes False and Seguridad runs instead. With CodEA 22 the dialog path is
        ' kept.
        If WhitoutSafe And lUsu = "25" Or WhitoutSafe And lUsu = "24" Then
            If CodEA = 22 Then
                AjustUsers = True
            Else
                AjustUsers = False
            End If
        End If
        ' This gate exists only in release builds, and its Else sends the call to Seguridad.
        If AjustUsers Then
#End If
            Dim PrendoSele As Boolean = False
            ' Action codes 0 and 1 never use the fingerprint reader, even when biometrics are
            ' configured.
            If UsarBiometricFingerKey > 0 And CodEA > 1 Then PrendoSele = True
            ' These two overrides come after the first test, so either flag forces the password
            ' form whatever UsarBiometricFingerKey says. This is why the CodEA 22 case from above
            ' always ends on the password form while WhitoutSafe is set.
            If WhitoutSafe Then PrendoSele = False
            If NoBiometricHere Then PrendoSele = False 'forzado no hay huellero
            If PrendoSele Then
                ' Tag is an Object, so the Short code is stored boxed. The integer 0 on the next
                ' line is turned into the text "0" by implicit conversion.
                HuellaReader.Tag = CodEA
                HuellaReader.LblAccion.Text = 0
                HuellaReader.LblAccion.Tag = edescribe
                ' ShowDialog is modal, so Seguro does not continue until the fingerprint form
                ' closes.
                HuellaReader.ShowDialog()
            Else
                'PrepCapturar huella entregar CodEA
                'Codigo accion:  8-Modif Fact, 9-Elim Fact, 15-Caja, 11-nota Cred, 10-nota Entreg, 25 ESTAT ADMIN
                Password.Tag = CodEA
                ' Same hand-off as the fingerprint branch: the action code goes in the form's Tag
                ' and the description in the label's Tag, then the form is shown modally.
                Password.lblpasw.Tag = edescribe
                Password.ShowDialog()
            End If
#If Not Debug Then
        Else
            ' Reached only when AjustUsers was cleared above, and neither dialog opens on this
            ' path.
            Call Seguridad(CodEA, edescribe)
        End If
#End If
    End Function

    ''' <summary>
    ''' Opens the fingerprint form the same way Seguro does, but without setting the form's Tag or
    ''' the label's Tag, so no action code or description is passed.
    ''' </summary>
    Private Function PrepCapturaHuellalUser() As Boolean
        'prendo pantalla lectura huella
        HuellaReader.LblAccion.Text = 0
        HuellaReader.ShowDialog()
    End Function

    ''' <summary>
    ''' listo is a string of flag characters and ubica is a zero-based position in it. The result is
    ''' True only when the character there is "1".
    ''' </summary>
    Public Function CalcPrivilegios(ByVal listo As String, ByVal ubica As Integer) As Boolean
        ' Mid is 1-based, so ubica + 1 turns the zero-based position into Mid's index. For
        ' example, listo "10110" with ubica 2 gives Mid(listo, 3, 1) = "1", which is True. The
        ' character is converted implicitly to Integer, so a non-digit throws. A position past the
        ' end makes Mid return an empty string, whose conversion also throws.
        Dim x As Integer = Mid(listo, ubica + 1, 1)
        ' Any digit other than 1, including 2 through 9, counts as not granted.
        If x = 1 Then
            Return True
        Else
            Return False
        End If
    End Function

 
    '2. Verificar Priv in combo del user de 9 elems
    '* CodAcc:
    'pAdmPanel = 1
    'pAG_Pcom = 2
    'pElimFac = 3
    'pModifFac = 28
    'pNotCrdto = 5
    'pNotEntg = 6
    'pNotaEntV = 7
    'pImpF = 8 ventas
    'pImpC = 9 compras
    'pAgreg = 50
    'pPagos = 51
    'pAnla = 52
    'pArCost = 53
    'pAbmAr = 54
    'pAvanz = 55
    '* Tabla Prov   ---------------------------------------
    'PuedePAG          
    '* Tabla Cliye   ---------------------------------------
    'PuedeFAC, PuedeNC,PuedeNE,PuedeNEV
    '* Tabla Personal   ---------------------------------------
    'PuedePanel - Puede Elimimar elim    -Puede Regiscostos
    'PuedeFacturar,PuedeRecPag,puedeCobAux ,PuedeCierrCaja,PuedeElim,
    'PuedeImpRep,PuedeSoporte,pdeModificFac
    'Puede Caja, 'chkCob
    '* Ej case: ubica=UsuCargado.ListBox1.SelectedValue
    'ubica 1 a 43
    '1-Admin Panel, 2-Agreg Provedor, 3-Elim Fact, 4-Modif 
    ' Case 9 To 11,84 Caja, Informes, visualizacion Caja y Ctas
    ' Nota Entreg, Agreg mod rub/ sucur, Crear mod 
    'Case 70  Pantalla Rubros
    '20=Agreg art;21=fact ventas;22=fact compras;23=nota entreg compras;24=nota entreg ventas;
    '25=nota cred compras;26=nota cred ventas;27=comprobantes;29=pagos;33=cerrar caja;36=transf. stock;
    '37 a 48 = menu tareas;41 = menu maxi serv;44=conf print;49=pasar precios 2da lista;56=act precios;
    '70=listado art y precios;74=listado cli y prov;76=conf balanza;80=gestion clientes;
    '90=atencion al cliente; 102=listado ult ventas; 98=login tareas; 96,97,98 estadist ventas, compras, contabl
    '99=libro diario oper; 100=p.com virtual; 101=vep; 104=gestion cliente prov.=83;13=histo art
    'TRUCAS:39=Pantalla Historial, / 49=Pantalla platallaCajaPromo/ 77=Caja Certificacion x Menu Ventas
    'case 5: nota credito ventas, en la ubica 25 que tenga mov.
    'case 6  nota Entreg ventas.
    '73=erase 2 asients /72=Cancelar comp


    '82=accion libre, phone confirmation
    '74=lc_1: listado stock gral
    '78=nuevo cliente en pantalla compras/ventas
    '41=recalcular image folder is strange.

    Friend Function ValidarPrivilegios(ByVal ubica As Integer) As Boolean
        ' Reads the global user string at call time, so a change to Quien_es affects the very next
        ' check.
        Dim ValorPass As String = Quien_es
        ' For example, Quien_es "2410110" gives role "24" and flag string "10110". With ubica 35
        ' in the role-24 branch this reads position 2, which is "1", so the result is True.
        Dim Usu_es As String = Left(ValorPass, 2)
        Dim ListoVolv As String = Mid(ValorPass, 3)

        'estat admin
        If Usu_es = 25 Then
            ValidarPrivilegios = True
        ElseIf Usu_es = 24 Then 'adminPanel
            ValidarPrivilegios = False
            ' For role 24, each listed code reads its own flag position, from 0 to 26. Position
            ' order does not follow ubica order, so adding a code means choosing a new position
            ' and extending every role-24 flag string to match.
            Select Case ubica
                Case 1 'pAG_Pcom
                    If CalcPrivilegios(ListoVolv, 0) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                ' Codes 9 and 84 share flag position 1, so they are always granted or denied
                ' together.
                Case 9, 84 'pVerInforme, 84=pantalla cierre caja
                    If CalcPrivilegios(ListoVolv, 1) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 35 'pAdmPanel
                    If CalcPrivilegios(ListoVolv, 2) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 33 'pElimFac
                    If CalcPrivilegios(ListoVolv, 3) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 47 'pModifFac
                    If CalcPrivilegios(ListoVolv, 4) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 48 'pNotCrdto
                    If CalcPrivilegios(ListoVolv, 5) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 51 'pNotEntg 
                    If CalcPrivilegios(ListoVolv, 6) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 29 'pEntVent
                    If CalcPrivilegios(ListoVolv, 7) Then ValidarPrivilegios = True Else ValidarPrivilegios = False


                Case 58 'pImpF 
                    If CalcPrivilegios(ListoVolv, 8) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 8 'pImpC
                    If CalcPrivilegios(ListoVolv, 9) Then ValidarPrivilegios = True Else ValidarPrivilegios = False

                Case 59 'pAgreg
                    If CalcPrivilegios(ListoVolv, 10) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 57
                    If CalcPrivilegios(ListoVolv, 11) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 60
                    If CalcPrivilegios(ListoVolv, 12) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 55
                    If CalcPrivilegios(ListoVolv, 13) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 43
                    If CalcPrivilegios(ListoVolv, 14) Then ValidarPrivilegios = True Else ValidarPrivilegios = False

                Case 11 'pAnla
                    If CalcPrivilegios(ListoVolv, 15) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 72 'pAbmAr
                    If CalcPrivilegios(ListoVolv, 16) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 80 'pAvanz
                    If CalcPrivilegios(ListoVolv, 17) Then ValidarPrivilegios = True Else ValidarPrivilegios = False

                Case 70 'set precio reng ven
                    If CalcPrivilegios(ListoVolv, 18) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 89 'set precio reng compr
                    If CalcPrivilegios(ListoVolv, 19) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 90
                    If CalcPrivilegios(ListoVolv, 20) Then ValidarPrivilegios = True Else ValidarPrivilegios = False


                Case 41 'promo Pcom
                    If CalcPrivilegios(ListoVolv, 21) Then ValidarPrivilegios = True Else ValidarPrivilegios = False

                Case 113
                    If CalcPrivilegios(ListoVolv, 22) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 105
                    If CalcPrivilegios(ListoVolv, 23) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 12
                    If CalcPrivilegios(ListoVolv, 24) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 36
                    If CalcPrivilegios(ListoVolv, 25) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 121
                    If CalcPrivilegios(ListoVolv, 26) Then ValidarPrivilegios = True Else ValidarPrivilegios = False

                ' These codes are refused to role 24 whatever its flags say.
                Case 3, 26, 27, 28, 50, 69, 71, 77, 79, 85, 88
                    'pOpenform, pRecalc_ImgFolder, pRecalAutoNumerac, pRecalcDatosFactActComp, 
                    'pRecalrefill, pRecalrecom, pRecalProduc, pRecalImpo_Pcom = 11 elem
                    ValidarPrivilegios = False

                ' Unlike the other roles, role 24 is allowed any ubica not listed above. A new
                ' action code is therefore open to this role until a Case is added for it.
                Case Else
                    ValidarPrivilegios = True
            End Select
        ElseIf Usu_es = 23 Then 'consultantes
            ValidarPrivilegios = False
            ' Role 23 reads a single flag, position 1 for code 1000. Every other code comes from
            ' the fixed allow list below, and the rest are refused.
            Select Case ubica
                Case 1000
                    If CalcPrivilegios(ListoVolv, 1) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                ' Granted to role 23 without any flag.
                Case 2, 7, 10, 14, 17, 18, 20, 31, 34, 37, 38, 40, 49, 70, 74, 75, 78, 80, 81, 83, 102, 103, 108
                    ValidarPrivilegios = True
                Case Else
                    ValidarPrivilegios = False
            End Select
        ElseIf Usu_es = 22 Then 'admins
            ' For role 22 the codes map to flag positions 0 through 44, one position each. A
            ' role-22 flag string shorter than 45 characters makes the lookup throw for the codes
            ' whose positions fall past its end, for example ubica 120 at position 44.
            ValidarPrivilegios = False
            'Privilegio no posible: '5' nc; '6' ne'
            Select Case ubica
                ' The same ubica reads a different position depending on the role. Here 22 reads
                ' position 0, while for role 19 it reads position 2. Each role's flag string
                ' therefore has its own layout.
                Case 22
                    If CalcPrivilegios(ListoVolv, 0) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 78
                    If CalcPrivilegios(ListoVolv, 1) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 24
                    If CalcPrivilegios(ListoVolv, 2) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 76
                    If CalcPrivilegios(ListoVolv, 3) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 25
                    If CalcPrivilegios(ListoVolv, 4) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 41
                    If CalcPrivilegios(ListoVolv, 5) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 21
                    If CalcPrivilegios(ListoVolv, 6) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 16
                    If CalcPrivilegios(ListoVolv, 7) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 66
                    If CalcPrivilegios(ListoVolv, 8) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 20
                    If CalcPrivilegios(ListoVolv, 9) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 75
                    If CalcPrivilegios(ListoVolv, 10) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 81
                    If CalcPrivilegios(ListoVolv, 11) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 10
                    If CalcPrivilegios(ListoVolv, 12) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 67
                    If CalcPrivilegios(ListoVolv, 13) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 2
                    If CalcPrivilegios(ListoVolv, 14) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 63
                    If CalcPrivilegios(ListoVolv, 15) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 31
                    If CalcPrivilegios(ListoVolv, 16) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 42
                    If CalcPrivilegios(ListoVolv, 17) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 52
                    If CalcPrivilegios(ListoVolv, 18) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 30
                    If CalcPrivilegios(ListoVolv, 19) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 86
                    If CalcPrivilegios(ListoVolv, 20) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 87
                    If CalcPrivilegios(ListoVolv, 21) Then ValidarPrivilegios = True Else ValidarPrivilegios = False

                Case 92
                    If CalcPrivilegios(ListoVolv, 22) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 99
                    If CalcPrivilegios(ListoVolv, 23) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 103
                    If CalcPrivilegios(ListoVolv, 24) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                ' Codes 1000, 1001 and 1002 sit among the ordinary codes at positions 25, 35 and
                ' 32. Positions are assigned in the order the cases are written, not by code
                ' value.
                Case 1000
                    If CalcPrivilegios(ListoVolv, 25) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 111
                    If CalcPrivilegios(ListoVolv, 26) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 17
                    If CalcPrivilegios(ListoVolv, 27) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 37
                    If CalcPrivilegios(ListoVolv, 28) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 108
                    If CalcPrivilegios(ListoVolv, 29) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 114
                    If CalcPrivilegios(ListoVolv, 30) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 115
                    If CalcPrivilegios(ListoVolv, 31) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 1002
                    If CalcPrivilegios(ListoVolv, 32) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 116
                    If CalcPrivilegios(ListoVolv, 33) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 117
                    If CalcPrivilegios(ListoVolv, 34) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 1001
                    If CalcPrivilegios(ListoVolv, 35) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 118
                    If CalcPrivilegios(ListoVolv, 36) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
               
                Case 23
                    If CalcPrivilegios(ListoVolv, 37) Then ValidarPrivilegios = True Else ValidarPrivilegios = False

                Case 119
                    If CalcPrivilegios(ListoVolv, 38) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 94
                    If CalcPrivilegios(ListoVolv, 39) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 106
                    If CalcPrivilegios(ListoVolv, 40) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 104
                    If CalcPrivilegios(ListoVolv, 41) Then ValidarPrivilegios = True Else ValidarPrivilegios = False


                Case 5
                    If CalcPrivilegios(ListoVolv, 42) Then ValidarPrivilegios = True Else ValidarPrivilegios = False

                Case 13 'histor pre compr
                    If CalcPrivilegios(ListoVolv, 43) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                ' Shares the comment of code 13 but reads a separate flag, position 44 rather than
                ' 43, so the two codes can be granted independently.
                Case 120 'histor pre compr
                    If CalcPrivilegios(ListoVolv, 44) Then ValidarPrivilegios = True Else ValidarPrivilegios = False

                ' Codes not listed are refused to role 22, so a new action stays closed to this
                ' role until it gets a case and a flag position.
                Case Else
                    ValidarPrivilegios = False
            End Select

        ElseIf Usu_es = 20 Then 'operarios
            ValidarPrivilegios = False

            ' Role 20 reads no flags. Access comes only from this fixed list, so granting an extra
            ' code to this role means editing the list rather than the stored flag string.
            Select Case ubica
                Case 1, 2, 3, 4, 6, 26, 27, 28, 38, 45, 49, 50, 51, 54, 57, 60, 64, 69, 71, 76, 77, 82, 85, 86
                    ValidarPrivilegios = True
                Case Else
                    ValidarPrivilegios = False
            End Select
        ElseIf Usu_es = 19 Then 'Usu_Parc_facComp_y_Elim_Fact
            ValidarPrivilegios = False

            ' Role 19 uses positions 1 through 43. Positions 0 and 13 are not read by any of its
            ' cases, so those characters in its flag string have no effect here.
            Select Case ubica
                Case 42
                    If CalcPrivilegios(ListoVolv, 1) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 22
                    If CalcPrivilegios(ListoVolv, 2) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 86
                    If CalcPrivilegios(ListoVolv, 3) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 78
                    If CalcPrivilegios(ListoVolv, 4) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 87
                    If CalcPrivilegios(ListoVolv, 5) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 20
                    If CalcPrivilegios(ListoVolv, 6) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 5
                    If CalcPrivilegios(ListoVolv, 7) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 75
                    If CalcPrivilegios(ListoVolv, 8) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 2
                    If CalcPrivilegios(ListoVolv, 9) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 1002
                    If CalcPrivilegios(ListoVolv, 10) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 7
                    If CalcPrivilegios(ListoVolv, 11) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 62
                    If CalcPrivilegios(ListoVolv, 12) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 10
                    ' Code 10 jumps from position 12 to 14, leaving 13 unread by this role.
                    If CalcPrivilegios(ListoVolv, 14) Then ValidarPrivilegios = True Else ValidarPrivilegios = False

                Case 115
                    If CalcPrivilegios(ListoVolv, 15) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 1001
                    If CalcPrivilegios(ListoVolv, 16) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 55
                    If CalcPrivilegios(ListoVolv, 17) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 112
                    If CalcPrivilegios(ListoVolv, 18) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 63
                    If CalcPrivilegios(ListoVolv, 19) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 92
                    If CalcPrivilegios(ListoVolv, 20) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 31
                    If CalcPrivilegios(ListoVolv, 21) Then ValidarPrivilegios = True Else ValidarPrivilegios = False

                Case 99
                    If CalcPrivilegios(ListoVolv, 22) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 103
                    If CalcPrivilegios(ListoVolv, 23) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 111
                    If CalcPrivilegios(ListoVolv, 24) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 17
                    If CalcPrivilegios(ListoVolv, 25) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 1000
                    If CalcPrivilegios(ListoVolv, 26) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 24
                    If CalcPrivilegios(ListoVolv, 27) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 37
                    If CalcPrivilegios(ListoVolv, 28) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 108
                    If CalcPrivilegios(ListoVolv, 29) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 113
                    If CalcPrivilegios(ListoVolv, 30) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 114
                    If CalcPrivilegios(ListoVolv, 31) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 116
                    If CalcPrivilegios(ListoVolv, 32) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 117
                    If CalcPrivilegios(ListoVolv, 33) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 118
                    If CalcPrivilegios(ListoVolv, 34) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 23
                    If CalcPrivilegios(ListoVolv, 35) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 94
                    If CalcPrivilegios(ListoVolv, 36) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 106
                    If CalcPrivilegios(ListoVolv, 37) Then ValidarPrivilegios = True Else ValidarPrivilegios = False


                Case 12
                    If CalcPrivilegios(ListoVolv, 38) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 36
                    If CalcPrivilegios(ListoVolv, 39) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 11
                    If CalcPrivilegios(ListoVolv, 40) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 70
                    If CalcPrivilegios(ListoVolv, 41) Then ValidarPrivilegios = True Else ValidarPrivilegios = False

                Case 13 'histor pre compr
                    If CalcPrivilegios(ListoVolv, 42) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 120 'histor pre compr
                    ' Codes 13 and 120 read the last two positions, 42 and 43, so a role-19 flag
                    ' string needs at least 44 characters for them to be looked up without
                    ' throwing.
                    If CalcPrivilegios(ListoVolv, 43) Then ValidarPrivilegios = True Else ValidarPrivilegios = False


                ' Any code not listed is refused to role 19.
                Case Else
                    ValidarPrivilegios = False
            End Select
        Else
            ' Any prefix other than 25, 24, 23, 22, 20 and 19 lands here.
            ValidarPrivilegios = False

            ' This fallback reads flag positions 0 through 16, so its flag string needs at least
            ' 17 characters for every listed code.
            Select Case ubica
                Case 22
                    If CalcPrivilegios(ListoVolv, 0) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 78
                    If CalcPrivilegios(ListoVolv, 1) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 24
                    If CalcPrivilegios(ListoVolv, 2) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 20
                    If CalcPrivilegios(ListoVolv, 3) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 81
                    If CalcPrivilegios(ListoVolv, 4) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 76
                    If CalcPrivilegios(ListoVolv, 5) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 25
                    If CalcPrivilegios(ListoVolv, 6) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 21
                    If CalcPrivilegios(ListoVolv, 7) Then ValidarPrivilegios = True Else ValidarPrivilegios = False


                Case 86
                    If CalcPrivilegios(ListoVolv, 8) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 87
                    If CalcPrivilegios(ListoVolv, 9) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 99
                    If CalcPrivilegios(ListoVolv, 10) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 1000
                    If CalcPrivilegios(ListoVolv, 11) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 111
                    If CalcPrivilegios(ListoVolv, 12) Then ValidarPrivilegios = True Else ValidarPrivilegios = False

                Case 118
                    If CalcPrivilegios(ListoVolv, 13) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 23
                    If CalcPrivilegios(ListoVolv, 14) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 119
                    If CalcPrivilegios(ListoVolv, 15) Then ValidarPrivilegios = True Else ValidarPrivilegios = False
                Case 106
                    If CalcPrivilegios(ListoVolv, 16) Then ValidarPrivilegios = True Else ValidarPrivilegios = False


                ' Unlisted codes are refused in this fallback, matching every role except 24 and
                ' 25.
                Case Else
                    ValidarPrivilegios = False
            End Select
        End If

    End Function

End Module
