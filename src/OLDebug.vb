Option Strict Off
Option Explicit On

Imports System.runtime.InteropServices
Imports System
Imports Microsoft.Office.Tools.Outlook
Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' Debug form that lists Redemption stores and Outlook folders, then shows the contacts and
''' distribution lists of a chosen folder. It works through the shared collections colAdressFolders,
''' colAdressFoldersTag and colDistList and the namespace olNS.
''' </summary>
Public Class OLDebug

    Private objFolder As Outlook.MAPIFolder
    Private objItem As Outlook.ContactItem
    Private m_SortingColumn As ColumnHeader
    Private m_SortOrder As SortOrder


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim redemp As Object

        ' Late-bound through CreateObject, which Option Strict Off allows, so no compile-time
        ' reference to Redemption is needed.
        redemp = CreateObject("Redemption.RDOSession")
        redemp.Logon()
        For Each Store As Object In redemp.Stores
            ' Each store is listed as "Name - PstPath".
            ListBox1.Items.Add(Store.Name & " - " & Store.PstPath)
        Next
        redemp.Logoff()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim y As Integer
        Dim objProfile As Object

        ' Kept off during the walk, as a second click there would restart it under the first.
        Button2.Enabled = False

        'Delete the current contents of the mapifolders collection object

        colAdressFolders = New Collection
        colAdressFoldersTag = New Collection

        'Delete the current contents of the distlists collection object

        colDistList = New Collection
        objProfile = olNS.Folders
        ' GetFirst and GetNext walk the top-level folders, and the loop ends when GetNext returns
        ' Nothing.
        objFolder = objProfile.GetFirst
        Do While Not objFolder Is Nothing
            ' Keeps the form responsive during a long folder walk; clicks handled here can
            ' re-enter this form's handlers.
            Application.DoEvents()
            On Error Resume Next
            If Err.Number = 0 Then
                ' The top-level folder itself is never added, only its subfolders and everything
                ' below them.
                For y = 1 To objFolder.Folders.Count
                    RecursiveSearch(objFolder.Folders.Item(y), colAdressFolders)
                Next
            End If
            On Error GoTo 0
            objFolder = objProfile.GetNext()
        Loop
        Button2.Enabled = True

        ' The list starts again with the tags, so that line i has tag i + 1.
        ListBox1.Items.Clear()
        For Each objFolder In colAdressFolders
            objProfile = objFolder.PropertyAccessor
            ' Stays "UNKNOWN" when GetProperty fails, because Resume Next skips the assignment.
            Dim strContainerClass As String = "UNKNOWN"

            On Error Resume Next
            strContainerClass = objProfile.GetProperty("http://schemas.microsoft.com/mapi/proptag/0x3613001F")


            ' Two lines are added per folder, each with the folder's EntryID as its tag.
            ListBox1.Items.Add(objFolder.Name & "-" & objFolder.DefaultItemType & "-" & strContainerClass & "-" & objFolder.Parent.name & "_" & objFolder.EntryID)
            colAdressFoldersTag.Add(objFolder.EntryID)
            ListBox1.Items.Add(objFolder.Name & " (" + objFolder.Parent.name + ")")
            colAdressFoldersTag.Add(objFolder.EntryID)
            On Error GoTo 0
        Next

    End Sub
    ''' <summary>
    ''' Adds every folder whatever its item type, so the collection holds mail folders too. Errors
    ''' are ignored, so an unreadable folder or subtree is silently skipped.
    ''' </summary>
    Private Sub RecursiveSearch(ByRef objSubFolder As Outlook.MAPIFolder, ByRef colAdrFolders As Collection)

        Dim y As Integer
        Dim objTempFolder As Outlook.MAPIFolder

        'Add this folder to the collection

        On Error Resume Next
        ' The parent is added before its children, so the collection is in depth-first pre-order.
        colAdrFolders.Add(objSubFolder)

        'If this folder has child folders, search through them too

        If objSubFolder.Folders.Count > 0 Then
            For y = 1 To objSubFolder.Folders.Count
                objTempFolder = objSubFolder.Folders.Item(y)

                'Search the child folder

                RecursiveSearch(objTempFolder, colAdrFolders)
            Next
        End If

        On Error GoTo 0
        Exit Sub

Error_Handler:

        Err.Clear()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Fills lvw from the first folder whose name matches. When xEntryId is non-empty, EntryID must
    ''' match as well.
    ''' </summary>
    Sub Loadfolder(ByRef fname As String, ByRef xEntryId As String)

        Dim xfound As Integer
        Dim xentry As Object
        Dim objItem As Object

        lvw.Items.Clear()

        'Find the appropriate lookup folder and search through it for contacts

        xfound = 1
        For Each xentry In colAdressFolders
            ' An empty xEntryId matches on name alone, so the first same-named folder in pre-order
            ' wins.
            If (xEntryId = "" And xentry.Name = fname) Or (xEntryId <> "" And xentry.Name = fname And xentry.EntryId = xEntryId) Then
                For Each objItem In xentry.Items

                    'Check each item's class

                    If TypeOf objItem Is Outlook.ContactItem Then

                        'If this is a contact, determine if there is a mobile number

                        Dim objContact As Outlook.ContactItem
                        objContact = objItem

                        'Check for number

                        If objContact.MobileTelephoneNumber <> "" Then
                            If Not IsDBNull(objContact.MobileTelephoneNumber) Then
                                Dim LstViewItm As System.Windows.Forms.ListViewItem
                                LstViewItm = Me.lvw.Items.Add("")
                                LstViewItm.Text = objContact.FileAs
                                LstViewItm.ImageKey = "Envelope"

                                ' Tag carries the EntryID so the chosen entry can be found again
                                ' later.
                                LstViewItm.Tag = objContact.EntryID

                                LstViewItm.SubItems.Add(objContact.MobileTelephoneNumber)
                            End If
                        End If

                    ElseIf TypeOf objItem Is Outlook.DistListItem Then

                        'If this is a distribution list, add it to the distlists collection too

                        Dim objDistList As Outlook.DistListItem
                        objDistList = objItem
                        Dim LstViewItm As System.Windows.Forms.ListViewItem
                        LstViewItm = Me.lvw.Items.Add("")

                        LstViewItm.Text = objDistList.DLName
                        LstViewItm.ImageKey = "Distribution"

                        LstViewItm.Tag = objDistList.EntryID
                        ' For a distribution list the second column shows the folder name, not a
                        ' number.
                        LstViewItm.SubItems.Add(xentry.Name)

                        'Prevent dups

                        Dim odistListFound As Short = 0
                        Dim relem As Outlook.DistListItem

                        ' colDistList is not cleared per load. Repeated loads accumulate lists,
                        ' and the EntryID check keeps each list only once.
                        For Each relem In colDistList
                            If relem.EntryID = objDistList.EntryID Then
                                odistListFound = 1
                                Exit For
                            End If
                        Next

                        If odistListFound = 0 Then
                            colDistList.Add(objDistList)
                        End If

                    End If
                Next
                ' Only the first matching folder is loaded.
                Exit For
            End If
            xfound = xfound + 1
        Next

    End Sub



    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim fname As String

        ' Only the lines of "AddressLists" have a tag; a store line, or none, loads nothing.
        If ListBox1.SelectedIndex < 0 Or ListBox1.SelectedIndex >= colAdressFoldersTag.Count Then Exit Sub

        ' Each folder has two lines, so line i belongs to folder i \ 2 + 1.
        fname = colAdressFolders(ListBox1.SelectedIndex \ 2 + 1).Name

        ' Collections are 1-based, while SelectedIndex is 0-based.
        Loadfolder(fname, colAdressFoldersTag(ListBox1.SelectedIndex + 1))
    End Sub

    ''' <summary>
    ''' Sorts lvw by the clicked column, ascending; a second click on the same column sorts it
    ''' descending, the next ascending again.
    ''' </summary>
    Private Sub lvw_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles lvw.ColumnClick
        If m_SortingColumn Is lvw.Columns(e.Column) AndAlso m_SortOrder = SortOrder.Ascending Then
            m_SortOrder = SortOrder.Descending
        Else
            m_SortOrder = SortOrder.Ascending
        End If
        m_SortingColumn = lvw.Columns(e.Column)
        lvw.ListViewItemSorter = New OLListViewSort.clsListviewSorter(e.Column, m_SortOrder)
        lvw.Sort()
    End Sub
End Class
