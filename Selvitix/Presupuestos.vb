' Declares the controls and a few numeric state fields of a Windows Forms form, as one part of a
' partial class. Each control is declared WithEvents, so any method whose Handles clause names it
' is wired to that control's events automatically.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports DPFP
Imports DPFP.Capture
Imports DPFP.Processing
Imports System.Web.Script.Serialization
Imports System.Drawing.Printing
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Presupuestos
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These controls are Friend, so other code in the same assembly can read and change them
    ''' directly.
    ''' </summary>
    Friend WithEvents txtsearch As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbempaque As System.Windows.Forms.ComboBox
    Friend WithEvents txtcant As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Despite its text-box style name, txtprecio is a ComboBox, so code must use its Text or
    ''' selected item.
    ''' </summary>
    Friend WithEvents txtprecio As System.Windows.Forms.ComboBox
    Friend WithEvents label31 As System.Windows.Forms.Label
    Friend WithEvents lblfind As System.Windows.Forms.Label
    Friend WithEvents lbldepartament As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents lblexiste As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents lbltipounidad As System.Windows.Forms.Label
    Friend WithEvents lblivatipo As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblComplementaTipe As System.Windows.Forms.Label
    Friend WithEvents lbltipe1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents lblrestringir As System.Windows.Forms.Label
    Friend WithEvents LblPrecioOriginal As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CmbTipoMoneda As System.Windows.Forms.ComboBox
    Friend WithEvents tblTotals As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LbltotalventaClon As System.Windows.Forms.Label
    Friend WithEvents lblItems As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CmbCondicion As System.Windows.Forms.ComboBox
    Friend WithEvents txtObservaciones As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label

    ''' <summary>
    ''' These are instance fields, so each open form keeps its own values between event handlers;
    ''' every numeric field here starts at 0 until assigned.
    ''' </summary>
    Dim iPrecio1 As Double
    Dim iPrecio2 As Double
    Dim iPrecio3 As Double
    Dim iPrecio4 As Double
    Dim iPrecio5 As Double
    Dim Slrow As Integer
    Dim Reteneriva As Double
    Dim Imaxlejos As Integer
End Class
