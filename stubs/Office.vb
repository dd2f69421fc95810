' Stand-in for the Office ribbon interfaces (Microsoft.Office.Core) and for the pieces of the VSTO
' runtime (Microsoft.Office.Tools) that the add-in uses, written from the calls in src/. Neither
' can be had here; the Outlook stand-in program (Host.vb) drives them.

Namespace Global.Microsoft.Office.Core
    Public Interface IRibbonExtensibility
        Function GetCustomUI(ByVal RibbonID As String) As String
    End Interface

    Public Interface IRibbonUI
    End Interface

    Public Interface IRibbonControl
        ReadOnly Property Id As String
    End Interface
End Namespace

Namespace Global.Microsoft.Office.Tools.Ribbon
    Public Class RibbonFactory
    End Class
End Namespace

Namespace Global.Microsoft.Office.Tools.Outlook
    Public Class Factory
        Private ReadOnly ribbonFactory As New Ribbon.RibbonFactory

        Public Function GetRibbonFactory() As Ribbon.RibbonFactory
            Return ribbonFactory
        End Function
    End Class

    ''' <summary>
    ''' The add-in's base class: the host raises Startup once the add-in is made, then asks it for
    ''' its ribbon.
    ''' </summary>
    Public MustInherit Class OutlookAddInBase
        Public Event Startup As EventHandler

        Protected Friend Overridable Function CreateRibbonExtensibilityObject() As Microsoft.Office.Core.IRibbonExtensibility
            Return Nothing
        End Function

        Friend Sub OnStartup()
            RaiseEvent Startup(Me, EventArgs.Empty)
        End Sub
    End Class
End Namespace
