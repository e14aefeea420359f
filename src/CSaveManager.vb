' The save manager that Process Now drives: the page's filter rules, the PDFs of each mail and its
' attachments (written with PdfSharpCore), the post-processing and categories after them, and the
' folder moves and checks.
Imports System.IO
Imports System.Text.RegularExpressions
Imports ElnetoShared
Imports ElnetoShared.CYSUtil
Imports Microsoft.Office.Interop
Imports PdfSharpCore.Drawing
Imports PdfSharpCore.Pdf
Imports PdfSharpCore.Pdf.Advanced
Imports PdfSharpCore.Pdf.Annotations
Imports PdfSharpCore.Pdf.IO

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
            If Not Wanted(rule & "Enabled", "0") Then Return True
            Dim text As String = GetSetting(YSUtil_GetAppTitle(), Section, rule, "")
            Dim exact As Boolean = text.Length > 1 AndAlso text.StartsWith("""") AndAlso text.EndsWith("""")
            Dim pattern As String = Regex.Escape(If(exact, text.Substring(1, text.Length - 2), text)).Replace("\*", ".*").Replace("\?", ".")
            If exact Then pattern = "^" & pattern & "$"
            Return fields.Any(Function(field) Regex.IsMatch(If(field, ""), pattern, RegexOptions.IgnoreCase Or RegexOptions.Singleline))
        End Function

        ''' <summary>
        ''' Writes the PDFs of the mail and returns the full path of the mail's own PDF (or, when none is
        ''' wanted, of its first attachment PDF), or "" when it could not be saved. The mail's PDF
        ''' (SaveAllAsOneWanted or SaveEmailWanted) holds the email, followed by each attachment with
        ''' SaveAllAsOneWanted. With SaveAttachmentsWanted each attachment also gets a PDF of its own,
        ''' with the email before or after it when IncludeEmailWithAttachments. A saved mail gets the
        ''' "Successfully" category and is post-processed (PostProcess: 0 mark read, 1 keep unread, 2
        ''' delete); a mail that could not be saved gets the "Unsuccessfully" category.
        ''' </summary>
        Public Function SaveEmailAsPDF(ByVal mail As Outlook.MailItem) As String
            Dim fileName As String = ""
            Dim documents As New List(Of (Attachment As String, Document As PdfDocument))
            Try
                Dim attachments As List(Of (Name As String, Bytes As Byte())) = ReadAttachments(mail)
                Dim allInOne As Boolean = Wanted("SaveAllAsOneWanted", "1")
                If allInOne OrElse Wanted("SaveEmailWanted", "0") Then
                    documents.Add((Nothing, NewDocument()))
                    AddEmail(documents(0).Document, mail)
                    If allInOne Then attachments.ForEach(Sub(a) AddAttachment(documents(0).Document, a.Name, a.Bytes))
                End If
                If Wanted("SaveAttachmentsWanted", "0") Then
                    Dim withEmail As Boolean = Wanted("IncludeEmailWithAttachments", "0")
                    Dim before As Boolean = GetSetting(YSUtil_GetAppTitle(), Section, "IncludeEmailPosition", "before") = "before"
                    For Each attachment In attachments
                        Dim document As PdfDocument = NewDocument()
                        documents.Add((attachment.Name, document))
                        If withEmail AndAlso before Then AddEmail(document, mail)
                        AddAttachment(document, attachment.Name, attachment.Bytes)
                        If withEmail AndAlso Not before Then AddEmail(document, mail)
                    Next
                End If
                If documents.Count = 0 Then Throw New InvalidOperationException("no PDF is wanted for this mail")

                For Each target In documents
                    Dim pdfFile As String = If(target.Attachment Is Nothing,
                        TargetFile(mail, "UserSelectedSaveFolder", mail.Subject, If(attachments.Count = 0, "", attachments(0).Name)),
                        TargetFile(mail, "AttachmentsSavePath", target.Attachment, target.Attachment))
                    If fileName = "" Then fileName = pdfFile
                    RaiseEvent Progress(pdfFile)
                    NumberPages(target.Document)
                    target.Document.Save(pdfFile)
                Next
            Catch ex As Exception
                WriteToLog("SaveEmail", "Could not save '" & mail.Subject & "' as " & fileName & ": " & ex.Message)
                AddCategory(mail, GetSetting(YSUtil_GetAppTitle(), Section, "PrintFailureCategory", ""))
                Return ""
            Finally
                documents.ForEach(Sub(d) d.Document.Dispose())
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

        Private Shared Function Wanted(ByVal key As String, ByVal defaultValue As String) As Boolean
            Return CBool(GetSetting(YSUtil_GetAppTitle(), Section, key, defaultValue))
        End Function

        Private Shared Function ReadAttachments(ByVal mail As Outlook.MailItem) As List(Of (Name As String, Bytes As Byte()))
            Dim result As New List(Of (Name As String, Bytes As Byte()))
            For Each attachment As Outlook.Attachment In mail.Attachments
                Dim copy As String = Path.GetTempFileName()
                Try
                    attachment.SaveAsFile(copy)
                    result.Add((attachment.FileName, File.ReadAllBytes(copy)))
                Finally
                    File.Delete(copy)
                End Try
            Next
            Return result
        End Function

        Private Sub AddCategory(ByVal mail As Outlook.MailItem, ByVal category As String)
            If category = "" OrElse mail.Categories.Split(";"c).Any(Function(c) c.Trim() = category) Then Exit Sub
            mail.Categories = If(mail.Categories = "", category, mail.Categories & "; " & category)
            mail.Save()
        End Sub

        ''' <summary>
        ''' The folder that the setting names (UserSelectedSaveFolder or AttachmentsSavePath), then (ImitateOutlookFolders) the
        ''' mail's Outlook folders, the mailbox first only with IncludeMailboxName; the name from the
        ''' rename template (with the attachment name) or the plain name, and with OverwriteWanted 0
        ''' the next free name.
        ''' </summary>
        Private Function TargetFile(ByVal mail As Outlook.MailItem, ByVal folderSetting As String, ByVal plainName As String, ByVal attachmentName As String) As String
            Dim folder As String = GetSetting(YSUtil_GetAppTitle(), Section, folderSetting, YSUtil_GetUserDefaultFolder(False) & "Saved PDFs")
            folder = folder.Replace("\"c, Path.DirectorySeparatorChar)
            If Wanted("ImitateOutlookFolders", "1") Then
                Dim folderNames As String() = OutlookFolders(mail)
                Dim skip As Integer = If(Wanted("IncludeMailboxName", "1"), 0, 1)
                For Each outlookFolder As String In folderNames.Skip(skip)
                    folder = Path.Combine(folder, YSUtil_NormalizePath(outlookFolder, "-"))
                Next
            End If
            Directory.CreateDirectory(folder)

            Dim name As String = plainName
            If Wanted("AutomaticRename", "1") Then
                Dim received As String = mail.ReceivedTime.ToString(GetSetting(YSUtil_GetAppTitle(), Section, "AutomaticRenameDateTimeFormat", "MM/dd/yyyy h:mm tt"))
                name = GetSetting(YSUtil_GetAppTitle(), Section, "AutomaticRenameKeywords", "<subject> - <received date>")
                name = Replace(name, "<subject>", mail.Subject, Compare:=CompareMethod.Text)
                name = Replace(name, "<sender name>", mail.SenderName, Compare:=CompareMethod.Text)
                name = Replace(name, "<sender address>", mail.SenderEmailAddress, Compare:=CompareMethod.Text)
                name = Replace(name, "<to>", mail.To, Compare:=CompareMethod.Text)
                name = Replace(name, "<received date>", received, Compare:=CompareMethod.Text)
                name = Replace(name, "<attachment name>", attachmentName, Compare:=CompareMethod.Text)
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

        ''' <summary>A PDF with the version (PDFVersion) and compression (CompressionLevel) chosen.</summary>
        Private Shared Function NewDocument() As PdfDocument
            Dim document As New PdfDocument()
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
            Return document
        End Function

        ''' <summary>A page of the paper size chosen (PaperSize: A4 or else Letter, as WdPaperSize numbers).</summary>
        Private Shared Function NewPage(ByVal document As PdfDocument) As PdfPage
            Dim page As PdfPage = document.AddPage()
            page.Size = If(GetSetting(YSUtil_GetAppTitle(), Section, "PaperSize", CStr(Word.WdPaperSize.wdPaperLetter)) = CStr(Word.WdPaperSize.wdPaperA4), PdfSharpCore.PageSize.A4, PdfSharpCore.PageSize.Letter)
            Return page
        End Function

        ''' <summary>The mailbox name (AccountNameWanted), the header (unless RemoveEmailHeaderWanted) and the body.</summary>
        Private Shared Sub AddEmail(ByVal document As PdfDocument, ByVal mail As Outlook.MailItem)
            Dim lines As New List(Of String)
            If Wanted("AccountNameWanted", "False") Then
                lines.Add(OutlookFolders(mail)(0))
                lines.Add("")
            End If
            If Not Wanted("RemoveEmailHeaderWanted", "False") Then
                lines.Add("From: " & mail.SenderName & " <" & mail.SenderEmailAddress & ">")
                lines.Add("To: " & mail.To)
                lines.Add("Subject: " & mail.Subject)
                lines.Add("Received: " & mail.ReceivedTime.ToString())
                lines.Add("")
            End If
            AddText(document, lines, mail.Body)
        End Sub

        ''' <summary>The lines, then the text, wrapped over as many new pages as it takes.</summary>
        Private Shared Sub AddText(ByVal document As PdfDocument, ByVal lines As List(Of String), ByVal text As String)
            lines.AddRange(text.Replace(vbTab, "    ").Split({vbCrLf, vbLf}, StringSplitOptions.None))
            Dim font As New XFont("DejaVu Sans", 10)
            Dim page As PdfPage = NewPage(document)
            Dim gfx As XGraphics = XGraphics.FromPdfPage(page)
            Dim wrapped As List(Of String) = lines.SelectMany(Function(line) Wrap(gfx, line, font, page.Width.Point - 2 * Margin)).ToList()
            Dim lineHeight As Double = font.GetHeight()
            Dim perPage As Integer = CInt(Math.Floor((page.Height.Point - 2 * Margin) / lineHeight))
            For pageIndex As Integer = 0 To CInt(Math.Ceiling(wrapped.Count / perPage)) - 1
                If pageIndex > 0 Then
                    gfx.Dispose()
                    gfx = XGraphics.FromPdfPage(NewPage(document))
                End If
                For i As Integer = 0 To Math.Min(perPage, wrapped.Count - pageIndex * perPage) - 1
                    Dim line As String = wrapped(pageIndex * perPage + i)
                    If line <> "" Then gfx.DrawString(line, font, XBrushes.Black, Margin, Margin + (i + 1) * lineHeight)
                Next
            Next
            gfx.Dispose()
        End Sub

        ''' <summary>
        ''' Transcribes the attachment: a PDF's pages, a text file's text, a PNG or JPEG image on a
        ''' page of its own. Other files (they need the Office programs) fail to convert. With
        ''' RawAttachmentsAlwaysWanted, or when it fails and IncludeFailedAttachments, the file is
        ''' embedded as it is; a failure otherwise raises the error.
        ''' </summary>
        Private Shared Sub AddAttachment(ByVal document As PdfDocument, ByVal name As String, ByVal bytes As Byte())
            If Not Wanted("RawAttachmentsAlwaysWanted", "False") Then
                Try
                    Select Case Path.GetExtension(name).ToLowerInvariant()
                        Case ".pdf"
                            Using source As PdfDocument = PdfReader.Open(New MemoryStream(bytes), PdfDocumentOpenMode.Import)
                                For Each page As PdfPage In source.Pages
                                    document.AddPage(page)
                                Next
                            End Using
                        Case ".txt"
                            AddText(document, New List(Of String), New StreamReader(New MemoryStream(bytes)).ReadToEnd())
                        Case ".png", ".jpg", ".jpeg"
                            Dim page As PdfPage = NewPage(document)
                            Using image As XImage = XImage.FromStream(Function() New MemoryStream(bytes)), gfx As XGraphics = XGraphics.FromPdfPage(page)
                                Dim scale As Double = Math.Min(1, Math.Min((page.Width.Point - 2 * Margin) / image.PointWidth, (page.Height.Point - 2 * Margin) / image.PointHeight))
                                gfx.DrawImage(image, Margin, Margin, image.PointWidth * scale, image.PointHeight * scale)
                            End Using
                        Case Else
                            Throw New NotSupportedException("no program here converts " & name & " to PDF")
                    End Select
                    Exit Sub
                Catch ex As Exception When Wanted("IncludeFailedAttachments", "1")
                    WriteToLog("SaveEmail", "Could not convert " & name & "; it is included as a raw attachment: " & ex.Message)
                End Try
            End If
            Dim lastPage As PdfPage = If(document.PageCount = 0, NewPage(document), document.Pages(document.PageCount - 1))
            lastPage.Annotations.Add(New PdfFileAttachmentAnnotation(document) With {
                .File = New PdfFileSpecification(document, name, New PdfEmbeddedFile(document, bytes, Nothing)),
                .Rectangle = New PdfRectangle(New XRect(Margin + 24 * lastPage.Annotations.Count, Margin / 2 - 8, 16, 16))})
        End Sub

        ''' <summary>"Page n of m" under every page when PageNumbersWanted.</summary>
        Private Shared Sub NumberPages(ByVal document As PdfDocument)
            If Not Wanted("PageNumbersWanted", "False") Then Exit Sub
            Dim font As New XFont("DejaVu Sans", 10)
            For pageIndex As Integer = 0 To document.PageCount - 1
                Dim page As PdfPage = document.Pages(pageIndex)
                Using gfx As XGraphics = XGraphics.FromPdfPage(page, XGraphicsPdfPageOptions.Append)
                    gfx.DrawString("Page " & (pageIndex + 1) & " of " & document.PageCount, font, XBrushes.Black,
                                   New XRect(0, page.Height.Point - Margin, page.Width.Point, Margin), XStringFormats.Center)
                End Using
            Next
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
