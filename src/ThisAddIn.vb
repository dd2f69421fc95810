Public Class ThisAddIn

    ''' <summary>
    ''' Keeps Outlook and its MAPI namespace for the forms, which read them through olApp and olNS.
    ''' </summary>
    Private Sub ThisAddIn_Startup() Handles Me.Startup
        olApp = Me.Application
        olNS = olApp.GetNamespace("MAPI")
    End Sub

    Protected Overrides Function CreateRibbonExtensibilityObject() As Microsoft.Office.Core.IRibbonExtensibility
        Return New SyvoTiaRibbon()
    End Function

End Class
