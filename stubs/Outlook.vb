' Stand-in for Outlook's object model (Microsoft.Office.Interop.Outlook), written from the calls in
' src/. Every Application joins the one session of the process (Mailbox.vb); a mail's Send prints
' it on standard output, the stand-in's transport.
Imports OutlookStandIn

Namespace Global.Microsoft.Office.Interop.Outlook
    Public Enum OlItemType
        olMailItem = 0
        olContactItem = 2
    End Enum

    Public Class Application
        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Session As [NameSpace]
            Get
                Return Mailbox.Session
            End Get
        End Property

        Public Function GetNamespace(ByVal Type As String) As [NameSpace]
            ' Type is ignored here, while Outlook accepts only "MAPI".
            Return Session
        End Function

        Public Function CreateItem(ByVal ItemType As OlItemType) As Object
            If ItemType <> OlItemType.olMailItem Then Throw New NotSupportedException("The stand-in makes mail items only.")
            Return New MailItem
        End Function
    End Class

    Public Class [NameSpace]
        Public ReadOnly Folders As New Folders

        Public Function GetItemFromID(ByVal EntryIDItem As String, Optional ByVal EntryIDStore As Object = Nothing) As Object
            Dim item As Object = Nothing
            ' EntryIDStore is ignored, and every item comes from the one process-wide table.
            If Not Mailbox.Items.TryGetValue(EntryIDItem, item) Then Throw New ArgumentException("No item has the EntryID " & EntryIDItem)
            Return item
        End Function
    End Class

    ''' <summary>Folders are numbered from 1.</summary>
    Public Class Folders
        Inherits Walk(Of MAPIFolder)

        Public Function Item(ByVal Index As Integer) As MAPIFolder
            ' Only a number from 1 is taken, while Outlook's Folders.Item also takes a folder
            ' name.
            Return List(Index - 1)
        End Function
    End Class

    Public Class MAPIFolder
        Public Name As String
        Public EntryID As String
        Public Parent As Object
        Public ReadOnly Folders As New Folders
        Public ReadOnly Items As New List(Of Object)
        Friend ContainerClass As String

        Public ReadOnly Property DefaultItemType As OlItemType
            Get
                Return If(ContainerClass = "IPF.Contact", OlItemType.olContactItem, OlItemType.olMailItem)
            End Get
        End Property

        Public ReadOnly Property PropertyAccessor As PropertyAccessor
            Get
                Return New PropertyAccessor With {.Folder = Me}
            End Get
        End Property
    End Class

    Public Class PropertyAccessor
        Friend Folder As MAPIFolder

        Public Function GetProperty(ByVal SchemaName As String) As Object
            ' Only this one schema name is answered, with the folder's ContainerClass; Outlook's
            ' PropertyAccessor reads any property the folder has.
            If SchemaName <> "http://schemas.microsoft.com/mapi/proptag/0x3613001F" Then Throw New ArgumentException("The stand-in has no property " & SchemaName)
            Return Folder.ContainerClass
        End Function
    End Class

    Public Class ContactItem
        Public FileAs As String
        Public MobileTelephoneNumber As String
        Public EntryID As String
    End Class

    Public Class DistListItem
        Public DLName As String
        Public EntryID As String
        ''' <summary>The FileAs of each member contact.</summary>
        Friend Members As List(Of String)
    End Class

    Public Class MailItem
        Public [To] As String
        Public Subject As String
        Public Body As String

        Public Sub Send()
            Console.WriteLine("To: " & [To])
            Console.WriteLine("Subject: " & Subject)
            Console.WriteLine(Body)
        End Sub
    End Class

    Public Class AddressList
    End Class

    Public Class AddressEntry
    End Class
End Namespace
