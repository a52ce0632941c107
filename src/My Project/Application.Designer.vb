Namespace My

    ' Start der Anwendung: erst der Begrüßungsbildschirm, dann das Hauptfenster.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Coulomb_Mohrsche_Bruchbedingung.Form1
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateSplashScreen()
            Me.SplashScreen = Global.Coulomb_Mohrsche_Bruchbedingung.SplashScreen1
        End Sub

    End Class

End Namespace
