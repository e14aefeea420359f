Imports ElnetoInterfaceEngine
Imports Microsoft.Office.Interop

''' <summary>
''' The engine's calls that the page and Process Now make: each message to a module is printed to
''' standard output, and folders are found in the Outlook stand-in's store.
''' </summary>
Public Class ExampleEngine
    Implements IEngineAPI

    Private ReadOnly m_olApp As Outlook.Application

    Public Sub New(ByVal app As Outlook.Application)
        m_olApp = app
    End Sub

    Public Sub YSSendMessageToModule(ByVal theModule As String, ByVal theMessage As String) Implements IEngineAPI.YSSendMessageToModule
        Console.WriteLine(theModule & ": " & theMessage)
    End Sub

    Public Function YSGetFolder(ByVal entryId As String, ByVal storeId As String) As Outlook.MAPIFolder Implements IEngineAPI.YSGetFolder
        Return m_olApp.GetNamespace("MAPI").GetFolderFromID(entryId, storeId)
    End Function

    Public ReadOnly Property olApp As Outlook.Application Implements IEngineAPI.olApp
        Get
            Return m_olApp
        End Get
    End Property

End Class
