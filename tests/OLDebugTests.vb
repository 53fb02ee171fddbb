Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' Drives the OLDebug window against a two-store mail profile that the stubs read from XML. Each
''' form test calls OpenDebug, then clicks buttons or picks list entries and compares the list box,
''' the list view rows or colDistList. Rows flattens list view items to "text|first subitem" so
''' whole tables compare as arrays. The sorter test builds its rows directly and needs no form.
''' </summary>
Public Class OLDebugTests

    ''' <summary>
    ''' Schema name that the folders' Property elements are keyed by; the stub's GetProperty matches
    ''' it exactly, so it throws for the Inbox, which has none.
    ''' </summary>
    Private Const ContainerClass As String = "http://schemas.microsoft.com/mapi/proptag/0x3613001F"

    ''' <summary>
    ''' Two stores, each with a folder "Contacts"; the first also has "Club" below its Contacts
    ''' and an "Inbox" without the container class property.
    ''' </summary>
    Private ReadOnly m_Profile As XElement =
        <Profile>
            <Store Name="Main" PstPath="C:\Mail\main.pst">
                <Folder Name="Contacts" DefaultItemType="2">
                    <Property Name=<%= ContainerClass %> Value="IPF.Contact"/>
                    <Contact FileAs="Miller, Tom" Mobile="0171 111"/>
                    <Contact FileAs="Cole, Sam"/>
                    <DistList Name="Family"/>
                    <Folder Name="Club" DefaultItemType="2">
                        <Property Name=<%= ContainerClass %> Value="IPF.Contact"/>
                    </Folder>
                </Folder>
                <Folder Name="Inbox" DefaultItemType="0"/>
            </Store>
            <Store Name="Archive" PstPath="D:\Archive\archive.pst">
                <Folder Name="Contacts" DefaultItemType="2">
                    <Property Name=<%= ContainerClass %> Value="IPF.Contact"/>
                    <Contact FileAs="Old, Pat" Mobile="0152 222"/>
                    <DistList Name="Former colleagues"/>
                </Folder>
            </Store>
        </Profile>

    ''' <summary>Connects to the profile as Sub Main does, on no earlier listing, and opens the Debug window.</summary>
    Private Function OpenDebug() As OLDebug
        ' All tests share the module state, so the tag collection starts empty here instead of
        ' keeping an earlier test's listing.
        colAdressFoldersTag = New Collection
        Dim path As String = IO.Path.GetTempFileName()
        m_Profile.Save(path)
        ' Must come before GetNamespace, because Profile.Load reads the file path from this
        ' variable at that moment.
        Environment.SetEnvironmentVariable("OUTLOOK_PROFILE", path)
        olNS = New Outlook.Application().GetNamespace("MAPI")
        Dim form As New OLDebug
        form.Show()
        Return form
    End Function

    Private Shared Function Rows(ByVal lvw As ListView) As String()
        Return lvw.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(1).Text).ToArray()
    End Function

    <Fact>
    Sub AddressListsListsEveryFolderBelowTheTopFolders()
        Dim form = OpenDebug()
        form.Button2.PerformClick()
        Dim main = olNS.Folders.Item(1).Folders, archive = olNS.Folders.Item(2).Folders
        Dim contacts = main.Item(1), club = contacts.Folders.Item(1), inbox = main.Item(2)
        ' EntryIDs are read back because the stub numbers them in load order. Folders come depth
        ' first, with Club right after its parent Contacts, and each gives a key (name, item type,
        ' container class or UNKNOWN, parent name, EntryID) and then a label.
        Assert.Equal({
            "Contacts-2-IPF.Contact-Main_" & contacts.EntryID, "Contacts (Main)",
            "Club-2-IPF.Contact-Contacts_" & club.EntryID, "Club (Contacts)",
            "Inbox-0-UNKNOWN-Main_" & inbox.EntryID, "Inbox (Main)",
            "Contacts-2-IPF.Contact-Archive_" & archive.Item(1).EntryID, "Contacts (Archive)"},
            form.ListBox1.Items.Cast(Of String).ToArray())
        form.Close()
    End Sub

    <Fact>
    Sub ChoosingAFolderLoadsItsOwnContactsAndListsOnce()
        Dim form = OpenDebug()
        form.Button1.PerformClick()
        form.Button2.PerformClick()
        ' The second click must replace the listing, not append to it, so index 1 is still the
        ' label of Main's Contacts.
        form.Button2.PerformClick()
        form.ListBox1.SelectedIndex = 1
        ' Cole, Sam, whose mobile the stub gives as empty, is not expected; the list's row has the
        ' folder name as its second cell.
        Assert.Equal({"Miller, Tom|0171 111", "Family|Contacts"}, Rows(form.lvw))
        form.ListBox1.SelectedIndex = form.ListBox1.Items.Count - 1
        Assert.Equal({"Old, Pat|0152 222", "Former colleagues|Contacts"}, Rows(form.lvw))
        form.ListBox1.SelectedIndex = 0
        ' Each list appears once, although its folder was listed twice.
        Assert.Equal({"Family", "Former colleagues"}, colDistList.Cast(Of Outlook.DistListItem).Select(Function(d) d.DLName).ToArray())
        form.Close()
    End Sub

    <Fact>
    Sub RDOStoresListsEachStoreWithItsPstPath()
        Dim form = OpenDebug()
        form.Button1.PerformClick()
        Assert.Equal({"Main - C:\Mail\main.pst", "Archive - D:\Archive\archive.pst"}, form.ListBox1.Items.Cast(Of String).ToArray())
        form.ListBox1.SelectedIndex = 0
        Assert.Empty(form.lvw.Items)
        form.Close()
    End Sub

    <Fact>
    Sub ColumnClickSortsAndASecondClickReverses()
        Dim form = OpenDebug()
        For Each mobile In {"10", "9", "100"}
            form.lvw.Items.Add("x").SubItems.Add(mobile)
        Next
        ' OnColumnClick is protected, so reflection raises the ColumnClick event as a real click
        ' would.
        Dim click = GetType(ListView).GetMethod("OnColumnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        click.Invoke(form.lvw, {New ColumnClickEventArgs(1)})
        ' This is numeric order: as text, "10" and "100" would come before "9".
        Assert.Equal({"x|9", "x|10", "x|100"}, Rows(form.lvw))
        click.Invoke(form.lvw, {New ColumnClickEventArgs(1)})
        Assert.Equal({"x|100", "x|10", "x|9"}, Rows(form.lvw))
        form.Close()
    End Sub

    <Fact>
    Sub SorterComparesDatesAsDatesMixedCellsAsTextAndMissingCellsAsEmpty()
        Dim sorter As New OLListViewSort.clsListviewSorter(1, SortOrder.Ascending)
        Dim row = Function(cell As String) If(cell Is Nothing, New ListViewItem("x"), New ListViewItem({"x", cell}))
        ' As text, "2020-0" sorts before "2020-1"; as dates, February follows January, so the
        ' result is positive.
        Assert.True(sorter.Compare(row("2020-02-01"), row("2020-1-15")) > 0)
        Assert.True(sorter.Compare(row("10"), row("abc")) < 0)
        ' The one-cell row has no subitem 1 and counts as empty, which sorts before "a".
        Assert.True(sorter.Compare(row(Nothing), row("a")) < 0)
    End Sub

End Class
