' Declares the controls of a Windows Forms window, plus a few integer fields, as one part of a
' partial class that derives from Form. Each control is held in a Friend WithEvents field. Friend
' lets any code in the same assembly reach the control, and WithEvents lets any method of the
' class bind to its events through a Handles clause. The controls include a menu bar, tool strips
' with buttons and labels, two tab controls with pages, text boxes, labels, a combo box, a data
' grid and a group box. The fields at the end hold state that every method of the class shares
' across calls.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class iServicios
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each of these fields is Nothing until the form's initialization assigns a control to it, and
    ''' using one before then raises a NullReferenceException. Because the fields are WithEvents,
    ''' assigning a new control detaches any Handles-bound handlers from the old control and
    ''' attaches them to the new one.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BuscarPorListadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EdiciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModificarYAgregarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliminarProductoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModificarCódigoDeProductoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents button2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnrevisar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdsalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdcancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btninicia As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A TextBox's Text is always a string. Reading a number from it needs parsing, and CDbl or
    ''' CInt on an empty or non-numeric entry throws an InvalidCastException.
    ''' </summary>
    Friend WithEvents txtgarantia As System.Windows.Forms.TextBox
    Friend WithEvents txtextras As System.Windows.Forms.TextBox
    Friend WithEvents txtdescribe As System.Windows.Forms.TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents lblutimafecha As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtsearch As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtcode As System.Windows.Forms.TextBox
    Friend WithEvents CancelarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GuardarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DuplicarImagenDeProductoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtdepartamento As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkcomifull As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtprecio1 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblhoytotal As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents lblhoysale As System.Windows.Forms.Label
    Friend WithEvents lblhoyentratotal As System.Windows.Forms.Label
    Friend WithEvents Label150 As System.Windows.Forms.Label
    Friend WithEvents lblcostohistoric As System.Windows.Forms.Label
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents lblcostofullMain As System.Windows.Forms.Label
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents lblbcambio As System.Windows.Forms.Label
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents lblCostoOtrMoney As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents lblpcosto1 As System.Windows.Forms.Label
    Friend WithEvents lblcfor As System.Windows.Forms.Label
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents lblenfact As System.Windows.Forms.Label
    Friend WithEvents txtprcosto2 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblprcosto2 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtprcosto1 As System.Windows.Forms.TextBox
    Friend WithEvents lblprcosto1 As System.Windows.Forms.Label
    Friend WithEvents txtcostfact As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ComboBox has SelectedIndex -1 when no item is chosen. At that point SelectedItem is
    ''' Nothing, so code that reads it must allow for that case.
    ''' </summary>
    Friend WithEvents cmbmonedappal As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    ''' <summary>
    ''' Declaring this drop-down button attaches no items to it. It shows only what is placed in its
    ''' DropDownItems collection.
    ''' </summary>
    Friend WithEvents cmdnuevoaparta As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents Ultimos10MovimientosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MesActualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MesAnteriorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AñoActualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AñoAnteriorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlprt1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlexport As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A ToolStripLabel only displays text or an image. It does not take focus, unlike a TextBox.
    ''' </summary>
    Friend WithEvents lblquebusca As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' A DataGridView shows either rows from a bound DataSource or rows added directly. Adding rows
    ''' directly throws an InvalidOperationException while a DataSource is set.
    ''' </summary>
    Friend WithEvents dbhistoric As System.Windows.Forms.DataGridView
    Friend WithEvents AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblvtasalocal As System.Windows.Forms.Label
    Friend WithEvents chkKeepThird As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A GroupBox is a container. Setting its Enabled or Visible to False also disables or hides
    ''' every control placed inside it.
    ''' </summary>
    Friend WithEvents frmThird As System.Windows.Forms.GroupBox
    Friend WithEvents lblidTerceros As System.Windows.Forms.Label
    Friend WithEvents cmdthirt As System.Windows.Forms.Button
    Friend WithEvents lblnameCustomer As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label

    ''' <summary>
    ''' A class-level Dim is Private. This Short starts at 0 and keeps its value for the life of the
    ''' form instance, not just for one call.
    ''' </summary>
    Dim esnuevo As Short
    ''' <summary>
    ''' cory and corx start at 0. Because they are fields, a value left by one method call is still
    ''' there on the next call unless it is reset.
    ''' </summary>
    Dim cory As Integer
    Dim corx As Integer
    ''' <summary>
    ''' These Integers share the same lifetime and start at 0. Each can hold at most 2,147,483,647,
    ''' and Visual Basic's default overflow checking raises an OverflowException if arithmetic on
    ''' them goes past that limit.
    ''' </summary>
    Dim itemsActuales As Integer
    Dim maxItems As Integer
    Dim ItemsImpresos As Integer
    Dim maximoTotal As Integer
    Dim slrow As Integer
End Class
