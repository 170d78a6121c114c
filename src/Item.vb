' Keeps Total equal to Price times Count. Setting Price or Count stores the value and then
' recomputes Total through Recalculate. Of the four properties, only the Total setter raises
' PropertyChanged, so bound views see Total change but not Name, Price or Count.
Imports System.Linq
Imports System.ComponentModel

Public Class Item
	Implements INotifyPropertyChanged
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

	Friend Overridable Sub sendPropertyChanged(ByVal sProp As String)
		RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(sProp))
	End Sub

	#Region "Private Variables"
	Private m_Name As String

	Private m_price As Decimal
	Private m_count As Integer
	Private m_total As Decimal
	#End Region

	Public Property Name() As String
		Get
			Return m_Name
		End Get
		Set(ByVal value As String)
			m_Name = value
		End Set
	End Property

	Public Property Price() As Decimal
		Get
			Return m_price
		End Get
		Set(ByVal value As Decimal)
			m_price = value
			Recalculate()
		End Set
	End Property

	Public Property Count() As Integer
		Get
			Return m_count
		End Get
		Set(ByVal value As Integer)
			m_count = value
			Recalculate()
		End Set
	End Property

	Public Property Total() As Decimal
		Get
			Return m_total
		End Get
		Set(ByVal value As Decimal)
			m_total = value
			sendPropertyChanged("Total")
		End Set
	End Property

	''' <summary>
	''' Example: from a new item, Count = 1 gives Total 0 because Price is still 0, then Price = 10
	''' gives Total 10, so each setter call raises a Total change.
	''' </summary>
	Private Sub Recalculate()
		Me.Total = Me.Price * Me.Count
	End Sub
	Private Sub OnPropertyChanged(ByVal [property] As String)
		RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs([property]))
	End Sub

End Class
