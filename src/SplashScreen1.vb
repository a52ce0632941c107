Public NotInheritable Class SplashScreen1

    ''' <summary>
    ''' Falls back to the assembly name when the title attribute is empty. The designer text
    ''' "Version {0}.{1:00}" pads the minor number, so version 1.2 shows as "Version 1.02".
    ''' </summary>
    Private Sub SplashScreen1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Legt den Anwendungstitel fest, indem das Assemblyattribut AssemblyTitle bearbeitet wird.
        ' AssemblyInfo.vb
        If My.Application.Info.Title <> "" Then
            ApplicationTitle.Text = My.Application.Info.Title
        Else
            'Verwenden Sie, wenn diese keinen Titel besitzt, anstatt dessen den Namen aus der .vb Datei
            ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        ' Formatiert die Versionsinformationen mithilfe des im Designer festgelegten Textes als Zeichenfolgenformatierungsinformationen.
        Version.Text = System.String.Format(Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)

        ' Hier werden die Copyrightinformationen festgelegt. Ändern Sie den Wert des Properties Copyright für die Splashscreenanwendung 
        ' im Anwendungananwendungs-Designer der Projekt-Designer
        Copyright.Text = My.Application.Info.Copyright
    End Sub

End Class
