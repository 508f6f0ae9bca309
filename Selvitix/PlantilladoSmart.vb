' Designer-generated partial form that declares the controls for a template layout screen:
' show/hide checkboxes for tax bases, percentages, retentions, totals and other document fields,
' toolstrip buttons and menu items, and two code textboxes. Below the controls it keeps two
' separate sets of pointer state, one for dragging a control and one for resizing a control, each
' pairing a start Point with the Control it acts on. Fixed constants set the border band width and
' the minimum width and height.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class PlantilladoSmart
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents, so any Handles clause on it binds automatically, and
    ''' assigning a new control to a field unhooks those handlers from the old one and hooks the new
    ''' one. Friend makes the controls reachable from anywhere in the assembly.
    ''' </summary>
    Friend WithEvents chkDetallesCondicionShow As CheckBox
    Friend WithEvents chkPiezasItem As CheckBox
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripDropDownButton2 As ToolStripDropDownButton
    Friend WithEvents MarcarTodosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DesmarcarTodosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents chkBaseImpPorcent2 As CheckBox
    Friend WithEvents chkImpuestoShow2 As CheckBox
    Friend WithEvents chkBaseImp2 As CheckBox
    Friend WithEvents chkImpuestoPercShow As CheckBox
    Friend WithEvents chkBaseImp4 As CheckBox
    Friend WithEvents chkBaseImpPorcent3 As CheckBox
    Friend WithEvents chkImpuestoShow3 As CheckBox
    Friend WithEvents chkBaseImp3 As CheckBox
    Friend WithEvents ChkRetISLR As CheckBox
    Friend WithEvents ChkRetTax As CheckBox
    Friend WithEvents chkImpuestoShowT4 As CheckBox
    Friend WithEvents chkBi4T As CheckBox
    Friend WithEvents chkBiPorcentT3 As CheckBox
    Friend WithEvents chkImpuestoShowT3 As CheckBox
    Friend WithEvents chkBi3T As CheckBox
    Friend WithEvents chkBiPorcentT2 As CheckBox
    Friend WithEvents chkImpuestoShowT2 As CheckBox
    Friend WithEvents chkBi2T As CheckBox
    Friend WithEvents chkBiPorcentT1 As CheckBox
    Friend WithEvents chkImpuestoShowT1 As CheckBox
    Friend WithEvents chkBi1T As CheckBox
    Friend WithEvents ChkExentoTShow As CheckBox
    Friend WithEvents chkExentoT As CheckBox
    Friend WithEvents chkTotalTShow As CheckBox
    Friend WithEvents chkTotalT As CheckBox
    Friend WithEvents tlExport As ToolStripButton
    Friend WithEvents tlCyadrc As ToolStripSplitButton
    Friend WithEvents ImprimirConCuadriculaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImprmirOriginalToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents lblStyle As ToolStripLabel
    Friend WithEvents TlIMportar As ToolStripButton
    Friend WithEvents Label6 As Label
    Friend WithEvents lblCoordenadas As ToolStripLabel
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents RestaurarPorDefectoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MoverTodosHastaAbajoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VerTodosHaciaArribaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents chkPlanillaImportShow As CheckBox
    Friend WithEvents chkPlanillaImport As CheckBox
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents MoverTodosUnPoquitoHaciaAbajoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents chkGnericWord As CheckBox
    Friend WithEvents lblNameObjeto As ToolStripLabel
    Friend WithEvents txtCodeCustomer As TextBox
    Friend WithEvents txtCodeEmterprise As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents chkGastosReemb As CheckBox

    ' Variables para el arrastre
    ''' <summary>
    ''' Point is a structure, so this holds its own copy of the coordinates. It reads (0,0) until a
    ''' drag sets it.
    ''' </summary>
    Private lastLocation As Point
    ''' <summary>
    ''' Holds Nothing until a drag assigns a control; paired with lastLocation as the drag state.
    ''' </summary>
    Private draggedObject As Control

    ' Variables para el redimensionamiento
    ''' <summary>
    ''' Also a Point copy, so it is (0,0) until a resize sets it.
    ''' </summary>
    Private resizeStartPoint As Point
    ''' <summary>
    ''' Holds Nothing until a resize assigns a control; kept apart from draggedObject, so drag state
    ''' and resize state can differ.
    ''' </summary>
    Private resizedObject As Control
    ''' <summary>
    ''' Const, so the value is fixed at compile time and copied into every use.
    ''' </summary>
    Private Const resizeBorderWidth As Integer = 5
    ''' <summary>
    ''' The minimums are twice resizeBorderWidth: a control at the minimum 10 spans exactly two
    ''' 5-wide border bands.
    ''' </summary>
    Private Const MIN_WIDTH As Integer = 10
    Private Const MIN_HEIGHT As Integer = 10

End Class
