' The Outlook stand-in program: it does Outlook's part for the add-in and no more. Given a mailbox
' file, it loads the session, loads the add-in RalnoRo beside it, raises its Startup, asks it for
' its ribbon and shows one button for each button of the ribbon XML; a click calls the button's
' onAction. Closing the window ends it.
Imports System.Reflection
Imports System.Windows.Forms
Imports System.Xml.Linq
Imports Microsoft.Office.Core

Public Module Host
    Public Sub Main(ByVal args() As String)
        Dim ribbon As IRibbonExtensibility = Start(args(0))
        Dim window As New Form With {.Text = "Outlook"}
        Dim bar As New FlowLayoutPanel With {.Dock = DockStyle.Fill}
        For Each b As XElement In RibbonXml(ribbon).Descendants().Where(Function(e) e.Name.LocalName = "button")
            Dim control As New RibbonControl With {.Id = b.@id}
            Dim action As String = b.@onAction
            Dim button As New Button With {.Text = b.@label, .AutoSize = True}
            AddHandler button.Click, Sub() CallByName(ribbon, action, CallType.Method, control)
            bar.Controls.Add(button)
        Next
        window.Controls.Add(bar)
        Application.Run(window)
    End Sub

    ''' <summary>
    ''' Loads the session and the add-in as Outlook does when it starts, and returns the add-in's
    ''' ribbon once its onLoad callback has had the ribbon.
    ''' </summary>
    Public Function Start(ByVal mailboxFile As String) As IRibbonExtensibility
        Mailbox.Load(mailboxFile)
        Dim addIn As Microsoft.Office.Tools.Outlook.OutlookAddInBase = Activator.CreateInstance(
            Assembly.Load("RalnoRo").GetType("RalnoRo.ThisAddIn"),
            New Microsoft.Office.Tools.Outlook.Factory, New Microsoft.Office.Interop.Outlook.Application)
        addIn.OnStartup()
        Dim ribbon As IRibbonExtensibility = addIn.CreateRibbonExtensibilityObject()
        Dim onLoad As String = RibbonXml(ribbon).Root.@onLoad
        If onLoad IsNot Nothing Then CallByName(ribbon, onLoad, CallType.Method, New RibbonUI)
        Return ribbon
    End Function

    Private Function RibbonXml(ByVal ribbon As IRibbonExtensibility) As XDocument
        Return XDocument.Parse(ribbon.GetCustomUI("Microsoft.Outlook.Explorer"))
    End Function

    Private Class RibbonUI
        Implements IRibbonUI
    End Class

    Private Class RibbonControl
        Implements IRibbonControl
        Public Property Id As String Implements IRibbonControl.Id
    End Class
End Module
