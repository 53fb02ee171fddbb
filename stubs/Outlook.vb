' Stand-in for Outlook, a host program that can't be had here: the few members of its object
' model that the add-in calls, over a mail profile read from the XML file that the environment
' variable OUTLOOK_PROFILE names (see README.md).

Friend Module Profile
    ''' <summary>The profile's root element, whose Store elements are the stores.</summary>
    Function Load() As XElement
        Return XDocument.Load(Environment.GetEnvironmentVariable("OUTLOOK_PROFILE")).Root
    End Function
End Module

Namespace Microsoft.Office.Interop.Outlook

    Public Class Application
        Public Function GetNamespace(ByVal Type As String) As [NameSpace]
            Return New [NameSpace](Profile.Load())
        End Function
    End Class

    Public Class [NameSpace]
        ''' <summary>One top folder per store.</summary>
        Public ReadOnly Property Folders As New Folders
        Private m_LastEntryID As Integer

        Friend Sub New(ByVal profile As XElement)
            For Each store As XElement In profile.Elements("Store")
                Folders.List.Add(New MAPIFolder(Me, store, Me))
            Next
        End Sub

        ''' <summary>An EntryID that no other folder or item of this profile has.</summary>
        Friend Function NewEntryID() As String
            m_LastEntryID += 1
            Return m_LastEntryID.ToString("X8")
        End Function
    End Class

    Public Class Folders
        Friend ReadOnly List As New List(Of MAPIFolder)
        Private m_Next As Integer

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        ''' <summary>The folder at Index, counted from 1.</summary>
        Public Function Item(ByVal Index As Integer) As MAPIFolder
            Return List(Index - 1)
        End Function

        Public Function GetFirst() As MAPIFolder
            m_Next = 0
            Return GetNext()
        End Function

        ''' <summary>The folder after the one last given, or Nothing after the last.</summary>
        Public Function GetNext() As MAPIFolder
            If m_Next = List.Count Then Return Nothing
            m_Next += 1
            Return List(m_Next - 1)
        End Function
    End Class

    Public Class MAPIFolder
        Public ReadOnly Property Name As String
        Public ReadOnly Property EntryID As String
        Public ReadOnly Property DefaultItemType As Integer
        ''' <summary>The folder above, or the NameSpace for a store's top folder.</summary>
        Public ReadOnly Property Parent As Object
        Public ReadOnly Property Folders As New Folders
        ''' <summary>The folder's contacts and distribution lists, in file order.</summary>
        Public ReadOnly Property Items As New List(Of Object)
        Public ReadOnly Property PropertyAccessor As PropertyAccessor

        Friend Sub New(ByVal session As [NameSpace], ByVal folder As XElement, ByVal parent As Object)
            Name = folder.@Name
            EntryID = session.NewEntryID()
            DefaultItemType = Val(folder.@DefaultItemType)
            Me.Parent = parent
            PropertyAccessor = New PropertyAccessor(folder)
            For Each child As XElement In folder.Elements
                Select Case child.Name.LocalName
                    Case "Folder"
                        Folders.List.Add(New MAPIFolder(session, child, Me))
                    Case "Contact"
                        Items.Add(New ContactItem With {.FileAs = child.@FileAs, .MobileTelephoneNumber = If(child.@Mobile, ""), .EntryID = session.NewEntryID()})
                    Case "DistList"
                        Items.Add(New DistListItem With {.DLName = child.@Name, .EntryID = session.NewEntryID()})
                End Select
            Next
        End Sub
    End Class

    Public Class PropertyAccessor
        Private ReadOnly m_Folder As XElement

        Friend Sub New(ByVal folder As XElement)
            m_Folder = folder
        End Sub

        ''' <summary>The folder's property of that schema name; an error where it has none.</summary>
        Public Function GetProperty(ByVal SchemaName As String) As Object
            For Each prop As XElement In m_Folder.Elements("Property")
                If prop.@Name = SchemaName Then Return prop.@Value
            Next
            Throw New COMException("The property """ & SchemaName & """ is unknown or cannot be found.")
        End Function
    End Class

    Public Class ContactItem
        Public Property FileAs As String
        Public Property MobileTelephoneNumber As String
        Public Property EntryID As String
    End Class

    Public Class DistListItem
        Public Property DLName As String
        Public Property EntryID As String
    End Class

End Namespace
