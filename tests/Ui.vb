Imports Microsoft.Office.Core

''' <summary>
''' Starts the add-in once, as the Outlook stand-in does.
''' </summary>
Friend Module Ui
    Friend ReadOnly Ribbon As IRibbonExtensibility = OutlookStandIn.Host.Start(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "mailbox.xml"))
End Module
