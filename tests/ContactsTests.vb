''' <summary>
''' Drives the contacts dialog that the SMS window's first button opens, and checks which rows end
''' up in the main window's ListView1. Each test opens the SMS window, opens the dialog through
''' Contacts and acts on it inside the callback. It then asserts on the main list once the dialog
''' has returned. Rows are compared as the item text and the mobile joined by "|", with the names
''' coming from the mailbox the tests run against. One test drives clsListviewSorter on its own,
''' without any window.
''' </summary>
Public Class ContactsTests
    ''' <summary>
    ''' Opens OLContacts with main's first button and hands the dialog to use while it is showing.
    ''' </summary>
    Private Shared Sub Contacts(ByVal main As OLMain, ByVal use As Action(Of OLContacts))
        Modal(Of OLContacts)(AddressOf main.Command1.PerformClick, use)
    End Sub

    <Fact>
    Public Sub FolderContactsAndAnExpandedDistributionListReachTheSmsWindowOnce()
        SmsWindow(
            Sub(main)
                Contacts(main,
                    Sub(c)
                        ' Folders are listed as "name (parent)", the first one is selected, and
                        ' its rows are loaded straight away. The Team distribution list carries
                        ' its folder's name in the mobile column.
                        Assert.Equal({"Contacts (Mailbox - Ann)", "Friends (Contacts)", "Old Contacts (Archive)"}, c.List1.Items.Cast(Of String))
                        Assert.Equal(0, c.List1.SelectedIndex)
                        Assert.Equal({"Smith, Ann|+447700900001", "Brown, Carol|+447700900002", "Team|Contacts"}, Rows(c.lvw))
                        c.List1.SelectedIndex = 1
                        ' Changing the selected folder reloads lvw with only that folder's rows.
                        Assert.Equal({"Green, Dave|+447700900004"}, Rows(c.lvw))
                        c.List1.SelectedIndex = 0
                        c.lvw.Items(1).Selected = True
                        c.lvw.Items(2).Selected = True
                        ' Command1 adds Brown, Carol and the Team list, and Command2 hands the
                        ' picked rows on to the SMS window.
                        c.Command1.PerformClick()
                        c.Command2.PerformClick()
                    End Sub)
                ' Team is replaced by its members' rows, so Green, Dave from Friends arrives, and
                ' each row reaches the main list only once.
                Assert.Equal({"Brown, Carol|+447700900002", "Green, Dave|+447700900004"}, Rows(main.ListView1))
            End Sub)
    End Sub

    <Fact>
    Public Sub AddCopiesSelectedRowsOnceRemoveTakesThemOutAndCancelHandsNothingOn()
        SmsWindow(
            Sub(main)
                Contacts(main,
                    Sub(c)
                        c.lvw.Items(0).Selected = True
                        c.lvw.Items(1).Selected = True
                        c.Command1.PerformClick()
                        ' A second Add of the same selection adds nothing, because rows already in
                        ' lvw2 are kept once.
                        c.Command1.PerformClick()
                        Assert.Equal({"Smith, Ann|+447700900001", "Brown, Carol|+447700900002"}, Rows(c.lvw2))
                        c.lvw2.Items(0).Selected = True
                        ' Command4 removes the selected row from lvw2.
                        c.Command4.PerformClick()
                        Assert.Equal({"Brown, Carol|+447700900002"}, Rows(c.lvw2))
                        ' A name that begins another name already added is still a name of its own.
                        c.List1.SelectedIndex = 2
                        c.lvw.Items(0).Selected = True
                        c.lvw.Items(1).Selected = True
                        c.Command1.PerformClick()
                        Assert.Equal({"Brown, Carol|+447700900002", "White, Evelyn|+447700900007", "White, Eve|+447700900005"}, Rows(c.lvw2))
                        c.Command3.PerformClick()
                    End Sub)
                ' Command3 closes the dialog and hands nothing on, even though lvw2 held three
                ' rows.
                Assert.Empty(main.ListView1.Items)
            End Sub)
    End Sub

    <Fact>
    Public Sub ClickingAColumnHeaderSortsAndMarksTheOrder()
        ' OnColumnClick is protected, so it is invoked through reflection to raise ColumnClick as
        ' a header click would.
        Dim click As Reflection.MethodInfo = GetType(ListView).GetMethod("OnColumnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        SmsWindow(
            Sub(main)
                Contacts(main,
                    Sub(c)
                        click.Invoke(c.lvw, {New ColumnClickEventArgs(0)})
                        ' The first click sorts ascending and prefixes the header with "> ", while
                        ' a second click on the same column reverses the order and shows "< ".
                        Assert.Equal("> Name", c.lvw.Columns(0).Text)
                        Assert.Equal({"Brown, Carol", "Smith, Ann", "Team"}, c.lvw.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                        click.Invoke(c.lvw, {New ColumnClickEventArgs(0)})
                        Assert.Equal("< Name", c.lvw.Columns(0).Text)
                        Assert.Equal({"Team", "Smith, Ann", "Brown, Carol"}, c.lvw.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                    End Sub)
            End Sub)
    End Sub

    <Fact>
    Public Sub TheSorterComparesNumbersAsNumbersAndDatesAsDates()
        Dim sorted = Function(order As SortOrder, values As String()) As String()
                         ' Each value goes into subitem 1, the column the sorter is built for.
                         Dim items As ListViewItem() = values.Select(Function(v) New ListViewItem({"", v})).ToArray()
                         Array.Sort(items, New OLListViewSort.clsListviewSorter(1, order))
                         Return items.Select(Function(i) i.SubItems(1).Text).ToArray()
                     End Function

        ' Compared as text, "10" and "100" would come before "9".
        Assert.Equal({"9", "10", "100"}, sorted(SortOrder.Ascending, {"10", "100", "9"}))
        ' Compared as text, "1 March 2024" would come first.
        Assert.Equal({"15 February 2024", "1 March 2024"}, sorted(SortOrder.Ascending, {"1 March 2024", "15 February 2024"}))
        ' Descending puts the letters ahead of the number.
        Assert.Equal({"b", "a", "10"}, sorted(SortOrder.Descending, {"a", "10", "b"}))
    End Sub

    <Fact>
    Public Sub TheGlobalAddressListListsMobileUsersAndExpandsItsDistributionLists()
        SmsWindow(
            Sub(main)
                Contacts(main,
                    Sub(c)
                        Assert.True(c.Option2.Enabled)
                        c.Option2.Checked = True
                        Assert.Equal({"Global Address List"}, c.List1.Items.Cast(Of String))
                        ' A mobile user shows its number, while the Sales list shows its address
                        ' list's name in that column.
                        Assert.Equal({"Jones, Bob|+447700900003", "Sales|Global Address List"}, Rows(c.lvw))
                        c.lvw.Items(1).Selected = True
                        c.Command1.PerformClick()
                        c.Command2.PerformClick()
                    End Sub)
                ' Only Sales was picked, yet both of its members arrive as rows of their own.
                Assert.Equal({"Jones, Bob|+447700900003", "Grey, Gina|+447700900006"}, Rows(main.ListView1))
            End Sub)
    End Sub
End Class
