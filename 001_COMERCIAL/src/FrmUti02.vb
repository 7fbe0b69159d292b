' Declares the field half of a Windows Forms form: a tool strip with buttons, panels holding
' labels, a picture box and text boxes, two progress bars, a second tool strip, and thirty
' numbered checkboxes. Every control is a Friend WithEvents field, so Handles clauses can attach
' to its events, and assigning a new object to a field moves those handlers to it. The fields hold
' Nothing until assigned. A private path string and a user32 SendMessage declaration are the only
' members that are not controls.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmUti02
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tstAnalizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tstSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlMsg As System.Windows.Forms.Panel
    Friend WithEvents lblinfo As System.Windows.Forms.Label
    Friend WithEvents picMensajes As System.Windows.Forms.PictureBox
    Friend WithEvents pnlBuscaProd As System.Windows.Forms.Panel
    ''' <summary>
    ''' This TextBox is a separate field from rutaActual below. Setting its Text property does not
    ''' change that string, and assigning the string does not change the box.
    ''' </summary>
    Friend WithEvents txtRuta As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdF3P As System.Windows.Forms.Button
    Friend WithEvents txtCodigoP As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each ProgressBar keeps its own Minimum, Maximum and Value, so setting Value on one never
    ''' moves the other. A Value outside its own Minimum to Maximum range makes the setter throw.
    ''' </summary>
    Friend WithEvents pgbTablas As System.Windows.Forms.ProgressBar
    Friend WithEvents pgbProceso As System.Windows.Forms.ProgressBar
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlConfig As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' ToolStrip5 is a separate ToolStrip from ToolStrip1. Its two buttons raise their own Click
    ''' events, unrelated to the buttons on the first strip.
    ''' </summary>
    Friend WithEvents ToolStrip5 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAceptarObserv As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCancelarObserv As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' The checkboxes are declared out of numeric order, and declaration order does not set layout
    ''' or Controls order. Only the number in each name tells them apart.
    ''' </summary>
    Friend WithEvents chk01 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' No array or collection ties the thirty checkboxes together. Code that treats them as a group
    ''' must name each field or look each one up by its Name property in a Controls collection.
    ''' </summary>
    Friend WithEvents chk16 As System.Windows.Forms.CheckBox
    Friend WithEvents chk15 As System.Windows.Forms.CheckBox
    Friend WithEvents chk14 As System.Windows.Forms.CheckBox
    Friend WithEvents chk13 As System.Windows.Forms.CheckBox
    Friend WithEvents chk12 As System.Windows.Forms.CheckBox
    Friend WithEvents chk10 As System.Windows.Forms.CheckBox
    Friend WithEvents chk04 As System.Windows.Forms.CheckBox
    Friend WithEvents chk03 As System.Windows.Forms.CheckBox
    Friend WithEvents chk02 As System.Windows.Forms.CheckBox
    Friend WithEvents chk11 As System.Windows.Forms.CheckBox
    Friend WithEvents chk09 As System.Windows.Forms.CheckBox
    Friend WithEvents chk08 As System.Windows.Forms.CheckBox
    Friend WithEvents chk07 As System.Windows.Forms.CheckBox
    Friend WithEvents chk06 As System.Windows.Forms.CheckBox
    Friend WithEvents chk05 As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chk17 As System.Windows.Forms.CheckBox
    Friend WithEvents chk18 As System.Windows.Forms.CheckBox
    Friend WithEvents chk28 As System.Windows.Forms.CheckBox
    Friend WithEvents chk27 As System.Windows.Forms.CheckBox
    Friend WithEvents chk26 As System.Windows.Forms.CheckBox
    Friend WithEvents chk25 As System.Windows.Forms.CheckBox
    Friend WithEvents chk24 As System.Windows.Forms.CheckBox
    Friend WithEvents chk23 As System.Windows.Forms.CheckBox
    Friend WithEvents chk22 As System.Windows.Forms.CheckBox
    Friend WithEvents chk21 As System.Windows.Forms.CheckBox
    Friend WithEvents chk20 As System.Windows.Forms.CheckBox
    Friend WithEvents chk19 As System.Windows.Forms.CheckBox
    Friend WithEvents chk30 As System.Windows.Forms.CheckBox
    Friend WithEvents chk29 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' No control is bound to this string. It stays Nothing until first assigned, so code that
    ''' reads it has to allow for Nothing.
    ''' </summary>
    Private rutaActual As String

    ''' <summary>
    ''' With Declare Auto, the runtime chooses the ANSI or Unicode SendMessage entry point. The call
    ''' is synchronous and returns only after the target window has handled the message.
    ''' </summary>
    Public Declare Auto Function SendMessage Lib "user32" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

End Class
