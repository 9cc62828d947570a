Option Strict Off
Option Explicit On

Namespace My
    ''' <summary>
    ''' Starts the program: reads the settings and opens the databases, then shows the main page;
    ''' the settings are saved when it closes.
    ''' </summary>
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            ' Several copies of the program may run at once.
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            ' Other open forms do not keep the program running once the main form closes.
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            ' The start screen's shared instance is the main form, so closing it ends the program.
            Me.MainForm = Global.CCT2013.frmStartScreen.DefInstance
        End Sub

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Global.Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' Startup is raised before the main form is created, so the globals are set before the
            ' start screen loads.
            GlobalVars.InitGlobalVars()
        End Sub

        Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown
            ' Runs on a normal exit, after the main form has closed.
            GlobalVars.SaveGlobalVars()
        End Sub
    End Class
End Namespace
