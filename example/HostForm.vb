Imports ElnetoInterfaceEngine
Imports ElnetoShared.CYSUtil
Imports HookLibrary
Imports Microsoft.Office.Interop

''' <summary>
''' Does the host engine's part for the settings page: creates the page by its ProgId, shows it,
''' then hands itself to SetHost. The page calls back OutlookApplication, Engine, SetHotHelp,
''' OnStatusChange and ChooseHotkey; Apply, OK and Cancel are the host's buttons.
''' </summary>
Public Class HostForm
    Inherits Form

    Private ReadOnly m_olApp As New Outlook.Application()
    Private ReadOnly m_engine As New ExampleEngine(m_olApp)
    Private ReadOnly m_page As IModulePropAPI
    Private ReadOnly m_hotHelp As New Label With {.Dock = DockStyle.Bottom, .Height = 48, .Name = "lblHotHelp"}
    Private ReadOnly m_apply As New Button With {.Text = "&Apply", .Enabled = False, .Name = "cmdApply"}

    Public Sub New()
        Text = "Settings"
        ClientSize = New Size(520, 490)
        m_page = CType(CreateObject("UC1_NET.UC1"), IModulePropAPI)
        CType(m_page, Control).Dock = DockStyle.Fill

        Dim ok As New Button With {.Text = "OK", .Name = "cmdOK"}
        Dim cancel As New Button With {.Text = "Cancel", .Name = "cmdCancel"}
        AddHandler ok.Click, Sub()
                                 m_page.Apply()
                                 Close()
                             End Sub
        AddHandler cancel.Click, Sub() Close()
        AddHandler m_apply.Click, Sub()
                                      m_page.Apply()
                                      OnStatusChange()
                                  End Sub
        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 34, .FlowDirection = FlowDirection.RightToLeft}
        buttons.Controls.AddRange({m_apply, cancel, ok})

        Controls.Add(CType(m_page, Control))
        Controls.Add(m_hotHelp)
        Controls.Add(buttons)
    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        m_page.SetHost(Me)
        OnStatusChange()
    End Sub

    Public ReadOnly Property Page As IModulePropAPI
        Get
            Return m_page
        End Get
    End Property

    Public ReadOnly Property OutlookApplication As Outlook.Application
        Get
            Return m_olApp
        End Get
    End Property

    Public ReadOnly Property Engine As IEngineAPI
        Get
            Return m_engine
        End Get
    End Property

    ''' <summary>Shows the page's help for the control under the pointer, and its error under it.</summary>
    Public Sub SetHotHelp(ByVal help As String, ByVal errorText As String)
        m_hotHelp.Text = help & If(errorText = "", "", vbCrLf & errorText)
    End Sub

    Public Sub OnStatusChange()
        m_apply.Enabled = m_page.Dirty
    End Sub

    ''' <summary>Asks for the hotkey's text ("Ctrl+Shift+F7"); an empty answer cancels.</summary>
    Public Function ChooseHotkey(ByVal moduleName As String, ByRef hotkey As KeyStroke) As MsgBoxResult
        Dim answer As String = InputBox("Hotkey for " & moduleName & ":", "Choose Hotkey", YSUtil_GetHotkeyDisplayText(hotkey))
        If answer = "" Then Return MsgBoxResult.Cancel
        hotkey = YSUtil_ConvertToHotkey(answer)
        Return MsgBoxResult.Ok
    End Function

End Class
