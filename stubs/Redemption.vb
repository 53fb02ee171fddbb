' Stand-in for Redemption's RDOSession, which can't be had here: it logs on to the mail profile
' that the Outlook stand-in reads (Outlook.vb) and gives that profile's stores.

Namespace Redemption

    <ProgId("Redemption.RDOSession")>
    Public Class RDOSession
        Public ReadOnly Property Stores As New List(Of RDOStore)

        Public Sub Logon()
            For Each store As XElement In Profile.Load().Elements("Store")
                Stores.Add(New RDOStore With {.Name = store.@Name, .PstPath = store.@PstPath})
            Next
        End Sub

        Public Sub Logoff()
            Stores.Clear()
        End Sub
    End Class

    Public Class RDOStore
        Public Property Name As String
        Public Property PstPath As String
    End Class

End Namespace
