Imports CalculatedFieldsVB
Imports Telerik.Windows.Controls
Imports Xunit

Public Class AppTests
	<Fact>
	Public Sub StartShowsMainPageWithItsGrid()
		Dim app As New App()
		app.Run()
		Dim grid As RadGridView = CType(app.RootVisual, MainPage).FindName("gridView")
		Assert.Equal(10D, Assert.Single(grid.ItemsSource.Cast(Of Item)()).Total)
	End Sub
End Class
