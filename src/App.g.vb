' What the Silverlight build generates from App.xaml.
Partial Public Class App
	Public Sub InitializeComponent()
		System.Windows.Application.LoadComponent(Me, New Uri("/CalculatedFieldsVB;component/App.xaml", UriKind.Relative))
	End Sub
End Class
