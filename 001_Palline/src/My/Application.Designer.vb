Option Strict On
Option Explicit On


Namespace My

    'NOTA: questo file è generato automaticamente; non modificarlo direttamente. Per apportare modifiche,
    ' o se si verificano errori di compilazione in questo file, passare a Progettazione progetti
    ' (scegliere Proprietà progetto o fare doppio clic sul nodo Progetto in Esplora soluzioni) e apportare le modifiche nella scheda Applicazione.
    '
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = false
            Me.EnableVisualStyles = true
            Me.SaveMySettingsOnExit = true
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Palline.FormMenu
        End Sub
    End Class
End Namespace
