''' <summary>
''' Shows an on-screen keyboard, either the full layout or only a number pad, that types into
''' another window by activating it by title and sending keystrokes with SendKeys. The caller runs
''' PrepararKeyBoard first: it picks the layout, loads saved window sizes from a small settings file
''' and stores the target title that every key press then uses through SendCommand. Character
''' buttons share one handler that sends their caption, so caps and shift work by changing the case
''' of the keypad captions. Resizing records the size for the current mode, and closing writes all
''' four sizes back only after a resize.
''' </summary>
Public Class KeyboardNew

    Sub New()
        InitializeComponent()
        ' Double buffering, painting only in WM_PAINT and redrawing on resize keep the resizable
        ' key grid from flickering.
        SetStyle(ControlStyles.DoubleBuffer, True)
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        SetStyle(ControlStyles.UserPaint, True)
        SetStyle(ControlStyles.SupportsTransparentBackColor, False)
        Me.SetStyle(ControlStyles.Opaque, False)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)

        Me.btNumberAndLetterInit()
    End Sub
    ''' <summary>
    ''' Wires the character keys to one shared handler, which sends whatever caption the button
    ''' shows at that moment.
    ''' </summary>
    Private Sub btNumberAndLetterInit()
        AddHandler Bt0.Click, AddressOf Me.bt_Assing
        AddHandler Bt1.Click, AddressOf Me.bt_Assing
        AddHandler Bt2.Click, AddressOf Me.bt_Assing
        AddHandler Bt3.Click, AddressOf Me.bt_Assing
        AddHandler Bt4.Click, AddressOf Me.bt_Assing
        AddHandler Bt5.Click, AddressOf Me.bt_Assing
        AddHandler Bt6.Click, AddressOf Me.bt_Assing
        AddHandler Bt7.Click, AddressOf Me.bt_Assing
        AddHandler Bt8.Click, AddressOf Me.bt_Assing
        AddHandler Bt9.Click, AddressOf Me.bt_Assing

        AddHandler Btq.Click, AddressOf Me.bt_Assing
        AddHandler Btw.Click, AddressOf Me.bt_Assing
        AddHandler Bte.Click, AddressOf Me.bt_Assing
        AddHandler Btr.Click, AddressOf Me.bt_Assing
        AddHandler Btt.Click, AddressOf Me.bt_Assing
        AddHandler Bty.Click, AddressOf Me.bt_Assing
        AddHandler Btu.Click, AddressOf Me.bt_Assing
        AddHandler Bti.Click, AddressOf Me.bt_Assing
        AddHandler Bto.Click, AddressOf Me.bt_Assing

        AddHandler Bta.Click, AddressOf Me.bt_Assing
        AddHandler Bts.Click, AddressOf Me.bt_Assing
        AddHandler Btd.Click, AddressOf Me.bt_Assing
        AddHandler Btf.Click, AddressOf Me.bt_Assing
        AddHandler Btg.Click, AddressOf Me.bt_Assing
        AddHandler Bth.Click, AddressOf Me.bt_Assing
        AddHandler Btj.Click, AddressOf Me.bt_Assing
        AddHandler Btk.Click, AddressOf Me.bt_Assing
        AddHandler Btl.Click, AddressOf Me.bt_Assing

        AddHandler Btz.Click, AddressOf Me.bt_Assing
        AddHandler Btx.Click, AddressOf Me.bt_Assing
        AddHandler Btc.Click, AddressOf Me.bt_Assing
        AddHandler Btv.Click, AddressOf Me.bt_Assing
        AddHandler Btb.Click, AddressOf Me.bt_Assing
        AddHandler Btn.Click, AddressOf Me.bt_Assing
        AddHandler Btm.Click, AddressOf Me.bt_Assing

        AddHandler Btp.Click, AddressOf Me.bt_Assing
        AddHandler btCom.Click, AddressOf Me.bt_Assing
        AddHandler btArroba.Click, AddressOf Me.bt_Assing

    End Sub
    Private Sub bt_Assing(sender As Object, e As EventArgs)
        Dim btn As Button = TryCast(sender, Button)
        ' The key text is sent as shown on the button, so the letter case follows the caps and
        ' shift keys.
        SendCommand(btn.Text)
        ' A shift press lasts for one key. Example: with caps off, shift makes the captions upper
        ' case; pressing A sends "A", clears ShiftOn and turns the captions back to lower case.
        If ShiftOn Then
            ShiftOn = False
            ConvertirMayus()
        End If
    End Sub
    ''' <summary>
    ''' True while the keypad captions are upper case; ConvertirMayus flips it on every call.
    ''' </summary>
    Dim Mayus1 As Boolean = False
    ''' <summary>
    ''' True between a shift press and the next character key.
    ''' </summary>
    Dim ShiftOn As Boolean = False
    Friend Sub PrepararKeyBoard(ByVal KeyOrNumPad As Boolean, ByVal NombreFormRecibe As String)
        SoyumpadNow = KeyOrNumPad
        ' The settings file is read in both modes.
        LocalIniciaConf()
        ' Number-pad mode starts at the numpad panel's width, collapses the first column of the
        ' outer table and disables the full keyboard; a saved size replaces this only if both its
        ' width and height are positive.
        If KeyOrNumPad = True Then
            Me.Width = TlNUmPad.Width
            TfullKeyAll.ColumnStyles(0).Width = 0
            TlKeyboard.Enabled = False
            If wNumpad > 0 And hNumpad > 0 Then
                Me.Width = wNumpad
                Me.Height = hNumpad
            End If

        Else 'is a keyboard
            If wKeyfull > 0 And hKeyfull > 0 Then
                Me.Width = wKeyfull
                Me.Height = hKeyfull
            End If


        End If
        ' Cleared so that sizes loaded from the file are written back only if the user resizes
        ' again.
        editarManual = False
        ' Window title that SendCommand activates before each keystroke.
        NombreFormActoaRecibir = NombreFormRecibe

    End Sub
    ''' <summary>
    ''' Saved sizes for each mode; 0 means none was saved, so the layout keeps its default size.
    ''' </summary>
    Dim wNumpad As Integer = 0
    Dim hNumpad As Integer = 0
    Dim wKeyfull As Integer = 0
    Dim hKeyfull As Integer = 0
    Dim editarManual As Boolean = False
    Dim SoyumpadNow As Boolean = False
    Dim NombreFormActoaRecibir As String
    ''' <summary>
    ''' The text is SendKeys input, so brace codes such as {ENTER} become keys, and characters such
    ''' as + ^ % ~ act as modifiers rather than literal text. Any failure, such as no window having
    ''' that title, is swallowed and the key is lost.
    ''' </summary>
    Private Sub SendCommand(ByVal command As String)
        Try
            AppActivate(NombreFormActoaRecibir)
            SendKeys.Send(command)

        Catch ex As Exception

        End Try
        Exit Sub
    End Sub


    Private Sub KeyBoardm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Sizes are written only if a resize happened after PrepararKeyBoard.
        If editarManual Then LocalSaveConfig()
        Dispose()

    End Sub
    ''' <summary>
    ''' guarda la info en la local
    ''' </summary>
    Private Sub LocalSaveConfig()

        Try
            Dim rutaconfigKeyboardnum As String = ModMain.RutaLocal.ToString + "nkeySetfg.DAT"


            ' Each size goes on its own line with an x prefix, in the order numpad width, numpad
            ' height, full width, full height. LocalIniciaConf reads them back by position.
            ' Example: a numpad width of 420 becomes the line x420.
            FileOpen(1, rutaconfigKeyboardnum, OpenMode.Output)
            PrintLine(1, "x" & CStr(wNumpad))
            PrintLine(1, "x" & CStr(hNumpad))
            PrintLine(1, "x" & CStr(wKeyfull))
            PrintLine(1, "x" & CStr(hKeyfull))

            FileClose(1)

        Catch ex As Exception
            ' Releases file number 1 after a failed write so that a later FileOpen on that number
            ' can succeed.
            FileClose(1)


        End Try


    End Sub
    Private Sub LocalIniciaConf()

        Dim rutaconfigKeyboardnum As String = ModMain.RutaLocal.ToString + "nkeySetfg.DAT"
        ' With no settings file, all four sizes stay at 0 and the default layout sizes are used.
        If My.Computer.FileSystem.FileExists(rutaconfigKeyboardnum) = False Then
            Exit Sub
        End If
        Dim VLinea As String
        ' Holds at most 11 lines. A longer file overflows the array and ends in the catch, and no
        ' size is applied because the values are assigned only after the loop.
        Dim ArrayConfig(10) As String
        Dim cont As Integer
        Try

            FileOpen(1, rutaconfigKeyboardnum, OpenMode.Input)
            Do While Not EOF(1)
                VLinea = LineInput(1)
                ' Mid from position 2 drops the x prefix, so x420 gives 420.
                ArrayConfig(cont) = Mid(VLinea, 2)
                cont = cont + 1
            Loop
            FileClose(1)
            ' Val returns 0 for blank or non-numeric text, so such entries and non-positive ones
            ' leave the current value unchanged.
            If Val(ArrayConfig(0)) > 0 Then wNumpad = CInt(Val(ArrayConfig(0)))
            If Val(ArrayConfig(1)) > 0 Then hNumpad = CInt(Val(ArrayConfig(1)))
            If Val(ArrayConfig(2)) > 0 Then wKeyfull = CInt(Val(ArrayConfig(2)))
            If Val(ArrayConfig(3)) > 0 Then hKeyfull = CInt(Val(ArrayConfig(3)))



        Catch ex As Exception
            FileClose(1)

        End Try
    End Sub

    Private Sub KeyBoardm_ResizeEnd(sender As Object, e As EventArgs) Handles MyBase.ResizeEnd
        ' Only the current mode's pair is updated. The other pair keeps its loaded values, and
        ' both pairs are written on close.
        If SoyumpadNow Then
            wNumpad = Me.Width
            hNumpad = Me.Height
        Else 'keyfull
            wKeyfull = Me.Width
            hKeyfull = Me.Height

        End If
        editarManual = True

    End Sub

    Private Sub BtIntroNUm_Click(sender As Object, e As EventArgs) Handles BtIntroNUm.Click
        SendCommand("{ENTER}")

    End Sub
    Private Sub BtEnter_Click(sender As Object, e As EventArgs) Handles BtEnter.Click
        SendCommand("{ENTER}")

    End Sub

    Private Sub Button30_Click(sender As Object, e As EventArgs) Handles Button30.Click
        SendCommand("{BACKSPACE}")


    End Sub
    Private Sub BtDel_Click(sender As Object, e As EventArgs) Handles BtDel.Click
        SendCommand("{BACKSPACE}")

    End Sub

    Private Sub BtSpace_Click(sender As Object, e As EventArgs) Handles BtSpace.Click
        SendCommand(" ")
    End Sub
    Private Sub BtComa_Click(sender As Object, e As EventArgs) Handles BtComa.Click
        SendCommand(",")
    End Sub
    Private Sub BtDotL_Click(sender As Object, e As EventArgs) Handles BtDotL.Click
        SendCommand(".")
    End Sub
    Private Sub Dtunderscore_Click(sender As Object, e As EventArgs) Handles Dtunderscore.Click
        SendCommand("_")
    End Sub
    Private Sub Btasterist_Click(sender As Object, e As EventArgs)
        SendCommand("*")
    End Sub
    Private Sub Btl_barra_Click(sender As Object, e As EventArgs) Handles Btl_barra.Click
        SendCommand("-")
    End Sub
    Private Sub BtArroba_Click(sender As Object, e As EventArgs) Handles btArroba.Click
        SendCommand("@")
    End Sub
    Private Sub BtMayus_Click(sender As Object, e As EventArgs) Handles BtMayus.Click
        ' Caps changes the case without setting ShiftOn, so it stays in effect until pressed
        ' again.
        ConvertirMayus()
    End Sub
    Public Sub ConvertirMayus()
        Dim ctlKey As Control
        For Each ctlKey In TlKeypad.Controls
            ' Only single-character captions change case, so word-labelled keys keep their text,
            ' and buttons outside TlKeypad are never touched.
            If TypeOf ctlKey Is Button And ctlKey.Text.Length = 1 Then
                If Mayus1 Then
                    ctlKey.Text = ctlKey.Text.ToLower
                Else
                    ctlKey.Text = ctlKey.Text.ToUpper
                End If

            End If
        Next
        ' The flag is flipped once after the loop, so each call switches all letter captions and
        ' the flag together.
        Mayus1 = Not Mayus1
    End Sub

    Private Sub BtEsc_Click(sender As Object, e As EventArgs) Handles BtEsc.Click
        SendCommand("{ESC}")
    End Sub


    Private Sub BtShifLeft_Click(sender As Object, e As EventArgs) Handles BtShifLeft.Click
        ' Pressing shift twice cancels it, because both the flag and the captions toggle back.
        ShiftOn = Not ShiftOn
        ConvertirMayus()
    End Sub

    Private Sub KeyboardNew_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub BtDot_Click(sender As Object, e As EventArgs) Handles BtDot.Click
        SendCommand(".")

    End Sub
End Class
