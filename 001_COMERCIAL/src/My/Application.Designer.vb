'------------------------------------------------------------------------------
' Aplicación My (WindowsForms): la forma de inicio es FrmPrincipal, por su instancia de My.Forms.
' FrmPrincipal_Load corre la secuencia de inicio (tipo de sistema, servidor, acceso, empresa).
'------------------------------------------------------------------------------
Option Strict On
Option Explicit On

Namespace My

    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.COMERCIAL.FrmPrincipal
        End Sub
    End Class
End Namespace
