' Supplies Outlook's ribbon definition from an embedded XML resource and handles its callbacks.
' GetCustomUI returns the markup, and Ribbon_Load stores the ribbon object it receives.
' OnTextButton opens the main window modally.
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Core
Imports System.Reflection
Imports System.IO

<ComVisible(True)>
Public Class SyvoTiaRibbon
    Implements Microsoft.Office.Core.IRibbonExtensibility

    Private ribbon As Microsoft.Office.Core.IRibbonUI

    Public Sub New()
    End Sub

#Region "IRibbonExtensibility Members"

    Public Function GetCustomUI(ByVal ribbonID As String) As String Implements Microsoft.Office.Core.IRibbonExtensibility.GetCustomUI
        Return GetResourceText("RalnoRo.SyvoTiaRibbon.xml")
    End Function

#End Region

#Region "Ribbon Callbacks"

    Public Sub Ribbon_Load(ByVal ribbonUI As Microsoft.Office.Core.IRibbonUI)
        Me.ribbon = ribbonUI
    End Sub
    ''' <summary>
    ''' The dialog is modal and a new window replaces myFrmRef on every click. The templates form
    ''' writes into whichever window is current. The window is disposed once it closes.
    ''' </summary>
    Public Sub OnTextButton(ByVal control As Microsoft.Office.Core.IRibbonControl)
        myFrmRef = New OLMain
        myFrmRef.ShowDialog()
        ' ShowDialog does not dispose the form when it closes, so the window is disposed here
        ' after the call returns.
        myFrmRef.Dispose()
    End Sub
#End Region
    Private Shared Function GetResourceText(ByVal resourceName As String) As String
        Dim asm As Assembly = Assembly.GetExecutingAssembly()
        Dim resourceNames() As String = asm.GetManifestResourceNames()
        For i As Integer = 0 To resourceNames.Length - 1
            ' Manifest names are compared ordinally and case-insensitively, so the requested name
            ' must match the full embedded name, including its namespace prefix.
            If String.Compare(resourceName, resourceNames(i), StringComparison.OrdinalIgnoreCase) = 0 Then
                Using resourceReader As StreamReader = New StreamReader(asm.GetManifestResourceStream(resourceNames(i)))
                    If resourceReader IsNot Nothing Then
                        Return resourceReader.ReadToEnd()
                    End If
                End Using
            End If
        Next
        ' If no resource matches, the ribbon markup comes back as Nothing.
        Return Nothing
    End Function

End Class
