' Builds a one-item list with Count 1 and Price 10, so Total is 10, and shows it in gridView.
Imports System.Windows.Controls

Partial Public Class MainPage
	Inherits UserControl

	Public Sub New()
		InitializeComponent()


		Dim items As New List(Of Item)()


		Dim MyNewItem As New Item()
		MyNewItem.Count = 1
		MyNewItem.Price = 10
		items.Add(MyNewItem)


		gridView.ItemsSource = items
	End Sub
End Class
