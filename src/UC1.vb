Imports System.Runtime.InteropServices
Imports HookLibrary
Imports Microsoft.Office.Interop
Imports C1.Win.C1Command
Imports ElnetoInterfaceEngine
Imports System.ComponentModel
Imports ElnetoShared
Imports SaveAsPDF.SaveAsPDF

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.Runtime.InteropServices.ProgId("UC1_NET.UC1")> _
Partial Public Class UC1
    Inherits System.Windows.Forms.UserControl
    Implements ElnetoInterfaceEngine.IModulePropAPI

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods in this partial class handle these controls' events through Handles
    ''' clauses, and Friend keeps the controls visible only within this assembly.
    ''' </summary>
    Friend WithEvents Label2 As C1.Win.C1SuperTooltip.C1SuperLabel
    Friend WithEvents txtPrintAttachmentsFilter As C1.Win.C1Input.C1TextBox
    Friend WithEvents chkSaveAttachmentsWanted As System.Windows.Forms.CheckBox
    Friend WithEvents C1Label1 As C1.Win.C1Input.C1Label
    Friend WithEvents txtSaveFolder As C1.Win.C1Input.C1TextBox
    Friend WithEvents cmdSaveFolder As C1.Win.C1Input.C1Button
    Friend WithEvents C1Label2 As C1.Win.C1Input.C1Label
    Friend WithEvents txtAttachmentsSaveFolder As C1.Win.C1Input.C1TextBox
    Friend WithEvents cmdAttachmentsSaveFolder As C1.Win.C1Input.C1Button
    Friend WithEvents C1SuperLabel6 As C1.Win.C1SuperTooltip.C1SuperLabel

    ''' <summary>
    ''' Typed as Object, so the host's members are reached only through late binding or a cast.
    ''' </summary>
    Private m_host As Object
    Private m_isDirty As Boolean
    Private m_initializing As Boolean
    Private m_manualSetting As Boolean
    Private m_lastHotHelp As String
    Private m_errorState As String
    ''' <summary>
    ''' Both dictionaries map string keys to strings; reading a missing key through the indexer
    ''' throws KeyNotFoundException, which TryGetValue avoids.
    ''' </summary>
    Private m_helpTexts As Dictionary(Of String, String)
    Private m_langStrings As Dictionary(Of String, String)
    Private m_hotkeyKeystroke As HookLibrary.KeyStroke
    Private m_needToWarn As Boolean
    ''' <summary>
    ''' With the default comparer these string keys are matched case-sensitively, and adding a key
    ''' that is already present throws ArgumentException.
    ''' </summary>
    Private m_synchronizeFolderList As Dictionary(Of String, ElnetoShared.CFolder)
    Private m_exceptionMoveFolderEntryId As String
    Private m_exceptionMoveFolderStoreId As String
    Private m_CheckFolderList As Boolean

    ''' <summary>
    ''' Returns the handle of the active window attached to the calling thread's message queue, or
    ''' zero when there is none.
    ''' </summary>
    Private Declare Function GetActiveWindow Lib "user32" () As Integer
End Class
