Public Class ContactsTests
    <Fact>
    Public Sub TheSorterComparesNumbersAsNumbersAndDatesAsDates()
        Dim sorted = Function(order As SortOrder, values As String()) As String()
                         Dim items As ListViewItem() = values.Select(Function(v) New ListViewItem({"", v})).ToArray()
                         Array.Sort(items, New OLListViewSort.clsListviewSorter(1, order))
                         Return items.Select(Function(i) i.SubItems(1).Text).ToArray()
                     End Function

        Assert.Equal({"9", "10", "100"}, sorted(SortOrder.Ascending, {"10", "100", "9"}))
        Assert.Equal({"15 February 2024", "1 March 2024"}, sorted(SortOrder.Ascending, {"1 March 2024", "15 February 2024"}))
        Assert.Equal({"b", "a", "10"}, sorted(SortOrder.Descending, {"a", "10", "b"}))
    End Sub
End Class
