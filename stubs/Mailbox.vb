' Part of the Outlook stand-in: the one running session of the process, loaded from a mailbox file
' (format in README.md), that the stand-ins for Outlook (Outlook.vb) and Redemption
' (Redemption.vb) read.
Imports System.Xml.Linq
Imports Microsoft.Office.Interop.Outlook

''' <summary>
''' Each store element becomes a top-level folder of the session and also an RDOStore with its name
''' and path. Contacts and lists go into the shared Items table, keyed by EntryID.
''' </summary>
Public Module Mailbox
    Friend Session As [NameSpace]
    Friend ReadOnly Items As New Dictionary(Of String, Object)
    Friend ReadOnly Stores As New List(Of Redemption.RDOStore)
    Friend ReadOnly AddressLists As New List(Of Redemption.AddressList)
    Friend ReadOnly NamedProperties As New List(Of String)
    Private lastID As Integer

    Public Sub Load(ByVal mailboxFile As String)
        Dim doc As XDocument = XDocument.Load(mailboxFile)
        Session = New [NameSpace]
        For Each store As XElement In doc.Root.<Store>
            Session.Folders.List.Add(ReadFolder(store, Session))
            Stores.Add(New Redemption.RDOStore With {.Name = store.@Name, .PstPath = store.@Path})
        Next
        For Each list As XElement In doc.Root.<AddressList>
            AddressLists.Add(New Redemption.AddressList With {.Name = list.@Name, .AddressEntries = ReadEntries(list)})
        Next
    End Sub

    Private Function ReadFolder(ByVal x As XElement, ByVal parent As Object) As MAPIFolder
        Dim folder As New MAPIFolder With {.Name = x.@Name, .EntryID = NewID(), .Parent = parent, .ContainerClass = x.@Class}
        For Each child As XElement In x.Elements
            Dim item As Object = Nothing
            Select Case child.Name.LocalName
                Case "Folder"
                    folder.Folders.List.Add(ReadFolder(child, folder))
                Case "Contact"
                    item = New ContactItem With {.FileAs = child.@FileAs, .MobileTelephoneNumber = If(child.@Mobile, ""), .EntryID = NewID()}
                Case "DistList"
                    item = New DistListItem With {.DLName = child.@Name, .EntryID = NewID(), .Members = child.<Member>.Select(Function(m) m.@FileAs).ToList()}
            End Select
            If item IsNot Nothing Then
                folder.Items.Add(item)
                Items.Add(item.EntryID, item)
            End If
        Next
        Return folder
    End Function

    Private Function ReadEntries(ByVal x As XElement) As Redemption.AddressEntries
        Dim entries As New Redemption.AddressEntries
        For Each child As XElement In x.Elements
            Dim entry As New Redemption.AddressEntry With {.Name = child.@Name, .ID = NewID(), .Mobile = child.@Mobile}
            If child.Name.LocalName = "DistList" Then
                entry.DisplayType = Redemption.DisplayTypeEnum.rdoDisplay_DistList
                entry.Members = ReadEntries(child)
            End If
            entries.List.Add(entry)
        Next
        Return entries
    End Function

    ''' <summary>EntryIDs are upper-case hex, an even number of digits.</summary>
    Private Function NewID() As String
        lastID += 1
        ' Outlook's own EntryIDs run much longer than these eight-digit counters, which count up
        ' from 00000001 over the whole process.
        Return lastID.ToString("X8")
    End Function

    Friend Function FindContact(ByVal fileAs As String) As ContactItem
        Return Items.Values.OfType(Of ContactItem).First(Function(c) c.FileAs = fileAs)
    End Function
End Module

''' <summary>
''' A list walked from 0 with GetFirst/GetNext, as Outlook's and Redemption's collections are.
''' </summary>
Public MustInherit Class Walk(Of T As Class)
    Friend ReadOnly List As New List(Of T)
    Private position As Integer

    Public ReadOnly Property Count As Integer
        Get
            Return List.Count
        End Get
    End Property

    Public Function GetFirst() As T
        position = 0
        Return GetNext()
    End Function

    Public Function GetNext() As T
        position += 1
        Return If(position <= List.Count, List(position - 1), Nothing)
    End Function
End Class
