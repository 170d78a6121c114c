' Stand-in for the Silverlight plug-in runtime, its browser bridge and the RadGridView grid:
' what the app calls, and the plug-in's part of running an app (Application.Run).
Imports System.Reflection
Imports System.Runtime.ExceptionServices

Namespace System.Windows
	Public Class UIElement
	End Class

	Public Class FrameworkElement
		Inherits UIElement
		Friend ReadOnly Names As New Dictionary(Of String, Object)

		Public Function FindName(name As String) As Object
			Return Names.GetValueOrDefault(name)
		End Function
	End Class

	Public Class StartupEventArgs
	End Class

	Public Class ApplicationUnhandledExceptionEventArgs
		Public Property ExceptionObject As Exception
		Public Property Handled As Boolean
	End Class

	Public Class Deployment
		Public Shared ReadOnly Property Current As New Deployment
		Public ReadOnly Property Dispatcher As New Threading.Dispatcher
	End Class

	Public Class Application
		Public Event Startup As EventHandler(Of StartupEventArgs)
		Public Event [Exit] As EventHandler
		Public Event UnhandledException As EventHandler(Of ApplicationUnhandledExceptionEventArgs)
		Public Property RootVisual As UIElement

		' The plug-in's part: start the app, run the dispatcher's queue to its end, then end the app.
		Public Sub Run()
			RaiseEvent Startup(Me, New StartupEventArgs)
			Dim queue = Deployment.Current.Dispatcher.Queue
			While queue.Count > 0
				Dim work = queue.Dequeue()
				Try
					work.Method.DynamicInvoke(work.Args)
				Catch ex As TargetInvocationException
					Dim e As New ApplicationUnhandledExceptionEventArgs With {.ExceptionObject = ex.InnerException}
					RaiseEvent UnhandledException(Me, e)
					If Not e.Handled Then ExceptionDispatchInfo.Throw(ex.InnerException)
				End Try
			End While
			RaiseEvent [Exit](Me, EventArgs.Empty)
		End Sub

		' Loads the XAML that the component's assembly holds as /Assembly;component/File.xaml.
		Public Shared Sub LoadComponent(component As Object, resourceLocator As Uri)
			Dim file = resourceLocator.OriginalString.Split(";component/")(1)
			Using stream = component.GetType().Assembly.GetManifestResourceStream(file)
				Load(XElement.Load(stream), component, TryCast(component, FrameworkElement))
			End Using
		End Sub

		Private Shared Sub Load(element As XElement, parent As Object, owner As FrameworkElement)
			' Only x:Name is read, and other attributes and property elements (tags with a dot)
			' are skipped, with types matched by local name alone, unlike the Silverlight XAML
			' parser, which sets those properties and resolves XML namespaces.
			For Each child In element.Elements().Where(Function(c) Not c.Name.LocalName.Contains("."))
				Dim created = Activator.CreateInstance(GetType(UIElement).Assembly.GetTypes().First(Function(t) t.Name = child.Name.LocalName))
				Dim name = child.Attribute(XName.Get("Name", "http://schemas.microsoft.com/winfx/2006/xaml"))
				If name IsNot Nothing Then owner.Names(name.Value) = created
				If TypeOf parent Is Controls.Grid Then parent.Children.Add(created) Else parent.Content = created
				Load(child, created, owner)
			Next
		End Sub
	End Class
End Namespace

Namespace System.Windows.Threading
	Public Class Dispatcher
		Friend ReadOnly Queue As New Queue(Of (Method As [Delegate], Args As Object()))

		''' <summary>
		''' Queued work runs only when Application.Run drains the queue, whereas Silverlight's
		''' BeginInvoke returns a DispatcherOperation and runs the work on the UI thread.
		''' </summary>
		Public Sub BeginInvoke(method As [Delegate], ParamArray args As Object())
			Queue.Enqueue((method, args))
		End Sub
	End Class
End Namespace

Namespace System.Windows.Controls
	Public Class UserControl
		Inherits FrameworkElement
		Public Property Content As UIElement
	End Class

	Public Class Grid
		Inherits FrameworkElement
		Public ReadOnly Property Children As New List(Of UIElement)
	End Class
End Namespace

Namespace System.Windows.Browser
	Public Class HtmlPage
		Public Shared ReadOnly Property Window As New HtmlWindow
	End Class

	' Eval shows the script on standard error, as a browser's error console would; it evaluates nothing.
	Public Class HtmlWindow
		Public Sub Eval(code As String)
			Console.Error.WriteLine(code)
		End Sub
	End Class
End Namespace

Namespace Telerik.Windows.Controls
	Public Class RadGridView
		Inherits System.Windows.FrameworkElement
		Public Property ItemsSource As IEnumerable
	End Class
End Namespace
