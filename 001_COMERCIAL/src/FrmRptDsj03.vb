' Declares the fields of a Windows Forms form: grid columns, a summary grid, check boxes and
' labels exposed as Friend WithEvents, plus private helper objects, two string arrays and four
' integer ids. Being Partial, the class is completed by other declarations with the same name,
' which are where these fields get created and used. The attribute marks the class as
' designer-maintained, so hand edits to the control fields may be replaced when the designer
' rewrites them.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmRptDsj03
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This container stays Nothing until a component that needs it is created.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Twelve columns, C10 through C21, are declared WithEvents, so assigning a new instance to one
    ''' of these fields moves any Handles-clause handlers to the new object and replacing a column
    ''' does not require rewiring its events.
    ''' </summary>
    Friend WithEvents C10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C21 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Friend lets any code in the same assembly read or replace this check box, not only the form
    ''' itself.
    ''' </summary>
    Friend WithEvents chkDetalle As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The summary grid is the only DataGridView declared here, and the twenty-one
    ''' DataGridViewTextBoxColumnN fields below it are objects separate from C10 through C21, so
    ''' changing one set leaves the other untouched.
    ''' </summary>
    Friend WithEvents dgvReporteResumen As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Declaration order carries no meaning here: CheckBox2 and Label8 come before Label1 and
    ''' CheckBox1, and each control's place on screen comes from its own layout properties, not from
    ''' these lines.
    ''' </summary>
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox

#Region "Declaraciones"
    ''' <summary>
    ''' These helper instances are Nothing until created, so any use before that throws a
    ''' NullReferenceException.
    ''' </summary>
    Private iclsConfiguraControl As CLSConfiguraControl
    ''' <summary>
    ''' Each helper has its own type, so creating one leaves the other three still Nothing, and code
    ''' that uses more than one must create each first.
    ''' </summary>
    Private iCLSdevuelveDts As CLSdevuelveDts
    Private iCLSLlenaControl As CLSLlenaControl
    Private iClsManttoTablas As ClsManttoTablas
    ''' <summary>
    ''' Both arrays start as Nothing because no size is given, so indexing them throws until they
    ''' are assigned or ReDim'd.
    ''' </summary>
    Private sDia() As String
    ''' <summary>
    ''' A ReDim without Preserve on either array discards its earlier contents, so each resize
    ''' starts the array fresh.
    ''' </summary>
    Private sCol() As String
    ''' <summary>
    ''' These ids hold 0 until code sets them, so a 0 cannot be told apart from a range end that was
    ''' never picked.
    ''' </summary>
    Private iIdOper1, iIdOper2, iIdProc1, iIdProc2 As Integer
#End Region

End Class
