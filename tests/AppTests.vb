Imports System.Windows
Imports CalculatedFieldsVB
Imports Telerik.Windows.Controls
Imports Xunit

' Both tests run App through the one dispatcher of the stand-in, so they share a class and never run at once.
Public Class AppTests
	<Fact>
	Public Sub StartShowsMainPageWithItsGrid()
		Dim app As New App()
		app.Run()
		Dim grid As RadGridView = CType(app.RootVisual, MainPage).FindName("gridView")
		Assert.Equal(10D, Assert.Single(grid.ItemsSource.Cast(Of Item)()).Total)
	End Sub

	<Fact>
	Public Sub UnhandledErrorIsReportedToThePage()
		Dim errors As New IO.StringWriter(), standardError = Console.Error
		Console.SetError(errors)
		Deployment.Current.Dispatcher.BeginInvoke(New Action(Sub() Throw New Exception("say ""hi""" & vbCrLf & "bye")))
		Call New App().Run()
		Console.SetError(standardError)
		Assert.StartsWith("throw new Error(""Unhandled Error in Silverlight Application say 'hi'\nbye", errors.ToString())
	End Sub
End Class
