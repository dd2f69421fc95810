Option Strict On
Option Explicit On

'------------------------------------------------------------------------------
' The part of ThisAddIn and Globals that Visual Studio Tools for Office generates.
'------------------------------------------------------------------------------

<System.Diagnostics.DebuggerNonUserCodeAttribute()> _
Partial Public NotInheritable Class ThisAddIn
    Inherits Microsoft.Office.Tools.Outlook.OutlookAddInBase

    Friend Application As Microsoft.Office.Interop.Outlook.Application

    ''' <summary>
    ''' Made by the host that loads the add-in, with its factory and its running Outlook.
    ''' </summary>
    Public Sub New(ByVal factory As Microsoft.Office.Tools.Outlook.Factory, ByVal application As Microsoft.Office.Interop.Outlook.Application)
        Globals.Factory = factory
        Globals.ThisAddIn = Me
        Me.Application = application
    End Sub

    ''' <summary>
    ''' The add-in declares no form regions.
    ''' </summary>
    Friend Function GetFormRegions() As System.Collections.IList
        Return New System.Collections.ArrayList()
    End Function
End Class

Partial Friend NotInheritable Class Globals
    Private Shared _ThisAddIn As ThisAddIn
End Class

''' <summary>
''' The ribbons made in the ribbon designer; the add-in has none, its ribbon is XML.
''' </summary>
Friend NotInheritable Class ThisRibbonCollection
    Friend Sub New(ByVal factory As Microsoft.Office.Tools.Ribbon.RibbonFactory)
    End Sub
End Class

Friend NotInheritable Class ThisFormRegionCollection
    Friend Sub New(ByVal formRegions As System.Collections.IList)
    End Sub
End Class
