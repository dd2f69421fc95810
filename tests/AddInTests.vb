Public Class AddInTests
    <Fact>
    Public Sub StartupSetsTheSessionAndTheRibbonNamesItsCallbacks()
        Dim callbacks As String() = XDocument.Parse(Ribbon.GetCustomUI("Microsoft.Outlook.Explorer")).Descendants().
            Attributes().Where(Function(a) a.Name.LocalName.StartsWith("on")).Select(Function(a) a.Value).ToArray()

        Assert.Same(olApp.Session, olNS)
        Assert.Equal({"Ribbon_Load", "OnTextButton"}, callbacks)
        Assert.All(callbacks, Sub(name) Assert.NotNull(GetType(SyvoTiaRibbon).GetMethod(name)))
    End Sub
End Class
