' Stand-in for Redemption, the Outlook library that the add-in creates with CreateObject, over the
' one session of the Outlook stand-in (Mailbox.vb); written from the calls in src/. Under Mono,
' CreateObject("Redemption.X") makes the class of that full name.
Imports OutlookStandIn

Namespace Global.Redemption
    Public Enum DisplayTypeEnum
        rdoDisplay_Mailuser = 0
        rdoDisplay_DistList = 1
    End Enum

    ''' <summary>Numbered from 0, as the add-in reads them.</summary>
    Public Class AddressLists
        Public ReadOnly Property Count As Integer
            Get
                Return Mailbox.AddressLists.Count
            End Get
        End Property

        Public Function Item(ByVal Index As Integer) As AddressList
            Return Mailbox.AddressLists(Index)
        End Function
    End Class

    Public Class AddressList
        Public Name As String
        Public AddressEntries As AddressEntries
    End Class

    ''' <summary>Numbered from 0, as the add-in reads them.</summary>
    Public Class AddressEntries
        Inherits Walk(Of AddressEntry)
        Implements IEnumerable

        Public Function Item(ByVal Index As Integer) As AddressEntry
            Return List(Index)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function
    End Class

    Public Class AddressEntry
        Public Name As String
        Public ID As String
        Public DisplayType As DisplayTypeEnum = DisplayTypeEnum.rdoDisplay_Mailuser
        Public Members As New AddressEntries
        Friend Mobile As String

        Public ReadOnly Property Fields(ByVal PropTag As Integer) As Object
            Get
                Return If(PropTag = &H3A1C001E, Mobile, Nothing)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A folder distribution list: its members property holds, for each member, the wrapped
    ''' EntryID of the member contact.
    ''' </summary>
    Public Class SafeDistList
        Private Const WrappedEntryPrefix As String = "00000000C091ADD3519DCF11A4A900AA0047FAA4C3"
        Public Item As Object

        ''' <summary>Maps a named property (its ID has 16 bits) to a tag with no type, numbered from &amp;H8000.</summary>
        Public Function GetIDsFromNames(ByVal GUID As String, ByVal ID As Integer) As Integer
            Dim name As String = GUID & ":" & (ID And &HFFFF)
            If Not Mailbox.NamedProperties.Contains(name) Then Mailbox.NamedProperties.Add(name)
            Return (&H8000 + Mailbox.NamedProperties.IndexOf(name)) << 16
        End Function

        Default Public ReadOnly Property Fields(ByVal PropTag As Integer) As Object
            Get
                ' The members property: PidLidDistributionListMembers, multi-valued binary.
                If PropTag <> (GetIDsFromNames("{00062004-0000-0000-C000-000000000046}", &H8055) Or &H1102) Then Return Nothing
                Return CType(Item, Microsoft.Office.Interop.Outlook.DistListItem).Members.Select(
                    Function(fileAs) CType(HexBytes(WrappedEntryPrefix & Mailbox.FindContact(fileAs).EntryID), Object)).ToArray()
            End Get
        End Property

        Private Shared Function HexBytes(ByVal hex As String) As Byte()
            Return Enumerable.Range(0, hex.Length \ 2).Select(Function(k) Convert.ToByte(hex.Substring(2 * k, 2), 16)).ToArray()
        End Function
    End Class

    Public Class MAPIUtils
        Public Function HrArrayToString(ByVal Value As Object) As String
            Return BitConverter.ToString(CType(Value, Byte())).Replace("-", "")
        End Function
    End Class

    Public Class RDOSession
        ''' <summary>The stand-in session is already open: there is nothing to log on to.</summary>
        Public Sub Logon()
        End Sub

        ''' <summary>Nor is there anything to release on logging off.</summary>
        Public Sub Logoff()
        End Sub

        Public ReadOnly Property Stores As List(Of RDOStore)
            Get
                Return Mailbox.Stores
            End Get
        End Property
    End Class

    Public Class RDOStore
        Public Name As String
        Public PstPath As String
    End Class
End Namespace
