Namespace My
	Partial Friend Class MyApplication

		' The business objects reach the database through the connection string in App.config.
		Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
			MicroFour.StrataFrame.Business.BusinessLayer.ConnectionString = Global.System.Configuration.ConfigurationManager.ConnectionStrings("LookUpControlSample").ConnectionString
		End Sub

	End Class
End Namespace
