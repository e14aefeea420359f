' Stand-in for ElnetoInterfaceEngine, the API of the host engine that loads the settings page:
' the interface the page implements and the engine calls that the page and its dialogs make.
Imports Microsoft.Office.Interop

Namespace ElnetoInterfaceEngine

    Public Interface IModulePropAPI
        Sub SetHost(ByRef theHost As Object)
        ReadOnly Property Dirty() As Boolean
        WriteOnly Property Enabled() As Boolean
        Sub Apply()
        Sub LoadValues()
        Function SendPropMessage(ByRef theMessage As String, ByRef theData As String) As String
    End Interface

    Public Interface IEngineAPI
        Sub YSSendMessageToModule(ByVal theModule As String, ByVal theMessage As String)
        Function YSGetFolder(ByVal entryId As String, ByVal storeId As String) As Outlook.MAPIFolder
        ReadOnly Property olApp() As Outlook.Application
    End Interface

End Namespace
