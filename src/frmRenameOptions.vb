' Dialog form where the user picks a date format, a time format, a keyword template for automatic
' file names and an overwrite flag, all kept with the VB SaveSetting/GetSetting store under the
' app title. Load fills both format combo boxes with presets and restores the previous choices. It
' then centers the form and applies captions from LangStrings, so LangStrings has to be assigned
' before the form is shown. The validate button test-formats the current time with the combined
' pattern. The exit button writes every setting back and closes the form, and no other handler
' here saves anything.
Imports ElnetoShared
Imports SaveAsPDF

Friend Class frmRenameOptions
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Backing field for LangStrings, passed unchanged to every caption lookup in
    ''' SetControlsWithLocalStrings.
    ''' </summary>
    Private m_langStrings As Dictionary(Of String, String)
    ''' <summary>
    ''' Setting names under which the date and time parts are stored separately, so Load can restore
    ''' each combo box on its own; the combined pattern is saved under a different name.
    ''' </summary>
    Private Property m_prefDateFormat As String = "DateFormat"
    Private Property m_prefTimeFormat As String = "TimeFormat"
    Private Sub cmdExit_Click(ByVal eventSender As Object, _
        ByVal eventArgs As EventArgs
    ) Handles cmdExit.Click

        ' Date and time patterns are joined by one space, e.g. "MM/dd/yyyy" and "h:mm tt" give
        ' "MM/dd/yyyy h:mm tt"; btnValidateFormat_Click builds the same string, so the validated
        ' pattern is the one that gets saved.
        Dim dateTimeFormat As String = cboDateFormat.Text & " " & cboTimeFormat.Text
        SaveAsPDFShared.GlobalShared.WriteToLog("SaveEmail", "dateformat " & dateTimeFormat)

        SaveSetting(CYSUtil.YSUtil_GetAppTitle, "SaveAsPDF", m_prefDateFormat, cboDateFormat.Text)
        SaveSetting(CYSUtil.YSUtil_GetAppTitle, "SaveAsPDF", m_prefTimeFormat, cboTimeFormat.Text)
        ' CheckState converts to "0" when unchecked and "1" when checked; Load reads it back with
        ' CInt and treats only 0 as unchecked.
        SaveSetting(CYSUtil.YSUtil_GetAppTitle, "SaveAsPDF", "OverwriteWanted", CStr(chkOverwriteWanted.CheckState))
        SaveSetting(CYSUtil.YSUtil_GetAppTitle, "SaveAsPDF", "AutomaticRenameDateTimeFormat", dateTimeFormat)
        SaveSetting(CYSUtil.YSUtil_GetAppTitle, "SaveAsPDF", "AutomaticRenameKeywords", txtTemplateFileName.Text)
        Me.Close()

    End Sub

    Private Sub btnValidateFormat_Click(sender As Object, e As EventArgs) Handles btnValidateFormat.Click
        Dim strFormat As String = cboDateFormat.Text & " " & cboTimeFormat.Text
        Dim strTest As String
        ' Errors from the formatting call are caught through Err rather than a Try block; clearing
        ' Err before keeps an earlier error from faking a failure, and clearing it after keeps
        ' this one from reaching later code.
        On Error Resume Next
        Err.Clear()
        ' .NET custom date formats copy unrecognized characters literally, so most text passes; it
        ' fails mainly on malformed escapes such as an unclosed quote or a trailing backslash.
        strTest = Now.ToString(strFormat)
        If Err.Number <> 0 Then
            MsgBox("This is an invalid format.  Please refer to the help file to learn about the different formats.", MsgBoxStyle.OkOnly, "Invalid Format")
        Else
            MsgBox("This is a valid format.  Current date and time in that format: " & strTest, MsgBoxStyle.OkOnly, "Valid Format")
        End If
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Must be set before Load runs, since SetControlsWithLocalStrings reads the field then; the
    ''' form keeps a reference to the dictionary rather than a copy.
    ''' </summary>
    Public Property LangStrings As Dictionary(Of String, String)
        Get
            Return m_langStrings
        End Get
        Set(value As Dictionary(Of String, String))
            m_langStrings = value
        End Set
    End Property

    Private Sub frmRenameOptions_Load(ByVal eventSender As Object, _
        ByVal eventArgs As EventArgs
        ) Handles MyBase.Load

        CYSUtil.YSUtil_SetTheme(Me)

        ' date format
        cboDateFormat.Items.Add("M/d/yy")
        cboDateFormat.Items.Add("d/M/yy")
        cboDateFormat.Items.Add("MM/dd/yy")
        cboDateFormat.Items.Add("dd/MM/yy")
        cboDateFormat.Items.Add("MMM dd, yyyy")
        cboDateFormat.Items.Add("dd MMM, yyyy")
        cboDateFormat.Items.Add("ddd, MMM dd, yyyy")
        cboDateFormat.Items.Add("ddd, dd MMM, yyyy")
        cboDateFormat.Items.Add("yyyyMMdd")
        cboDateFormat.Items.Add("M/d/yyyy")
        cboDateFormat.Items.Add("d/M/yyyy")
        cboDateFormat.Items.Add("MM/dd/yyyy")
        cboDateFormat.Items.Add("dd/MM/yyyy")
        ' The previously saved date pattern, or "MM/dd/yyyy" on first run, becomes the current
        ' text after the presets are added.
        cboDateFormat.Text = GetSetting(CYSUtil.YSUtil_GetAppTitle, "SaveAsPDF", m_prefDateFormat, "MM/dd/yyyy")

        ' time format
        cboTimeFormat.Items.Add("h:mm:ss tt")
        cboTimeFormat.Items.Add("hh:mm:ss tt")
        cboTimeFormat.Items.Add("h:mm tt")
        cboTimeFormat.Items.Add("hh:mm tt")
        cboTimeFormat.Items.Add("H:mm:ss")
        cboTimeFormat.Items.Add("HH:mm:ss")
        cboTimeFormat.Items.Add("H:mm")
        cboTimeFormat.Items.Add("HH:mm")
        ' Same restore for the time part, defaulting to "h:mm tt".
        cboTimeFormat.Text = GetSetting(CYSUtil.YSUtil_GetAppTitle, "SaveAsPDF", m_prefTimeFormat, "h:mm tt")

        ' With no saved template, the default combines the subject and received-date keywords
        ' separated by " - ".
        txtTemplateFileName.Text = GetSetting(CYSUtil.YSUtil_GetAppTitle, "SaveAsPDF", "AutomaticRenameKeywords", "<subject> - <received date>")
        ' Defaults to "1", so overwriting starts enabled; the stored text is expected to be
        ' numeric, as cmdExit_Click writes it.
        Dim overwriteWanted As Integer = CInt(GetSetting(CYSUtil.YSUtil_GetAppTitle, "SaveAsPDF", "OverwriteWanted", "1"))
        ' Any non-zero value, including 2 from an indeterminate state, ends up checked.
        If overwriteWanted = 0 Then
            chkOverwriteWanted.CheckState = CheckState.Unchecked
        Else
            chkOverwriteWanted.Checked = True
        End If
        CYSUtil.YSUtil_CenterForm(Me)

        ' Runs after the settings are restored; it changes only captions and the example boxes,
        ' not the restored values.
        SetControlsWithLocalStrings()
    End Sub

    ''' <summary>
    ''' Each caption comes from YSUtil_GetHelpForControl with the language dictionary and a fixed
    ''' numeric key. The example text boxes are filled the same way, so the sample templates and
    ''' resulting names follow the chosen language too.
    ''' </summary>
    Private Sub SetControlsWithLocalStrings()
        Me.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 151)
        Me.cmdExit.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 152)
        Me.FrameRenameOptions.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 153)
        Me.lblInstructions.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 154)
        Me.lblTemplateFilename.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 155)
        Me.FrameKeywords.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 156)
        Me.lblKeywordAttachmentName.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 157)
        Me.lblKeywordSubject.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 159)
        Me.lblKeywordSenderName.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 160)
        Me.lblKeywordSenderAddress.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 161)
        Me.lblKeywordTo.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 183)
        Me.lblKeywordReceivedDate.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 162)
        Me.FrameExamples.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 163)
        Me.lblExamples.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 164)
        Me.lblExample1.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 165)
        Me.lblExample1TemplateFileName.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 166)
        Me.txtExample1TemplateFilename.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 167)
        Me.lblExample1ResultingFileName.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 168)
        Me.txtExample1ResultingFileName.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 169)
        Me.lblExample2.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 170)
        Me.lblExample2TemplateFileName.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 171)
        Me.txtExample2TemplateFileName.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 172)
        Me.lblExample2ResultingFileName.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 173)
        Me.txtExample2ResultingFileName.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 174)
        Me.chkOverwriteWanted.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 279)

        Me.btnValidateFormat.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 281)
        Me.lblDateFormat.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 287)
        Me.lblTimeFormat.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 288)
        Me.grpDateTimeFormat.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 289)
    End Sub

    Private Sub lblKeywordReceivedDate_Click(ByVal eventSender As Object, _
        ByVal eventArgs As EventArgs
        ) Handles lblKeywordReceivedDate.Click


    End Sub

    Private Sub lblKeywordSenderName_Click(ByVal eventSender As Object, _
        ByVal eventArgs As EventArgs
        ) Handles lblKeywordSenderName.Click


    End Sub

    Private Sub lblKeywordSubject_Click(ByVal eventSender As Object, _
        ByVal eventArgs As EventArgs
        ) Handles lblKeywordSubject.Click


    End Sub

    Private Sub lblKeywordAttachmentName_Click(ByVal eventSender As Object, _
        ByVal eventArgs As EventArgs
        ) Handles lblKeywordAttachmentName.Click


    End Sub

    Private Sub FrameKeywords_Enter(ByVal eventSender As Object, _
        ByVal eventArgs As EventArgs
        ) Handles FrameKeywords.Enter


    End Sub

    Private Sub lblTemplateFilename_Click(ByVal eventSender As Object, _
        ByVal eventArgs As EventArgs
        ) Handles lblTemplateFilename.Click


    End Sub

    Private Sub lblInstructions_Click(ByVal eventSender As Object, _
        ByVal eventArgs As EventArgs
        ) Handles lblInstructions.Click


    End Sub

    Private Sub FrameRenameOptions_Enter(ByVal eventSender As Object, _
        ByVal eventArgs As EventArgs
        ) Handles FrameRenameOptions.Enter


    End Sub
End Class
