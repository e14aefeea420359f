' The save manager that Process Now drives: the page's filter rules, one PDF for each mail (written
' with PdfSharpCore), the post-processing and categories after it, and the folder moves and checks.
Imports System.IO
Imports System.Text.RegularExpressions
Imports ElnetoShared
Imports ElnetoShared.CYSUtil
Imports Microsoft.Office.Interop
Imports PdfSharpCore.Drawing
Imports PdfSharpCore.Pdf

Namespace Global.SaveAsPDF.SaveAsPDFShared

    Public Class CSaveManager

        Private Const Section As String = "SaveAsPDF"
        Private Const Margin As Double = 50

        Private m_olApp As Outlook.Application

        ''' <summary>Raised with the full path of each PDF as it is written.</summary>
        Public Event Progress(ByVal workingOnFilename As String)

        Public WriteOnly Property OutlookApplication() As Outlook.Application
            Set(ByVal value As Outlook.Application)
                m_olApp = value
            End Set
        End Property

        ''' <summary>
        ''' True when the mail matches every rule enabled on the page: subject, body, and sender (its
        ''' name or its address). A rule matches when its text is in the field, ignoring case, with *
        ''' and ? as wildcards; a text in double quotes must match the whole field.
        ''' </summary>
        Public Function FilterCheck(ByVal mail As Outlook.MailItem) As Boolean
            Return RuleMatches("FilterSubjectLine", mail.Subject) AndAlso
                RuleMatches("FilterBody", mail.Body) AndAlso
                RuleMatches("FilterEmailFrom", mail.SenderName, mail.SenderEmailAddress)
        End Function

        Private Function RuleMatches(ByVal rule As String, ByVal ParamArray fields As String()) As Boolean
            If Not CBool(GetSetting(YSUtil_GetAppTitle(), Section, rule & "Enabled", "0")) Then Return True
            Dim text As String = GetSetting(YSUtil_GetAppTitle(), Section, rule, "")
            Dim exact As Boolean = text.Length > 1 AndAlso text.StartsWith("""") AndAlso text.EndsWith("""")
            Dim pattern As String = Regex.Escape(If(exact, text.Substring(1, text.Length - 2), text)).Replace("\*", ".*").Replace("\?", ".")
            If exact Then pattern = "^" & pattern & "$"
            Return fields.Any(Function(field) Regex.IsMatch(If(field, ""), pattern, RegexOptions.IgnoreCase Or RegexOptions.Singleline))
        End Function

        ''' <summary>
        ''' Writes one PDF of the mail and returns its full path, or "" when it could not be saved.
        ''' A saved mail gets the "Successfully" category and is post-processed (PostProcess: 0 mark
        ''' read, 1 keep unread, 2 delete); a mail that could not be saved gets the "Unsuccessfully"
        ''' category.
        ''' </summary>
        Public Function SaveEmailAsPDF(ByVal mail As Outlook.MailItem) As String
            Dim fileName As String = ""
            Try
                fileName = TargetFile(mail)
                RaiseEvent Progress(fileName)
                WritePdf(mail, fileName)
            Catch ex As Exception
                WriteToLog("SaveEmail", "Could not save '" & mail.Subject & "' as " & fileName & ": " & ex.Message)
                AddCategory(mail, GetSetting(YSUtil_GetAppTitle(), Section, "PrintFailureCategory", ""))
                Return ""
            End Try

            WriteToLog("SaveEmail", "Saved '" & mail.Subject & "' as " & fileName)
            AddCategory(mail, GetSetting(YSUtil_GetAppTitle(), Section, "PrintSuccessCategory", ""))
            Select Case GetSetting(YSUtil_GetAppTitle(), Section, "PostProcess", "1")
                Case "0"
                    mail.UnRead = False
                    mail.Save()
                Case "2"
                    mail.Delete()
            End Select
            Return fileName
        End Function

        Private Sub AddCategory(ByVal mail As Outlook.MailItem, ByVal category As String)
            If category = "" OrElse mail.Categories.Split(";"c).Any(Function(c) c.Trim() = category) Then Exit Sub
            mail.Categories = If(mail.Categories = "", category, mail.Categories & "; " & category)
            mail.Save()
        End Sub

        ''' <summary>
        ''' UserSelectedSaveFolder, then (ImitateOutlookFolders) the mail's Outlook folders, the
        ''' mailbox first only with IncludeMailboxName; the name from the rename template or the
        ''' subject, and with OverwriteWanted 0 the next free name.
        ''' </summary>
        Private Function TargetFile(ByVal mail As Outlook.MailItem) As String
            Dim folder As String = GetSetting(YSUtil_GetAppTitle(), Section, "UserSelectedSaveFolder", YSUtil_GetUserDefaultFolder(False) & "Saved PDFs")
            folder = folder.Replace("\"c, Path.DirectorySeparatorChar)
            If CBool(GetSetting(YSUtil_GetAppTitle(), Section, "ImitateOutlookFolders", "1")) Then
                Dim folderNames As String() = OutlookFolders(mail)
                Dim skip As Integer = If(CBool(GetSetting(YSUtil_GetAppTitle(), Section, "IncludeMailboxName", "1")), 0, 1)
                For Each outlookFolder As String In folderNames.Skip(skip)
                    folder = Path.Combine(folder, YSUtil_NormalizePath(outlookFolder, "-"))
                Next
            End If
            Directory.CreateDirectory(folder)

            Dim name As String = mail.Subject
            If CBool(GetSetting(YSUtil_GetAppTitle(), Section, "AutomaticRename", "1")) Then
                Dim received As String = mail.ReceivedTime.ToString(GetSetting(YSUtil_GetAppTitle(), Section, "AutomaticRenameDateTimeFormat", "MM/dd/yyyy h:mm tt"))
                name = GetSetting(YSUtil_GetAppTitle(), Section, "AutomaticRenameKeywords", "<subject> - <received date>")
                name = Replace(name, "<subject>", mail.Subject, Compare:=CompareMethod.Text)
                name = Replace(name, "<sender name>", mail.SenderName, Compare:=CompareMethod.Text)
                name = Replace(name, "<sender address>", mail.SenderEmailAddress, Compare:=CompareMethod.Text)
                name = Replace(name, "<to>", mail.To, Compare:=CompareMethod.Text)
                name = Replace(name, "<received date>", received, Compare:=CompareMethod.Text)
            End If
            name = YSUtil_NormalizePath(name, "-")

            Dim target As String = Path.Combine(folder, name & ".pdf")
            If GetSetting(YSUtil_GetAppTitle(), Section, "OverwriteWanted", "1") = "0" Then
                Dim n As Integer = 1
                Do While File.Exists(target)
                    target = Path.Combine(folder, name & " (" & n & ").pdf")
                    n += 1
                Loop
            End If
            Return target
        End Function

        ''' <summary>
        ''' The mailbox name (AccountNameWanted), the header (unless RemoveEmailHeaderWanted) and the
        ''' body, wrapped over as many pages as it takes, with page numbers when PageNumbersWanted.
        ''' </summary>
        Private Sub WritePdf(ByVal mail As Outlook.MailItem, ByVal fileName As String)
            Dim lines As New List(Of String)
            If CBool(GetSetting(YSUtil_GetAppTitle(), Section, "AccountNameWanted", "False")) Then
                lines.Add(OutlookFolders(mail)(0))
                lines.Add("")
            End If
            If Not CBool(GetSetting(YSUtil_GetAppTitle(), Section, "RemoveEmailHeaderWanted", "False")) Then
                lines.Add("From: " & mail.SenderName & " <" & mail.SenderEmailAddress & ">")
                lines.Add("To: " & mail.To)
                lines.Add("Subject: " & mail.Subject)
                lines.Add("Received: " & mail.ReceivedTime.ToString())
                lines.Add("")
            End If
            lines.AddRange(mail.Body.Replace(vbTab, "    ").Split({vbCrLf, vbLf}, StringSplitOptions.None))

            Using document As New PdfDocument()
                Select Case GetSetting(YSUtil_GetAppTitle(), Section, "PDFVersion", "Default")
                    Case "v1.4" : document.Version = 14
                    Case "v1.5" : document.Version = 15
                    Case "v1.6" : document.Version = 16
                End Select
                Select Case GetSetting(YSUtil_GetAppTitle(), Section, "CompressionLevel", "Default")
                    Case "Best" : document.Options.FlateEncodeMode = PdfFlateEncodeMode.BestCompression
                    Case "Low" : document.Options.FlateEncodeMode = PdfFlateEncodeMode.BestSpeed
                    Case "Lowest"
                        document.Options.CompressContentStreams = False
                        document.Options.NoCompression = True
                End Select
                Dim paperSize As PdfSharpCore.PageSize = If(GetSetting(YSUtil_GetAppTitle(), Section, "PaperSize", "2") = "7", PdfSharpCore.PageSize.A4, PdfSharpCore.PageSize.Letter)
                Dim pageNumbers As Boolean = CBool(GetSetting(YSUtil_GetAppTitle(), Section, "PageNumbersWanted", "False"))
                Dim font As New XFont("DejaVu Sans", 10)

                Dim page As PdfPage = document.AddPage()
                page.Size = paperSize
                Dim gfx As XGraphics = XGraphics.FromPdfPage(page)
                Dim wrapped As List(Of String) = lines.SelectMany(Function(line) Wrap(gfx, line, font, page.Width.Point - 2 * Margin)).ToList()
                Dim lineHeight As Double = font.GetHeight()
                Dim perPage As Integer = CInt(Math.Floor((page.Height.Point - 2 * Margin) / lineHeight))
                Dim pageCount As Integer = CInt(Math.Ceiling(wrapped.Count / perPage))
                For pageIndex As Integer = 0 To pageCount - 1
                    If pageIndex > 0 Then
                        gfx.Dispose()
                        page = document.AddPage()
                        page.Size = paperSize
                        gfx = XGraphics.FromPdfPage(page)
                    End If
                    For i As Integer = 0 To Math.Min(perPage, wrapped.Count - pageIndex * perPage) - 1
                        Dim text As String = wrapped(pageIndex * perPage + i)
                        If text <> "" Then gfx.DrawString(text, font, XBrushes.Black, Margin, Margin + (i + 1) * lineHeight)
                    Next
                    If pageNumbers Then
                        gfx.DrawString("Page " & (pageIndex + 1) & " of " & pageCount, font, XBrushes.Black,
                                       New XRect(0, page.Height.Point - Margin, page.Width.Point, Margin), XStringFormats.Center)
                    End If
                Next
                gfx.Dispose()
                document.Save(fileName)
            End Using
        End Sub

        ''' <summary>The mailbox and folder names of the mail's Outlook folder, from "\\Mailbox\Inbox\Sub".</summary>
        Private Shared Function OutlookFolders(ByVal mail As Outlook.MailItem) As String()
            Return CStr(mail.Parent.FolderPath).TrimStart("\"c).Split("\"c)
        End Function

        Private Shared Function Wrap(ByVal gfx As XGraphics, ByVal text As String, ByVal font As XFont, ByVal width As Double) As List(Of String)
            Dim result As New List(Of String)
            Dim line As String = ""
            For Each word As String In text.Split(" "c)
                Dim candidate As String = If(line = "", word, line & " " & word)
                If line <> "" AndAlso gfx.MeasureString(candidate, font).Width > width Then
                    result.Add(line)
                    line = word
                Else
                    line = candidate
                End If
            Next
            result.Add(line)
            Return result
        End Function

        ''' <summary>Moves the mail into the folder; does nothing when there is no folder.</summary>
        Public Sub MoveTheEmail(ByVal mail As Outlook.MailItem, ByVal folder As Outlook.MAPIFolder)
            If folder Is Nothing Then Exit Sub
            mail.Move(folder)
            WriteToLog("MoveTheEmail", "Moved '" & mail.Subject & "' to " & folder.FolderPath)
        End Sub

        ''' <summary>
        ''' When the folder's ids no longer find a folder, finds it by its full path
        ''' ("\\Mailbox\Inbox\Sub"), takes its new ids and sets changed.
        ''' </summary>
        Public Sub CheckAndFixFolder(ByVal folder As CFolder, ByRef changed As Boolean, ByVal fullPath As String, ByVal app As Outlook.Application)
            Dim session As Outlook.NameSpace = app.GetNamespace("MAPI")
            Try
                session.GetFolderFromID(folder.EntryId, folder.StoreId)
                Exit Sub
            Catch ex As Exception
                WriteToLog("CheckAndFixFolder", "Folder " & folder.Name & " is not found by its ids; looking for " & fullPath)
            End Try
            Dim found As Outlook.MAPIFolder = FolderAt(session, fullPath)
            If found Is Nothing Then Exit Sub
            folder.EntryId = found.EntryID
            folder.StoreId = found.StoreID
            changed = True
        End Sub

        Private Shared Function FolderAt(ByVal session As Outlook.NameSpace, ByVal fullPath As String) As Outlook.MAPIFolder
            Try
                Dim names As String() = fullPath.TrimStart("\"c).Split("\"c)
                Dim found As Outlook.MAPIFolder = session.Folders(names(0))
                For Each name As String In names.Skip(1)
                    found = found.Folders(name)
                Next
                Return found
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

    End Class

End Namespace
