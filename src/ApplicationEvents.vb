Namespace My

    Partial Friend Class MyApplication

        ' log4net is configured once, from the exe's App.config, before the main form is created.
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            log4net.Config.XmlConfigurator.Configure(New System.IO.FileInfo(System.Reflection.Assembly.GetExecutingAssembly().Location & ".config"))
        End Sub

    End Class

End Namespace
