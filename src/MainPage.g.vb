' What the Silverlight build generates from MainPage.xaml.
Partial Public Class MainPage
	Friend WithEvents gridView As Telerik.Windows.Controls.RadGridView

	Public Sub InitializeComponent()
		System.Windows.Application.LoadComponent(Me, New Uri("/CalculatedFieldsVB;component/MainPage.xaml", UriKind.Relative))
		Me.gridView = CType(Me.FindName("gridView"), Telerik.Windows.Controls.RadGridView)
	End Sub
End Class
