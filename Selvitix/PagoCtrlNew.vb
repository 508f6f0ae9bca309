<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PagoCtrlNew
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers elsewhere in this partial class bind to these controls through
    ''' Handles clauses. Friend scope means any code in the same assembly can read or set each
    ''' control directly, so renaming one can affect code outside this form.
    ''' </summary>
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegresarAVentasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread through the message loop. A Tick handler
    ''' can therefore touch these controls directly, but slow work inside it freezes the form until
    ''' the handler returns.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    ''' <summary>
    ''' A single ToolTip component serves the whole form, and the tip text for each control is
    ''' registered on it with SetToolTip.
    ''' </summary>
    Friend WithEvents tpl1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' A TableLayoutPanel places its children by row and column cell rather than by their Location,
    ''' so moving a control means changing its cell.
    ''' </summary>
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblDocObjeto As System.Windows.Forms.Label
    Friend WithEvents LblNrodoc As System.Windows.Forms.Label
    Friend WithEvents LblPagosPrevios As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LblFechaInicio As System.Windows.Forms.Label
    Friend WithEvents LblDeudaInicial As System.Windows.Forms.Label
    Friend WithEvents LblAmbito As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblcodigoclass As System.Windows.Forms.Label
    Friend WithEvents lblfila As System.Windows.Forms.Label
    Friend WithEvents lbllocalid As System.Windows.Forms.Label
    Friend WithEvents LblEntraoSale As System.Windows.Forms.Label
    Friend WithEvents chkrecibo As System.Windows.Forms.CheckBox
    Friend WithEvents LblRegistarenMOneda As System.Windows.Forms.Label
    Friend WithEvents LblTotSaldoAFavor As System.Windows.Forms.Label
    Friend WithEvents LblPedidoE As System.Windows.Forms.Label
    Friend WithEvents LblTipoDoc As System.Windows.Forms.Label
    Friend WithEvents LblNewParametrosX As System.Windows.Forms.Label
    Friend WithEvents lblexplico As System.Windows.Forms.Label
    Friend WithEvents LblOperador As System.Windows.Forms.Label
    Friend WithEvents LblEstation As System.Windows.Forms.Label
    Friend WithEvents LblCondicionarMonedas As System.Windows.Forms.Label
    Friend WithEvents LblCedulaNro As System.Windows.Forms.Label
    Friend WithEvents LblTasaCambio As System.Windows.Forms.Label

End Class
