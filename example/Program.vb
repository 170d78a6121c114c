' Does the web page's part: starts the app through the stand-in plug-in and prints its page's grid.
Imports System.Windows
Imports Telerik.Windows.Controls

Module Program
	Sub Main()
		Dim app As New CalculatedFieldsVB.App()
		app.Run()
		Dim grid As RadGridView = CType(app.RootVisual, FrameworkElement).FindName("gridView")
		' The grid generates a column from each public property of the item type.
		Dim columns = grid.ItemsSource.Cast(Of Object)().First().GetType().GetProperties()
		Console.WriteLine(String.Join(vbTab, columns.Select(Function(c) c.Name)))
		For Each row In grid.ItemsSource
			Console.WriteLine(String.Join(vbTab, columns.Select(Function(c) c.GetValue(row))))
		Next
	End Sub
End Module
