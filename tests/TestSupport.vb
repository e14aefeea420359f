Imports System.Reflection
Imports ElnetoShared.CYSUtil
Imports ExampleHost

''' <summary>
''' A fresh world for each test: no stored settings, a mail store of the test's own (OUTLOOK_STORE)
''' with existing PDF and attachment folders stored, and the example host opening the page.
''' </summary>
Public MustInherit Class PageTest
    Implements IDisposable

    Protected ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "saveaspdf-" & Guid.NewGuid().ToString("N"))
    Protected ReadOnly Store As String = Path.Combine(Root, "Mailbox")
    Protected ReadOnly PdfFolder As String = Path.Combine(Root, "pdf")
    Protected ReadOnly Answers As New DialogAnswers()
    Private ReadOnly m_hosts As New List(Of HostForm)
    Private ReadOnly m_console As New StringWriter()
    Private ReadOnly m_stdout As TextWriter = Console.Out

    Protected Sub New()
        Try
            DeleteSetting(YSUtil_GetAppTitle())
        Catch ex As ArgumentException
        End Try
        For Each folder As String In {"Inbox", "Outbox", "Drafts", "Sent Items", "Deleted Items", "Failed"}
            Directory.CreateDirectory(Path.Combine(Store, folder))
        Next
        File.WriteAllLines(Path.Combine(Store, "categories.txt"), {"Business", "Saved", "Not saved"})
        Directory.CreateDirectory(PdfFolder)
        Environment.SetEnvironmentVariable("OUTLOOK_STORE", Store)
        Setting("SavePath") = PdfFolder & "/"
        Setting("AttachmentsSavePath") = PdfFolder & "/"
        Console.SetOut(m_console)
    End Sub

    Protected Property Setting(ByVal key As String) As String
        Get
            Return GetSetting(YSUtil_GetAppTitle(), "SaveAsPDF", key, "")
        End Get
        Set(ByVal value As String)
            SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", key, value)
        End Set
    End Property

    ''' <summary>What the example engine printed: one line for each message sent to a module.</summary>
    Protected ReadOnly Property EngineMessages As String()
        Get
            Return m_console.ToString().Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries)
        End Get
    End Property

    Protected Function WriteMail(ByVal folder As String, ByVal fileName As String, ByVal subject As String, ByVal from As String, ByVal body As String, Optional ByVal received As String = "2026-12-01 09:30", Optional ByVal attachments As String = "") As String
        Dim file As String = Path.Combine(Store, folder, fileName)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.WriteAllText(file, "Subject: " & subject & vbLf & "From: " & from & vbLf & "To: me@example.com" & vbLf & "Date: " & received & vbLf &
                             If(attachments = "", "", "Attachments: " & attachments & vbLf) & vbLf & body & vbLf)
        Return file
    End Function

    ''' <summary>Opens the example host, which shows the page and then hands it the host.</summary>
    Protected Function OpenHost() As HostForm
        Dim host As New HostForm()
        m_hosts.Add(host)
        host.Show()
        Dim deadline As Date = Now.AddSeconds(10)
        Do Until Find(Of ComboBox)(host, "cboDOSCommands").Items.Count > 0 OrElse Now > deadline
            Application.DoEvents()
        Loop
        Return host
    End Function

    Protected Shared Function Page(ByVal host As HostForm) As UserControl
        Return CType(host.Page, UserControl)
    End Function

    Protected Shared Function Find(Of T As Control)(ByVal root As Control, ByVal name As String) As T
        Return CType(root.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>Clicks the button, on its tab brought to the front first as a user does.</summary>
    Protected Shared Sub Click(ByVal root As Control, ByVal name As String)
        Dim button As Button = Find(Of Button)(root, name)
        Dim parent As Control = button.Parent
        Do Until parent Is Nothing
            If TypeOf parent Is TabPage Then CType(parent.Parent, TabControl).SelectedTab = CType(parent, TabPage)
            parent = parent.Parent
        Loop
        button.PerformClick()
    End Sub

    ''' <summary>Checks or clears the box as a click on it does (through its CheckState).</summary>
    Protected Shared Sub Check(ByVal root As Control, ByVal name As String, Optional ByVal checked As Boolean = True)
        Find(Of CheckBox)(root, name).CheckState = If(checked, CheckState.Checked, CheckState.Unchecked)
    End Sub

    ''' <summary>Raises MouseMove on the control, as the pointer moving over it does.</summary>
    Protected Shared Sub MovePointerOver(ByVal root As Control, ByVal name As String)
        Dim target As Control = root.Controls.Find(name, True).Single()
        GetType(Control).GetMethod("OnMouseMove", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(target, {New MouseEventArgs(MouseButtons.None, 0, 2, 2, 0)})
    End Sub

    ''' <summary>Selects the folders (paths inside the store) in the folder picker and presses OK.</summary>
    Protected Shared Sub PickFolders(ByVal picker As Form, ByVal ParamArray folders As String())
        Dim list As ListBox = DialogAnswers.AllControls(picker).OfType(Of ListBox)().Single()
        list.ClearSelected()
        For i As Integer = 0 To list.Items.Count - 1
            Dim shown As String = CStr(list.Items(i))
            If folders.Any(Function(f) shown.EndsWith("\" & f)) Then list.SetSelected(i, True)
        Next
        DialogAnswers.Press(picker, "OK")
    End Sub

    Protected Shared Function HotHelp(ByVal host As HostForm) As String
        Return Find(Of Label)(host, "lblHotHelp").Text
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Console.SetOut(m_stdout)
        Answers.Dispose()
        For Each host As HostForm In m_hosts
            host.Close()
        Next
        Directory.Delete(Root, True)
    End Sub

End Class

''' <summary>
''' Answers, in order, the modal dialogs that a test's clicks open, as a user would: each step waits
''' for a visible modal form that it fits and then acts on it. The text of every message box answered
''' is kept in Messages; a modal form that no step expects is closed after a few seconds and kept in
''' Unexpected, so that a test never hangs on it.
''' </summary>
Public Class DialogAnswers
    Implements IDisposable

    Private ReadOnly m_timer As New Timer With {.Interval = 100}
    Private ReadOnly m_steps As New Queue(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Private m_waitingSince As Date = Date.MaxValue
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Unexpected As New List(Of String)

    Public Sub New()
        AddHandler m_timer.Tick, AddressOf Tick
        m_timer.Start()
    End Sub

    Public Function Expect(ByVal fits As Func(Of Form, Boolean), ByVal act As Action(Of Form)) As DialogAnswers
        m_steps.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(fits, act))
        Return Me
    End Function

    ''' <summary>The next dialog is a message box: its text is kept and the button pressed.</summary>
    Public Function MessageBox(ByVal button As String) As DialogAnswers
        Return Expect(Function(f) MessageText(f) IsNot Nothing,
                      Sub(f)
                          Messages.Add(MessageText(f))
                          Press(f, button)
                      End Sub)
    End Function

    ''' <summary>The next dialog is a form of the type name, or with the text as caption or label: act on it.</summary>
    Public Function Dialog(ByVal shown As String, ByVal act As Action(Of Form)) As DialogAnswers
        Return Expect(Function(f) f.GetType().Name = shown OrElse f.Text = shown OrElse AllControls(f).OfType(Of Label)().Any(Function(l) l.Text = shown), act)
    End Function

    Public ReadOnly Property AllAnswered As Boolean
        Get
            Return m_steps.Count = 0
        End Get
    End Property

    Public Shared Sub Press(ByVal form As Form, ByVal button As String)
        Dim found As Button = AllControls(form).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = button)
        found.PerformClick()
    End Sub

    Public Shared Function AllControls(ByVal root As Control) As IEnumerable(Of Control)
        Return root.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    Private Shared Function MessageText(ByVal form As Form) As String
        Dim field As FieldInfo = form.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(field Is Nothing, Nothing, CStr(field.GetValue(form)))
    End Function

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        Dim open As Form() = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible AndAlso f.Modal).ToArray()
        If open.Length = 0 Then
            m_waitingSince = Date.MaxValue
            Return
        End If
        Dim current As Form = open.Last()
        If m_steps.Count > 0 AndAlso m_steps.Peek().Key(current) Then
            Dim stepToTake As KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)) = m_steps.Dequeue()
            m_waitingSince = Date.MaxValue
            ' Run outside the tick, so that the dialogs the step opens are answered too.
            current.BeginInvoke(New Action(Sub()
                                               Try
                                                   stepToTake.Value.Invoke(current)
                                               Catch ex As Exception
                                                   Unexpected.Add("The step on " & current.Text & " failed: " & ex.ToString())
                                                   current.Close()
                                               End Try
                                           End Sub))
        ElseIf m_waitingSince = Date.MaxValue Then
            m_waitingSince = Now
        ElseIf Now > m_waitingSince.AddSeconds(5) Then
            Unexpected.Add(If(MessageText(current), current.Text))
            m_waitingSince = Date.MaxValue
            current.Close()
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_timer.Dispose()
    End Sub

End Class
