' Declares a Windows Forms form with text boxes, labels, group boxes, a picture box, combo boxes
' and tool strip items, plus three private fields that are created along with the form. The
' constructor calls InitializeComponent, and Dispose releases the components container before
' handing off to the base form.
Imports System.Windows.Forms
Imports System.Web.HttpUtility
Imports System.Runtime.InteropServices
Imports merchant
Imports PrtFiscal_DevPrSeInst
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MerchantOtp
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods attach to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents txtotroparametro As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtmontovalor1 As System.Windows.Forms.TextBox
    Friend WithEvents lblreq2 As System.Windows.Forms.Label
    Friend WithEvents lblreq1 As System.Windows.Forms.Label
    Friend WithEvents Label131 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents grpacciones As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pbanswer As System.Windows.Forms.PictureBox
    Friend WithEvents txtanswer As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tln1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tlpuerto As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CMBTipopago As System.Windows.Forms.ComboBox
    Friend WithEvents CmbPasarella As System.Windows.Forms.ToolStripComboBox

    ''' <summary>
    ''' Because amores and Esther are field initializers, each form instance gets its own objects
    ''' before the constructor body runs.
    ''' </summary>
    Dim amores As New MchSePotocols
    ''' <summary>
    ''' NroPosPlat starts at zero.
    ''' </summary>
    Dim NroPosPlat As Byte = 0

    Dim Esther As New Prod_listados

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the components
        ' throws.
        Try
            ' The Nothing check covers a form whose container was never created, and when
            ' disposing is False, managed objects are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
