' Lets the user pick Outlook contacts and distribution lists and pass them, with their mobile
' numbers, to the list view on myFrmRef. When the form is first shown it scans each store in
' olNS.Folders for contact folders, lists them in List1, and loads the folder matching
' DefaultContacts into lvw. Option2 instead fills lvw from the Redemption global address list.
' Command1 copies selected lvw rows into lvw2 and Command4 removes them. Command2 expands each
' lvw2 row (distribution lists into their members) into myFrmRef.ListView1, skipping numbers
' already listed, then closes the form. colAdressFolders and colDistList are built once and
' reused, while List1 and colAdressFoldersTag are rebuilt together so that List1 index n pairs
' with tag n + 1.
Option Explicit On

Imports RalnoRo.OLListViewSort
Imports RalnoRo.OLMainMdl
Imports VB = Microsoft.VisualBasic
Imports System.Reflection
Imports Outlook = Microsoft.Office.Interop.Outlook

Friend Class OLContacts
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Also reused as the loop variable when GetAllContactsFolders walks stores and contact
    ''' folders.
    ''' </summary>
    Dim objFolder As Outlook.MAPIFolder
    Dim objItem As Outlook.ContactItem
    ''' <summary>
    ''' Shared by the column-click handlers of both lvw and lvw2. Clicking a column in one list
    ''' strips the "&gt; " or "&lt; " prefix from the last sorted column, even if that column
    ''' belongs to the other list, and the new sort starts ascending.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader
    ''' <summary>
    ''' Stays 0 until the Shown handler sets it to 1. DoContacts selects and loads nothing while it
    ''' is 0.
    ''' </summary>
    Dim OKToLoadContacts As Object = 0

    ''' <summary>
    ''' Adds each selected lvw row to lvw2, copying name, icon, tag and second column. A row is
    ''' skipped when FindItemWithText, searching subitems as well and matching whole text only,
    ''' finds its name already in lvw2.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Dim ItemE As ListViewItem
        Dim ItemC As ListViewItem
        For Each ItemE In lvw.Items
            If ItemE.Selected = True Then
                If lvw2.Items.Count <> 0 Then
                    ItemC = lvw2.FindItemWithText(ItemE.Text, True, 0, False)
                End If
                If ItemC Is Nothing Then
                    With lvw2.Items.Add("")
                        .Text = ItemE.Text
                        .ImageKey = ItemE.ImageKey
                        .Tag = ItemE.Tag
                        .SubItems.Add(ItemE.SubItems.Item(1).Text)
                    End With
                End If
            End If
        Next ItemE
    End Sub

    ''' <summary>
    ''' Runs every row of lvw2 through one of three paths, chosen by its icon key and second column.
    ''' Each path adds rows to myFrmRef.ListView1 only when the mobile number is not already listed
    ''' there, and the form closes after the last row.
    ''' </summary>
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        Dim CLI As ListViewItem
        Dim myentry As Object
        Dim dlitem As Object
        Dim dlEntry As Outlook.DistListItem
        Dim eAddress As Redemption.AddressEntry
        Dim eAddresses As Redemption.AddressEntries
        Dim myLists As Redemption.AddressLists
        Dim myList As Redemption.AddressList
        Dim dl As Redemption.SafeDistList
        Dim t, i, MAPIUtils, cItem As Object
        Dim memo, strtel As String
        Dim olApplication As Outlook.Application
        Dim ItemC As ListViewItem
        Dim Z, C As Integer
        olApplication = New Outlook.Application
        For Each CLI In lvw2.Items
            ' Which expansion path a distribution entry takes depends on where it was listed:
            ' address-list entries show "Global Address List" in the Mobile column.
            If CLI.ImageKey = "Distribution" And CLI.SubItems.Item(1).Text = "Global Address List" Then
                ' Address-list path: finds the list named "global address list"
                ' (case-insensitive), then the entry whose name equals the row text. Each member
                ' with a non-empty field 974913566 is added. Both Exit For statements stop the
                ' search at the first match.
                myLists = CreateObject("redemption.addresslists")
                For Z = 0 To myLists.Count - 1
                    myList = myLists.Item(Z)
                    If VB.LCase(myList.Name) = "global address list" Then
                        eAddresses = myList.AddressEntries
                        For C = 0 To eAddresses.Count - 1
                            eAddress = eAddresses.Item(C)
                            If eAddress.Name = CLI.Text Then
                                For Each myentry In eAddress.Members
                                    If myentry.Fields(974913566) <> "" Then
                                        If Not IsDBNull(myentry.Fields(974913566)) Then
                                            If myFrmRef.ListView1.Items.Count <> 0 Then
                                                ' FindItemWithText with True also searches subitems,
                                                ' so the number is checked against the mobile
                                                ' column; False asks for the whole text, not a prefix.
                                                ItemC = myFrmRef.ListView1.FindItemWithText(CType(myentry.Fields(974913566), String), True, 0, False)
                                            End If
                                            If ItemC Is Nothing Then
                                                With myFrmRef.ListView1.Items.Add("")
                                                    .Text = CType(myentry.name, String)
                                                    .ImageKey = "Envelope"
                                                    .Tag = myentry.id
                                                    .SubItems.Add(myentry.Fields(974913566))
                                                End With
                                            End If
                                        End If
                                    End If
                                Next myentry
                                Exit For
                            End If
                        Next C
                        Exit For
                    End If
                Next Z
            ElseIf CLI.ImageKey = "Distribution" Then
                ' From here to On Error GoTo 0, a failing line is skipped and execution continues
                ' with the next one.
                On Error Resume Next
                MAPIUtils = CreateObject("Redemption.MAPIUtils")
                dl = CreateObject("Redemption.SafeDistList")
                ' The row tag holds the EntryID saved by Loadfolder. If the session lookup yields
                ' Nothing, the list is taken from colDistList, which Loadfolder filled with every
                ' distribution list it showed.
                dlitem = olNS.GetItemFromID(CLI.Tag)
                If dlitem Is Nothing Then
                    MsgBox("dlitem is nothing")
                End If
                If dlitem Is Nothing Then
                    For Each dlEntry In colDistList
                        If dlEntry.EntryID = CLI.Tag Then
                            dlitem = dlEntry
                            Exit For
                        End If
                    Next dlEntry
                End If
                Dim propertyType As Object = 4354S
                dl.Item = dlitem
                ' Asks the SafeDistList for the ID of this named property. The ID is ORed with
                ' propertyType (4354) to form the tag used to read it, and the result i is walked
                ' as an array from LBound to UBound.
                t = dl.GetIDsFromNames("{00062004-0000-0000-C000-000000000046}", &H8055S)
                t = t Or propertyType
                i = dl(t)
                For C = LBound(i) To UBound(i)
                    ' Each member value is turned into a hex string. Only strings that begin with
                    ' the fixed 42-character prefix are used. Mid counts from 1 and Substring from
                    ' 0, so both address the same 42 characters, and the text from character 43 on
                    ' is passed to GetItemFromID as an entry ID.
                    memo = MAPIUtils.HrArrayToString(i(C))
                    If Mid(memo, 1, 42) = "00000000C091ADD3519DCF11A4A900AA0047FAA4C3" Then
                        memo = memo.Substring(42)
                        cItem = olApplication.Application.Session.GetItemFromID(memo, Reflection.Missing.Value)
                        strtel = CStr(cItem.MobileTelephoneNumber)
                        If strtel <> "" Then
                            If Not IsDBNull(strtel) Then
                                If myFrmRef.ListView1.Items.Count <> 0 Then
                                    ItemC = myFrmRef.ListView1.FindItemWithText(strtel, True, 0, False)
                                End If
                                If ItemC Is Nothing Then
                                    With myFrmRef.ListView1.Items.Add("")
                                        ' Line breaks are removed from FileAs so the name fits on
                                        ' one list row.
                                        .Text = CStr(Replace(cItem.FileAs, vbCrLf, ""))
                                        .ImageKey = "Envelope"
                                        .Tag = cItem.Entryid
                                        .SubItems.Add(strtel)
                                    End With
                                End If
                            End If
                        End If
                    End If
                Next C
                On Error GoTo 0
            Else
                ' Plain contact rows are copied as they are. The duplicate check searches
                ' ListView1 for the row's mobile number.
                If myFrmRef.ListView1.Items.Count <> 0 Then
                    ItemC = myFrmRef.ListView1.FindItemWithText(CLI.SubItems.Item(1).Text, True, 0, False)
                End If
                If ItemC Is Nothing Then
                    With myFrmRef.ListView1.Items.Add("")
                        .Text = CLI.Text
                        .ImageKey = CLI.ImageKey
                        .Tag = CLI.Tag
                        .SubItems.Add(CLI.SubItems.Item(1).Text)
                    End With
                End If
            End If
        Next CLI
        Me.Close()
    End Sub

    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        Me.Close()
    End Sub

    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        ' Walks the selection from the end, so removing a row does not shift the positions of
        ' selected rows still to be removed. The list is then re-sorted with its current sorter.
        For i As Integer = lvw2.SelectedItems.Count - 1 To 0 Step -1
            lvw2.Items.RemoveAt(lvw2.SelectedItems.Item(i).Index)
        Next
        lvw2.Sort()
    End Sub

    Private Sub OLContacts_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        lvw.View = View.Details
        lvw2.View = View.Details
        ' The address-list option is offered only when IsGAL finds a list named "global address
        ' list".
        If IsGAL() = False Then
            Option2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Setting the flag before the two calls lets DoContacts select and load the default folder.
    ''' Folder loading therefore waits until the form is visible.
    ''' </summary>
    Private Sub OLContacts_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        OKToLoadContacts = 1
        GetAllContactsFolders()
        DoContacts()
    End Sub

    ''' <summary>
    ''' Picks the List1 entry matching DefaultContacts. If DefaultContacts contains " (", the full
    ''' lowercased entry must match it. Otherwise the entry's " (parent)" suffix is cut first, so
    ''' "Contacts (Personal)" becomes "contacts" and matches a default of "Contacts". Only the first
    ''' match is selected and loaded.
    ''' </summary>
    Public Sub DoContacts()
        Dim x As Short
        If OKToLoadContacts <> 0 Then
            For x = 0 To List1.Items.Count - 1
                Dim v As String
                v = VB.LCase(CType(List1.Items(x), String))
                If v.IndexOf(" (") >= 0 And v.IndexOf(")") >= 0 Then
                    v = v.Substring(0, v.IndexOf(" ("))
                End If
                If (DefaultContacts.IndexOf(" (") >= 0 And VB.LCase(CType(List1.Items(x), String)) = VB.LCase(DefaultContacts)) _
                Or ((DefaultContacts.IndexOf(" (") = -1) And (v = VB.LCase(DefaultContacts.Trim))) Then
                    ' Selecting the entry can raise List1_SelectedIndexChanged, which loads the
                    ' folder too. Loadfolder clears lvw first, so the second load replaces the
                    ' rows instead of doubling them.
                    List1.SetSelected(x, True)
                    ' colAdressFoldersTag is a 1-based Collection, so List1 index 0 reads tag 1.
                    Call Loadfolder(List1.Items(x), colAdressFoldersTag(List1.SelectedIndex + 1))
                    Exit For
                End If
            Next x
        End If
    End Sub
    ''' <summary>
    ''' Fills lvw from the first folder in colAdressFolders whose name equals fname without its "
    ''' (parent)" suffix. When xEntryId is not empty, the EntryID must match as well, which tells
    ''' apart folders of the same name in different stores. Contacts are listed only if they have a
    ''' mobile number.
    ''' </summary>
    Public Sub Loadfolder(ByRef fname As String, ByRef xEntryId As String)
        lvw.Items.Clear()
        Dim ItemC, i As Object
        Dim s As String
        s = fname
        If fname.IndexOf(" (") >= 0 And fname.IndexOf(")") >= 0 Then
            s = fname.Substring(0, fname.IndexOf(" ("))
        End If
        For Each ItemC In colAdressFolders
            If (xEntryId = "" And CStr(ItemC.Name) = s) Or _
                (xEntryId <> "" And CStr(ItemC.Name) = s And CStr(ItemC.EntryId) = xEntryId) Then
                For Each i In ItemC.Items
                    If TypeOf i Is Outlook.ContactItem Then
                        With CType(i, Outlook.ContactItem)
                            If .MobileTelephoneNumber <> "" Then
                                If Not IsDBNull(.MobileTelephoneNumber) Then
                                    Dim cEntry As ListViewItem = lvw.Items.Add("")
                                    cEntry.Text = CStr(.FileAs)
                                    cEntry.ImageKey = "Envelope"
                                    cEntry.Tag = CStr(.EntryID)
                                    cEntry.SubItems.Add(CStr(.MobileTelephoneNumber))
                                End If
                            End If
                        End With
                    ElseIf TypeOf i Is Outlook.DistListItem Then
                        With CType(i, Outlook.DistListItem)
                            Dim dEntry As ListViewItem = lvw.Items.Add("")
                            dEntry.Text = CStr(.DLName)
                            dEntry.ImageKey = "Distribution"
                            dEntry.Tag = CStr(.EntryID)
                            ' The folder name goes into the second column. Command2 sees that it
                            ' is not "Global Address List" and expands the list through
                            ' SafeDistList instead of the address list.
                            dEntry.SubItems.Add(CStr(ItemC.Name))
                            Dim bFound As Short
                            bFound = False
                            ' colDistList is keyed by EntryID here, so reloading a folder never
                            ' adds the same list twice.
                            For Each m As Outlook.DistListItem In colDistList
                                If m.EntryID = .EntryID Then
                                    bFound = True
                                    Exit For
                                End If
                            Next m
                            If bFound = False Then
                                colDistList.Add(Item:=CType(i, Outlook.DistListItem))
                            End If
                        End With
                    End If
                Next i
                Exit For
            End If
        Next ItemC
    End Sub

    Private Sub lvw_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvw.DoubleClick
        Call Command1_Click(Command1, New System.EventArgs())
    End Sub

    Private Sub lvw2_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvw2.DoubleClick
        Call Command4_Click(Command4, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Header text carries the sort state as a "&gt; " (ascending) or "&lt; " (descending) prefix.
    ''' For example, clicking "Name" gives "&gt; Name" ascending, a second click gives "&lt; Name"
    ''' descending, and a third returns to ascending. Clicking any other column always starts
    ''' ascending.
    ''' </summary>
    Private Sub lvw_ColumnClick(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvw.ColumnClick
        Dim clickedCol As ColumnHeader = lvw.Columns(e.Column)
        Dim newSortingOrder As SortOrder

        If (m_SortingColumn Is Nothing) Then
            newSortingOrder = SortOrder.Ascending
        Else
            If (clickedCol.Equals(m_SortingColumn)) Then
                If (m_SortingColumn.Text.StartsWith("> ")) Then
                    newSortingOrder = SortOrder.Descending
                Else
                    newSortingOrder = SortOrder.Ascending
                End If
            Else
                newSortingOrder = SortOrder.Ascending
            End If

            ' Removes the two-character prefix added by an earlier click, before the clicked
            ' column gets its new prefix.
            m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
        End If

        m_SortingColumn = clickedCol

        If (newSortingOrder = SortOrder.Ascending) Then
            m_SortingColumn.Text = "> " + m_SortingColumn.Text
        Else
            m_SortingColumn.Text = "< " + m_SortingColumn.Text
        End If

        lvw.ListViewItemSorter = New clsListviewSorter(e.Column, newSortingOrder)
        lvw.Sort()
    End Sub
    ''' <summary>
    ''' Same prefix-based toggle as lvw_ColumnClick, applied to lvw2 and sharing the same
    ''' m_SortingColumn.
    ''' </summary>
    Private Sub lvw2_ColumnClick(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvw2.ColumnClick
        Dim clickedCol As ColumnHeader = lvw2.Columns(e.Column)
        Dim newSortingOrder As SortOrder

        If (m_SortingColumn Is Nothing) Then
            newSortingOrder = SortOrder.Ascending
        Else
            If (clickedCol.Equals(m_SortingColumn)) Then
                If (m_SortingColumn.Text.StartsWith("> ")) Then
                    newSortingOrder = SortOrder.Descending
                Else
                    newSortingOrder = SortOrder.Ascending
                End If
            Else
                newSortingOrder = SortOrder.Ascending
            End If

            m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
        End If

        m_SortingColumn = clickedCol

        If (newSortingOrder = SortOrder.Ascending) Then
            m_SortingColumn.Text = "> " + m_SortingColumn.Text
        Else
            m_SortingColumn.Text = "< " + m_SortingColumn.Text
        End If

        lvw2.ListViewItemSorter = New clsListviewSorter(e.Column, newSortingOrder)
        lvw2.Sort()
    End Sub

    ''' <summary>
    ''' Builds colAdressFolders and colDistList only on the first call, walking each store's
    ''' top-level folders recursively. DoEvents keeps the form responding during the scan, and
    ''' skipped errors keep one failing store from ending it. The List1 entries and their EntryID
    ''' tags are rebuilt on every call.
    ''' </summary>
    Public Sub GetAllContactsFolders()
        Dim pa As Object
        Dim ContFound As String
        Dim intFolder As Integer
        Dim f As Outlook.MAPIFolder
        If colAdressFolders Is Nothing Then
            colAdressFolders = New Collection
            colDistList = New Collection
            pa = olNS.Folders
            objFolder = CType(pa.GetFirst, Outlook.MAPIFolder)
            Do While Not objFolder Is Nothing
                System.Windows.Forms.Application.DoEvents()
                On Error Resume Next
                If Err.Number = 0 Then
                    For intFolder = 1 To objFolder.Folders.Count
                        f = CType(objFolder.Folders.Item(intFolder), Outlook.MAPIFolder)
                        RecursiveSearch(f, colAdressFolders)
                    Next
                End If
                On Error GoTo 0
                objFolder = CType(pa.GetNext, Outlook.MAPIFolder)
            Loop
        End If
        colAdressFoldersTag = New Collection
        List1.Items.Clear()
        For Each objFolder In colAdressFolders
            pa = objFolder.PropertyAccessor
            ' If GetProperty fails, the assignment is skipped under Resume Next and "UNKNOWN"
            ' remains. The folder is then left out, because only "IPF.Contact" is listed.
            ContFound = "UNKNOWN"
            On Error Resume Next
            ContFound = CType(pa.GetProperty("http://schemas.microsoft.com/mapi/proptag/0x3613001F"), String)
            If ContFound = "IPF.Contact" Then
                If LCase(objFolder.Name) <> "suggested contacts" And LCase(objFolder.Name) <> "personmetadata" Then
                    ' The parent name in brackets tells apart folders of the same name. Loadfolder
                    ' and DoContacts cut it off again before comparing names.
                    List1.Items.Add(objFolder.Name & " (" + objFolder.Parent.name + ")")
                    colAdressFoldersTag.Add(objFolder.EntryID)
                End If
            End If
            On Error GoTo 0
        Next objFolder
    End Sub
    ''' <summary>
    ''' Depth-first: a folder whose default item type is contact is added before its subfolders are
    ''' searched. Errors are skipped, so a folder that cannot be read does not stop the walk.
    ''' </summary>
    Private Sub RecursiveSearch(ByRef objSubFolder As Outlook.MAPIFolder, ByRef colAdrFolders As Collection)
        On Error Resume Next
        If objSubFolder.DefaultItemType = Outlook.OlItemType.olContactItem Then
            colAdrFolders.Add(objSubFolder)
        End If
        If objSubFolder.Folders.Count > 0 Then
            Dim intFolder As Integer
            Dim iCount As Integer = objSubFolder.Folders.Count
            For intFolder = 1 To iCount
                Dim oFolder As Outlook.MAPIFolder = CType(objSubFolder.Folders.Item(intFolder), Outlook.MAPIFolder)
                RecursiveSearch(oFolder, colAdrFolders)
            Next
        End If
        On Error GoTo 0
    End Sub

    Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
        ' In address-list mode List1 holds one entry with no folder tag, so nothing is loaded;
        ' nor is anything while no entry is selected.
        If Option2.Checked = False And List1.SelectedIndex >= 0 Then
            ' List1.Text still carries the " (parent)" suffix, and Loadfolder strips it.
            Call Loadfolder(List1.Text, colAdressFoldersTag(List1.SelectedIndex + 1))
        End If
    End Sub
    ''' <summary>
    ''' Back in folder mode, rebuilds List1 from the cached folder collection and reselects the
    ''' default folder.
    ''' </summary>
    Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option1.CheckedChanged
        If eventSender.Checked Then
            lvw.Items.Clear()
            List1.Items.Clear()
            GetAllContactsFolders()
            DoContacts()
        End If
    End Sub
    ''' <summary>
    ''' Returns False when the Redemption address lists cannot be created, which leaves myLists as
    ''' Nothing. Otherwise it returns True only if one list is named "global address list"
    ''' (case-insensitive).
    ''' </summary>
    Public Function IsGAL()
        Dim myLists As Redemption.AddressLists
        Dim myList As Redemption.AddressList
        IsGAL = False
        On Error Resume Next
        myLists = CreateObject("redemption.addresslists")
        On Error GoTo 0
        If myLists Is Nothing Then
            Exit Function
        Else
            Dim Z As Short
            For Z = 0 To myLists.Count - 1
                myList = myLists.Item(Z)
                If VB.LCase(myList.Name) = "global address list" Then
                    IsGAL = True
                    Exit For
                End If
            Next Z
        End If
    End Function

    Private Sub Option2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option2.CheckedChanged
        If eventSender.Checked Then
            Dim myLists As Redemption.AddressLists
            Dim myList As Redemption.AddressList
            Dim eAddress As Redemption.AddressEntry
            Dim eAddresses As Redemption.AddressEntries
            Dim Z As Integer
            ' List1 holds a single untagged entry in this mode, so selecting it does not call
            ' Loadfolder.
            List1.Items.Clear()
            List1.Items.Add("Global Address List")
            lvw.Items.Clear()
            myLists = CreateObject("redemption.addresslists")
            For Z = 0 To myLists.Count - 1
                myList = myLists.Item(Z)
                If VB.LCase(myList.Name) = "global address list" Then
                    eAddresses = myList.AddressEntries
                    ' Walks the entries with GetFirst and GetNext until Nothing is returned,
                    ' calling DoEvents for each entry. Mail users are added only when field
                    ' 974913566 is not empty, and all distribution lists are added.
                    eAddress = eAddresses.GetFirst
                    Do While Not eAddress Is Nothing
                        System.Windows.Forms.Application.DoEvents()
                        If eAddress.DisplayType = Redemption.DisplayTypeEnum.rdoDisplay_Mailuser Then
                            If eAddress.Fields(974913566) <> "" Then
                                If Not IsDBNull(eAddress.Fields(974913566)) Then
                                    With lvw.Items.Add("")
                                        .Text = CStr(eAddress.name)
                                        .ImageKey = "Envelope"
                                        .Tag = CStr(eAddress.ID)
                                        .SubItems.Add(eAddress.Fields(974913566))
                                    End With
                                End If
                            End If
                        ElseIf eAddress.DisplayType = Redemption.DisplayTypeEnum.rdoDisplay_DistList Then
                            With lvw.Items.Add("")
                                .Text = CStr(eAddress.name)
                                .ImageKey = "Distribution"
                                .Tag = CStr(eAddress.ID)
                                ' This literal is the marker Command2 checks to expand the list
                                ' through the address list instead of SafeDistList.
                                .SubItems.Add("Global Address List")
                            End With
                        End If
                        eAddress = eAddresses.GetNext
                    Loop
                    Exit For
                End If
            Next Z
        End If
    End Sub
End Class
