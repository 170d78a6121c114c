Imports CalculatedFieldsVB
Imports Xunit

Public Class ItemTests
	<Fact>
	Public Sub SettingPriceOrCountRecalculatesAndAnnouncesTotal()
		Dim item As New Item(), announced As New List(Of String)
		AddHandler item.PropertyChanged, Sub(sender, e) announced.Add(e.PropertyName)
		item.Price = 10
		' Count is still 0 here, so Total is 10 × 0 = 0, then 10 × 3 = 30 and 2 × 3 = 6.
		Assert.Equal(0D, item.Total)
		item.Count = 3
		Assert.Equal(30D, item.Total)
		item.Price = 2
		Assert.Equal(6D, item.Total)
		' The test expects one Total notice per set and none named Price or Count.
		Assert.Equal({"Total", "Total", "Total"}, announced)
	End Sub
End Class
