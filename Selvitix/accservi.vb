' Declares the fields of a Windows Forms form that the designer manages: a set of menu items, and
' two tool strips holding labels, separators, two text boxes and several buttons. It also declares
' one integer field that sits outside that set. The DesignerGenerated attribute marks the class
' for the Windows Forms designer. The WithEvents modifier on each control field lets any handler
' declared with a Handles clause on that field receive the control's events.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class accservi
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field is Nothing until an instance is assigned to it. Assigning a new
    ''' control detaches Handles-clause handlers from the old object and attaches them to the new
    ''' one, so replacing a control by assignment keeps its handlers bound.
    ''' </summary>
    Friend WithEvents DefinirSoloElPrecioDeVenta1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefinirSoloElPrecioDeCostoFacturaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TodosLosProductosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Generic numbered names such as this one carry no meaning of their own, and renaming the
    ''' field breaks every Handles clause or statement that refers to it by this name.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MonedaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnudefine1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnudefine2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnudefine3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedondearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GananciaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AplicarUnRedondeoTodosLosPreciosDeVentaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GarantíaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents lblaa1 As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' ToolStripTextBox gives its content as a String through its Text property, so any value read
    ''' from it must be converted before numeric use.
    ''' </summary>
    Friend WithEvents txtfilt1 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblaa2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtfilt2 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlcheck As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblresultado As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblqueencontre As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents lblwhat As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlapplic As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlprint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlexport As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' At class level, Dim declares a Private field. As an Integer it starts at 0, and unlike the
    ''' control fields it has no WithEvents, so no handler can be bound to it.
    ''' </summary>
    Dim slrow As Integer
End Class
