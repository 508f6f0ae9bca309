Imports Selvitix.ClasesCalvidor.ClasesPropias
Imports Selvitix.Entidades.Compras
Imports Selvitix.Entidades.Gestion_doc
Imports Selvitix.Entidades.GestionClientesProductos
Imports Selvitix.Entidades.Retenciones

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class RetMcpalEmite
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This container is for designer components that are not controls and so are not disposed with
    ''' the Controls collection, such as ToolTip1. It is Nothing until something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' From here on the types use short names instead of the full System.Windows.Forms path. They
    ''' resolve only through an import in scope. If one of the Selvitix namespaces imported above
    ''' ever declares a type with the same name, these declarations become ambiguous.
    ''' </summary>
    Friend WithEvents Label37 As Label
    Friend WithEvents Label42 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents lblIdProveedor As Label
    Friend WithEvents lblmail As Label
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents lblNroComprobante As ToolStripLabel
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents TableLayoutPanel8 As TableLayoutPanel
    Friend WithEvents txtDateEntrega As DateTimePicker
    Friend WithEvents Label5 As Label
    Friend WithEvents lblInforma As Label
    Friend WithEvents lblClonTotalDoc As Label
    Friend WithEvents lblClonSujeto As Label
    Friend WithEvents lblVinculoMain As Label
    Friend WithEvents lblRefDoc As Label
    Friend WithEvents TlAnular As ToolStripButton
    Friend WithEvents ToolStripSeparator11 As ToolStripSeparator
    Friend WithEvents lblControlDig As Label

    ''' <summary>
    ''' These plain Private fields hold form state and are not designer controls. Integer and Short
    ''' fields start at 0 and the Boolean at False. The String fields start as Nothing, so code that
    ''' reads them before assigning must allow for Nothing.
    ''' </summary>
    Private slrow As Integer
    Private slrow1 As Integer
    Private contar As Integer
    Private Mofica_aqui As Boolean
    Private Nc2 As String
    Private nvalroioiro As String
    ''' <summary>
    ''' Short holds only -32,768 to 32,767. A larger Integer assigned here through CShort or an
    ''' implicit conversion throws OverflowException instead of wrapping.
    ''' </summary>
    Private Nnuevo As Short

End Class
