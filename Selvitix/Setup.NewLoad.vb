' Sets up the settings form on load: it colors the section headings, writes the tax-rate and
' currency captions from IVApais, Monex1 and Monex2, then runs the loaders that fill the controls.
' Finally it picks a date-format radio button by probing EformatTime and places the form near the
' screen's top-left.
Option Strict Off
Option Explicit On
Imports MySql.Data.MySqlClient
Partial Public Class Setup
    Inherits System.Windows.Forms.Form

    Dim Amar As New Prod_listados

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Setup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The section headings all get myColorDordaBex as it stands at load time.
        Label86.BackColor = myColorDordaBex
        Label83.BackColor = myColorDordaBex
        Label112.BackColor = myColorDordaBex
        Label101.BackColor = myColorDordaBex
        Label107.BackColor = myColorDordaBex
        Label99.BackColor = myColorDordaBex
        Label261.BackColor = myColorDordaBex
        Label135.BackColor = myColorDordaBex
        lblinternet1.BackColor = myColorDordaBex
        lblformatoseimp.BackColor = myColorDordaBex
        lblopciones1.BackColor = myColorDordaBex
        lbldisposi.BackColor = myColorDordaBex
        lblcorrela.BackColor = myColorDordaBex
        lblbasic.BackColor = myColorDordaBex
        lblespcolor.BackColor = myColorDordaBex


        Label69.Text = "1.1.35"
        ' With IVApais as "IVA", this reads "Tasa 1 (IVA) *"; the asterisk count tells the three
        ' rates apart.
        Label39.Text = "Tasa 1 (" & IVApais.ToString & ") *"
        Label40.Text = "Tasa 2 (" & IVApais.ToString & ") **"
        Label41.Text = "Tasa 3 (" & IVApais.ToString & ") ***"
        chkpreciossiniva.Text = "Precios de Venta con (" & IVApais.ToString & ") Incluido"
        lblmonedaa.Text = Monex1.ToString
        lblmonedab.Text = Monex2.ToString

        IniciarCaracterBalqrStar()
        CargarSetup()
        TraerCorrelativos()
        Local_Conf()
        Conf_Opt_local_Open()
        AbrirCF_CorreoLocal()
        CargarImagenes()


        ' A day-first date that comes back unchanged selects rbt1; any other result selects rbt2,
        ' so exactly one is checked.
        If EformatTime("31/12/2011") = "31/12/2011" Then
            rbt1.Checked = True
            rbt2.Checked = False
        Else
            rbt2.Checked = True
            rbt1.Checked = False
        End If

        ' Tag holds the message text as loaded, apart from later edits.
        TxtmensajeFacturayNotas.Tag = TxtmensajeFacturayNotas.Text
        ' Set last, so this position overrides any placement made while loading.
        Me.Location = New System.Drawing.Point(2, 4)
    End Sub

End Class
