Imports System.Windows.Forms
Imports Microsoft.Office.Interop

Public Class OLDebug
    Private objFolder As Outlook.MAPIFolder
    Dim objItem As Outlook.ContactItem
    Private m_SortingColumn As ColumnHeader

    ''' <summary>
    ''' Logs on to a late-bound Redemption RDOSession and appends one "name - PST path" line per
    ''' store; the list is not cleared, so each click adds the stores again.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim olRDOsession, olrdoStore As Object
        olRDOsession = CreateObject("Redemption.RDOSession")
        olRDOsession.Logon()
        For Each olrdoStore In olRDOsession.Stores
            ListBox1.Items.Add(olrdoStore.Name & " - " & olrdoStore.PstPath)
        Next
        olRDOsession.Logoff()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim i As Integer
        Dim numSubFolders As Integer
        Dim tmpFolder As Outlook.MAPIFolder
        ' The shared collections are replaced on every click, so a rescan starts empty; this also
        ' discards distribution lists gathered earlier by Loadfolder.
        colAdressFolders = New Collection
        colAdressFoldersTag = New Collection
        colDistList = New Collection
        ' Lines already in ListBox1 get an empty tag, so each new line's tag has its index.
        For i = 1 To ListBox1.Items.Count
            colAdressFoldersTag.Add("")
        Next i
        ' GetFirst/GetNext step through the namespace's top-level folders; only their subfolders
        ' go to RecursiveSearch, so the top-level folders themselves never enter colAdressFolders.
        objFolder = olNS.Folders.GetFirst
        Do While objFolder Is Nothing = False
            System.Windows.Forms.Application.DoEvents() 'yield
            On Error Resume Next
            If Err.Number = 0 Then
                For i = 1 To objFolder.Folders.Count
                    tmpFolder = objFolder.Folders.Item(i)
                    RecursiveSearch(tmpFolder, colAdressFolders)
                Next i
            End If
            On Error GoTo 0
            objFolder = olNS.Folders.GetNext
        Loop
        Dim propertyAccessor
        For Each objFolder In colAdressFolders
            ' If GetProperty fails the error is suppressed, the assignment is skipped and uid
            ' keeps "UNKNOWN".
            propertyAccessor = objFolder.PropertyAccessor
            Dim uid As String = "UNKNOWN"
            On Error Resume Next
            uid = propertyAccessor.GetProperty("http://schemas.microsoft.com/mapi/proptag/0x3613001F")
            ' Each folder yields two lines: a detailed one joined by hyphens with the folder name
            ' first, then a short "name (parent)" one.
            ListBox1.Items.Add(objFolder.Name & "-" & objFolder.DefaultItemType & "-" & uid & "-" & objFolder.Parent.name & "_" & objFolder.EntryID)
            ListBox1.Items.Add(objFolder.Name + " (" + objFolder.Parent.name + ")")
            colAdressFoldersTag.Add(objFolder.EntryID)
            colAdressFoldersTag.Add(objFolder.EntryID)

            On Error GoTo 0
        Next

    End Sub
    ''' <summary>
    ''' Collects in depth-first pre-order: the folder itself, then each child's subtree in Folders
    ''' index order. The folder is added before its children are read and errors are suppressed, so
    ''' a folder whose children cannot be read is still collected.
    ''' </summary>
    Private Sub RecursiveSearch(ByRef objSubFolder As Outlook.MAPIFolder, ByRef colAdrFolders As Collection)
        Dim i As Integer

        On Error Resume Next
        colAdrFolders.Add(objSubFolder)
        If objSubFolder.Folders.Count > 0 Then
            For i = 1 To objSubFolder.Folders.Count
                RecursiveSearch(objSubFolder.Folders.Item(i), colAdrFolders)
            Next i
        End If
        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' Fills lvw from the first folder in colAdressFolders named fname; a non-empty xEntryId must
    ''' also equal the folder's EntryID, which tells same-named folders apart, while an empty one
    ''' lets the first name match win. The local objFolder hides the class field, so the field is
    ''' left unchanged.
    ''' </summary>
    Public Sub Loadfolder(ByRef fname As String, ByRef xEntryId As String)
        Dim lItem As Object
        Dim ListItem As Windows.Forms.ListViewItem
        Dim objFolder As Object
        Dim tmpItem As Outlook.DistListItem
        Dim instcnt As Short
        lvw.Items.Clear()

        For Each objFolder In colAdressFolders
            'If the Name (Descriptor) and EntryID matches then we found it
            If (xEntryId = "" And objFolder.Name = fname) Or (xEntryId <> "" And objFolder.Name = fname And objFolder.EntryId = xEntryId) Then
                For Each lItem In objFolder.Items
                    If TypeOf lItem Is Outlook.ContactItem Then
                        Dim ci As Outlook.ContactItem
                        ci = lItem
                        ' Only contacts with a mobile number appear: FileAs as the row text, the
                        ' number in the second column and the EntryID in Tag.
                        If ci.MobileTelephoneNumber <> "" Then
                            If IsDBNull(ci.MobileTelephoneNumber) Then Continue For 'if cell phone not defined
                            ListItem = lvw.Items.Add("")
                            ListItem.Text = ci.FileAs 'full name
                            ListItem.ImageKey = "Envelope"
                            ListItem.Tag = ci.EntryID
                            ListItem.SubItems.Add(ci.MobileTelephoneNumber)
                        End If
                    ElseIf TypeOf lItem Is Outlook.DistListItem Then
                        Dim cd As Outlook.DistListItem
                        cd = lItem
                        ' Distribution lists show the folder name in the second column;
                        ' colDistList is checked by EntryID, so loading the same folder again adds
                        ' each list only once.
                        ListItem = lvw.Items.Add("")
                        ListItem.Text = cd.DLName
                        ListItem.ImageKey = "Distribution"
                        ListItem.Tag = cd.EntryID
                        ListItem.SubItems.Add(objFolder.Name)
                        instcnt = 0
                        For Each tmpItem In colDistList
                            If tmpItem.EntryID = cd.EntryID Then
                                instcnt = 1
                                Exit For
                            End If
                        Next
                        If instcnt = 0 Then
                            colDistList.Add(cd)
                        End If
                    End If
                Next

                Exit For
            End If
        Next


    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim folderName As String
        Dim folderEntryID As String
        ' Store lines added after the last scan have no folder tag, and load nothing.
        If colAdressFoldersTag Is Nothing OrElse ListBox1.SelectedIndex >= colAdressFoldersTag.Count Then Exit Sub
        ' InStr is 1-based, so subtracting one gives the count of characters before the first
        ' hyphen: for "Contacts-10-..." InStr returns 9 and Substring(0, 8) yields "Contacts".
        ' The short "name (parent)" line ends at its parent, and its name ends at the last " (".
        If ListBox1.Text.EndsWith(")") Then
            folderName = ListBox1.Text.Substring(0, InStrRev(ListBox1.Text, " (") - 1)
        Else
            folderName = ListBox1.Text.Substring(0, InStr(ListBox1.Text, "-") - 1)
        End If
        ' SelectedIndex is zero-based while a VB Collection is one-based, hence the +1.
        folderEntryID = colAdressFoldersTag(ListBox1.SelectedIndex + 1)
        Loadfolder(folderName, folderEntryID)
    End Sub
End Class
