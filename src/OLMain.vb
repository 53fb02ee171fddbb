Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' The add-in's shared state, and the program's start: it connects to Outlook, shows the
''' evaluation dialog, then runs the Debug window.
''' </summary>
Module OLMain
    Public olNS As Outlook.NameSpace
    Public colAdressFolders As Collection
    Public colAdressFoldersTag As New Collection
    Public colDistList As Collection
    Public AllowEvaluation As Boolean

    Sub Main()
        olNS = New Outlook.Application().GetNamespace("MAPI")
        Dim eval As New OLEval
        eval.ShowDialog()
        Application.Run(New OLDebug)
    End Sub
End Module
