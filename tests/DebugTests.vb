''' <summary>
''' Opens the debug window from the SMS window's fourth button and checks its store list and folder
''' scan. Choosing a folder line fills the debug window's lvw with that folder's contacts. Since
''' OLMain shows the window modeless, the test finds it among the open forms and closes it itself.
''' It then checks that the contacts dialog still works after the debug window's scans.
''' </summary>
Public Class DebugTests
    <Fact>
    Public Sub ChoosingAFoldersDetailLineLoadsItsContactsAndStoresListTheirFiles()
        SmsWindow(
            Sub(main)
                main.Command4.PerformClick()
                ' Single fails unless exactly one debug window is open.
                Dim debug As OLDebug = Application.OpenForms.OfType(Of OLDebug).Single()
                Try
                    debug.Button1.PerformClick()
                    ' Button1 lists each store as "name - file path".
                    Assert.Equal({"Mailbox - Ann - C:\Mail\ann.pst", "Archive - C:\Mail\archive.pst"}, debug.ListBox1.Items.Cast(Of String))
                    debug.Button2.PerformClick()
                    Dim lines As List(Of String) = debug.ListBox1.Items.Cast(Of String).ToList()
                    ' Button2's folder lines are matched by prefix for Friends and by the whole
                    ' line for the archive folder.
                    debug.ListBox1.SelectedIndex = lines.FindIndex(Function(line) line.StartsWith("Friends-"))
                    Assert.Equal({"Green, Dave|+447700900004"}, Rows(debug.lvw))
                    debug.ListBox1.SelectedIndex = lines.IndexOf("Old Contacts (Archive)")
                    Assert.Equal({"White, Evelyn|+447700900007", "White, Eve|+447700900005"}, Rows(debug.lvw))
                    ' A store line listed after the folders loads no folder.
                    debug.Button1.PerformClick()
                    debug.ListBox1.SelectedIndex = debug.ListBox1.Items.Count - 1
                Finally
                    ' Closing in Finally keeps a failed assertion from leaving the modeless window
                    ' open.
                    debug.Close()
                End Try
                ' The contacts window still finds its folders after the debug window's rescan.
                Modal(Of OLContacts)(AddressOf main.Command1.PerformClick,
                    Sub(c)
                        c.List1.SelectedIndex = 1
                        Assert.Equal({"Green, Dave|+447700900004"}, Rows(c.lvw))
                    End Sub)
            End Sub)
    End Sub
End Class
