Imports Microsoft.Win32

Public Class AddInTests
    <Fact>
    Public Sub StartupSetsTheSessionAndTheRibbonNamesItsCallbacks()
        ' Collects the value of every attribute whose name starts with "on" in the Explorer ribbon
        ' XML, in document order. Host calls these by name through CallByName, so each one must
        ' exist as a method of SyvoTiaRibbon.
        Dim callbacks As String() = XDocument.Parse(Ribbon.GetCustomUI("Microsoft.Outlook.Explorer")).Descendants().
            Attributes().Where(Function(a) a.Name.LocalName.StartsWith("on")).Select(Function(a) a.Value).ToArray()

        ' Session and GetNamespace both return the one Mailbox session, so olNS must be that same
        ' object once Startup has run.
        Assert.Same(olApp.Session, olNS)
        Assert.Equal({"Ribbon_Load", "OnTextButton"}, callbacks)
        Assert.All(callbacks, Sub(name) Assert.NotNull(GetType(SyvoTiaRibbon).GetMethod(name)))
    End Sub

    <Fact>
    Public Sub TheSmsWindowOpensModalAndReadsItsSettings()
        Registry.CurrentUser.CreateSubKey("SOFTWARE") ' always there on Windows
        ' No Account value is written, so OLMain_Load falls back to EVAL_ACCOUNT. The same holds
        ' for MailAddress, which falls back to MailAddressString.
        Assert.Equal(1, CreateNewKey(RegistryKeyString))
        SetValue(RegistryKeyString, "DefaultContacts", "Friends")
        ' The password is stored scrambled, the way OLMain_Load reads it back through MyDecrypt.
        SetValue(RegistryKeyString, "Password", MyEncrypt("pw"))
        Try
            SmsWindow(
                Sub(main)
                    Assert.True(main.Modal)
                    Assert.Equal({"Name", "Mobile"}, main.ListView1.Columns.Cast(Of ColumnHeader).Select(Function(c) c.Text))
                    Assert.Equal(CInt(MAXMSG), main.Text1.MaxLength)
                    Assert.Equal("Friends", DefaultContacts)
                    Assert.Equal("pw", Password)
                    Assert.Equal(EVAL_ACCOUNT, Account)
                    Assert.Equal(MailAddressString, MailAddress)
                End Sub)
        Finally
            ' Only the two values written here are removed. The key itself stays, so CreateNewKey
            ' is expected to give 1 on every run.
            Using key As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\" & RegistryKeyString, True)
                key.DeleteValue("DefaultContacts")
                key.DeleteValue("Password")
            End Using
        End Try
    End Sub
End Class
