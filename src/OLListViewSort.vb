Imports Microsoft.VisualBasic
Imports System.Collections

Public Class OLListViewSort
   ''' <summary>
   ''' IComparer for ListViewItems that compares the text of one column in a fixed direction; both
   ''' the column and the direction are set in the constructor and never change afterwards.
   ''' </summary>
   Public Class clsListviewSorter
       Implements IComparer

       ' Note the current column.
       Private m_ColumnNumber As Integer

       ' Note the current sort order.
       Private m_SortOrder As SortOrder

       ' Make a comparer.
       Public Sub New(ByVal column_number As Integer, _
           ByVal sort_order As SortOrder)
           m_ColumnNumber = column_number
           m_SortOrder = sort_order
       End Sub

       ' Compare the items in the appropriate column
       ' for objects x and y.
       Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer _
           Implements IComparer.Compare

           Dim ListviewX As ListViewItem
           Dim ListviewY As ListViewItem

           ' Get the objects as ListViewItems.
           ListviewX = CType(x, ListViewItem)
           ListviewY = CType(y, ListViewItem)

           ' Get the sub-item values.
           Dim string_x As String
           ' Column 0 is the item's own text; an item with no subitem at the column index is
           ' compared as an empty string instead of throwing.
           If ListviewX.SubItems.Count <= m_ColumnNumber Then
               string_x = ""
           Else
               string_x = ListviewX.SubItems(m_ColumnNumber).Text
           End If

           Dim string_y As String
           If ListviewY.SubItems.Count <= m_ColumnNumber Then
               string_y = ""
           Else
               string_y = ListviewY.SubItems(m_ColumnNumber).Text
           End If

           ' Compare them.
           Dim result As Integer
           If m_SortOrder = SortOrder.Ascending Then
               ' When both values are numeric they compare as numbers, so "9" sorts before "10",
               ' where a plain string compare would put "10" first; otherwise both are tried as
               ' dates, then compared as culture-aware text.
               If IsNumeric(string_x) And IsNumeric(string_y) Then
                   result = Val(string_x).CompareTo(Val(string_y))
               Else
                   If IsDate(string_x) And IsDate(string_y) Then
                       result = Date.Parse(string_x).CompareTo(Date.Parse(string_y))
                   Else
                       result = String.Compare(string_x, string_y)
                   End If
               End If
           Else
               ' Descending swaps the operands instead of negating the result; any order other
               ' than Ascending, None included, takes this branch.
               If IsNumeric(string_x) And IsNumeric(string_y) Then
                   result = Val(string_y).CompareTo(Val(string_x))
               Else
                   If IsDate(string_x) And IsDate(string_y) Then
                       result = Date.Parse(string_y).CompareTo(Date.Parse(string_x))
                   Else
                       result = String.Compare(string_y, string_x)
                   End If
               End If
           End If
           Return result
       End Function
   End Class

End Class
