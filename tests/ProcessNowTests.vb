Imports C1.Win.C1List
Imports Microsoft.Office.Interop
Imports SaveAsPDF.SaveAsPDFShared

''' <summary>Process Now from the page, and the save manager's rules that it rests on.</summary>
Public Class ProcessNowTests
    Inherits PageTest

    ''' <summary>
    ''' Runs a Poppler tool on the file and returns what it writes to standard output. pdftotext
    ''' gets "-" so the text goes to that output, pdfdetach gets -list so it names the embedded
    ''' files, and any other tool, such as pdfinfo, gets only the quoted path.
    ''' </summary>
    Private Shared Function PdfText(ByVal file As String, Optional ByVal tool As String = "pdftotext") As String
        Dim start As New ProcessStartInfo(tool, If(tool = "pdfdetach", "-list ", "") & """" & file & """" & If(tool = "pdftotext", " -", "")) With {.RedirectStandardOutput = True, .UseShellExecute = False}
        Using poppler As Process = Process.Start(start)
            ' The output is read to its end before WaitForExit, so the child process cannot block
            ' on a full output pipe while the test waits for it.
            Dim text As String = poppler.StandardOutput.ReadToEnd()
            poppler.WaitForExit()
            Return text
        End Using
    End Function

    ''' <summary>
    ''' Each call builds a new namespace and Items collection, so the result shows the Inbox files
    ''' as they are at that moment; the tests call it again after processing to see moves and
    ''' deletions.
    ''' </summary>
    Private Shared Function Inbox() As Outlook.Items
        Return New Outlook.Application().GetNamespace("MAPI").GetDefaultFolder(Outlook.OlDefaultFolders.olFolderInbox).Items
    End Function

    ''' <summary>
    ''' Three mails go into the Inbox and Inbox\Projects. The settings name files "sender -
    ''' subject", ask for printing, ask for a copy of each PDF in a second folder (DOSSelectedOption
    ''' 1 with DOSDestinationPath) and set the category for a successful save, all before the page
    ''' opens.
    ''' </summary>
    <Fact>
    Public Sub ProcessNowSavesTheMailsOfTheChosenFoldersAsPdfFiles()
        Dim invoice As String = WriteMail("Inbox", "1.eml", "Invoice 117", "Anna Berg <anna@example.com>", "Please pay the invoice by Friday.")
        WriteMail("Inbox", "2.eml", "Lunch?", "Carl <carl@example.org>", "Lunch at noon?")
        WriteMail("Inbox/Projects", "1.eml", "Plan", "Eva Frost <eva@example.com>", "The plan is ready.")
        Dim copies As String = Path.Combine(Root, "copies")
        Directory.CreateDirectory(copies)
        Setting("AutomaticRenameKeywords") = "<sender name> - <subject>"
        Setting("IncludeMailboxName") = "0"
        Setting("PostProcess") = "0"
        Setting("PrintStatusSuccess") = "Successfully"
        Setting("PrintSuccessCategory") = "Saved"
        Setting("PrintWanted") = "1"
        Setting("ExecuteWanted") = "1"
        Setting("DOSSelectedOption") = "1"
        Setting("DOSDestinationPath") = copies
        Dim host = OpenHost()

        Dim progress As New List(Of String)
        ' The answers are queued in the order the run needs them. The first Process Now, with no
        ' folder chosen, must raise the warning that takes the first OK. Choose Folders then opens
        ' the picker, where both folders are chosen. The second Process Now runs, and its
        ' completion message takes the second OK.
        Answers.Dialog("frmProcessNow",
                       Sub(f)
                           Click(f, "cmdProcessNow")
                           Click(f, "cmdMultiFolder")
                           Click(f, "cmdProcessNow")
                           ' The labels are read after the run, so lblFolder holds its final
                           ' "Done." and lblDetails holds the path of the last PDF saved.
                           progress.AddRange({Find(Of Label)(f, "lblFolder").Text, Find(Of Label)(f, "lblDetails").Text})
                           Click(f, "cmdOK")
                       End Sub).
            MessageBox("OK").
            Dialog("FolderPickerForm", Sub(f) PickFolders(f, "Inbox", "Inbox\Projects")).
            MessageBox("OK")
        Click(host, "cmdProcessNow2")

        Assert.Equal({"Choose at least one Outlook folder to process first.", "All the chosen folders have been processed."}, Answers.Messages)
        Dim invoicePdf As String = Path.Combine(PdfFolder, "Inbox", "Anna Berg - Invoice 117.pdf")
        Dim planPdf As String = Path.Combine(PdfFolder, "Inbox", "Projects", "Eva Frost - Plan.pdf")
        Assert.Contains("Please pay the invoice by Friday.", PdfText(invoicePdf))
        Assert.Contains("Subject: Invoice 117", PdfText(invoicePdf))
        ' A character that a file name may not hold becomes "-": the subject "Lunch?" gives "Carl
        ' - Lunch-.pdf".
        Assert.Contains("Lunch at noon?", PdfText(Path.Combine(PdfFolder, "Inbox", "Carl - Lunch-.pdf")))
        Assert.Contains("The plan is ready.", PdfText(planPdf))
        ' A successful save marks the mail read and gives it the PrintSuccessCategory; the stub's
        ' Save writes both into the .eml header, where the test reads them.
        Assert.Contains("Unread: False", File.ReadAllText(invoice))
        Assert.Contains("Categories: Saved", File.ReadAllText(invoice))
        Assert.True(File.Exists(Path.Combine(copies, "Anna Berg - Invoice 117.pdf")))
        Assert.Equal("Done.", progress(0))
        Assert.EndsWith(".pdf", progress(1))
        ' The engine queue is reported busy near the start of the run and ready as the last
        ' message, with a print request for the invoice PDF among them.
        Assert.Equal("EngineQueue: SaveAsPDF; Status:Busy", EngineMessages(2))
        Assert.Contains("AutoPrint: Print:" & invoicePdf, EngineMessages)
        Assert.Equal("EngineQueue: SaveAsPDF; Status:Ready", EngineMessages.Last())

        Dim listed As String() = Nothing
        ' Opening the dialog a second time shows that the choice was kept: the list holds each
        ' folder's name rather than its path, and the folder count setting is 2.
        Answers.Dialog("frmProcessNow",
                       Sub(f)
                           listed = Find(Of C1List)(f, "lstFolderName").Items.Cast(Of Object)().Select(Function(i) CStr(i)).ToArray()
                           Click(f, "cmdOK")
                       End Sub)
        Click(host, "cmdProcessNow2")
        Assert.Equal({"Inbox", "Projects"}, listed)
        Assert.Equal("2", Setting("ProcessNowFolderCount"))
        Assert.Empty(Answers.Unexpected)
    End Sub

    ''' <summary>Runs Process Now from the page on the Inbox, with Failed as the exception folder.</summary>
    Private Sub ProcessTheInboxFromThePage()
        Setting("ExceptionMoveWanted") = "1"
        Setting("ExceptionFolderName") = "Failed"
        ' The ids follow the stub's form: the entry id is the folder's path inside the store, and
        ' the store id is the store folder's name, which these settings take to be Mailbox.
        Setting("ExceptionFolderEntryId") = "Failed"
        Setting("ExceptionFolderStoreId") = "Mailbox"
        Setting("ProcessNowFolderCount") = "1"
        Setting("ProcessNowFolderName0") = "Inbox"
        Setting("ProcessNowFolderEntryId0") = "Inbox"
        Setting("ProcessNowFolderStoreId0") = "Mailbox"
        Dim host = OpenHost()
        ' Only one OK is queued here, for the completion message after the run; a test that
        ' expects another message queues its answer before calling this helper.
        Answers.Dialog("frmProcessNow",
                       Sub(f)
                           Click(f, "cmdProcessNow")
                           Click(f, "cmdOK")
                       End Sub).
            MessageBox("OK")
        Click(host, "cmdProcessNow2")
    End Sub

    ''' <summary>
    ''' SavePath names a folder below a plain file, so the PDF cannot be written. PrintStatusSuccess
    ''' is set to Unsuccessfully, so the failure category is applied, and the exception category
    ''' follows it, giving "Not saved; No PDF".
    ''' </summary>
    <Fact>
    Public Sub AMailThatCannotBeSavedGetsTheExceptionCategoryAndMovesToTheExceptionFolder()
        WriteMail("Inbox", "1.eml", "Statement", "Anna Berg <anna@example.com>", "Your statement.")
        Dim notAFolder As String = Path.Combine(Root, "not-a-folder")
        File.WriteAllText(notAFolder, "")
        Setting("SavePath") = notAFolder & "/"
        Setting("ExceptionCategoryWanted") = "1"
        Setting("ExceptionCategory") = "No PDF"
        Setting("PrintStatusSuccess") = "Unsuccessfully"
        Setting("PrintFailureCategory") = "Not saved"
        Answers.MessageBox("No")
        ProcessTheInboxFromThePage()

        ' The mail has left the Inbox for the exception folder, which the settings name Failed in
        ' both its name and its entry id.
        Dim moved As String = Path.Combine(Store, "Failed", "1.eml")
        Assert.False(File.Exists(Path.Combine(Store, "Inbox", "1.eml")))
        Assert.Contains("Categories: Not saved; No PDF", File.ReadAllText(moved))
        Assert.Equal("All the chosen folders have been processed.", Answers.Messages.Last())
        Assert.Empty(Answers.Unexpected)
    End Sub

    ''' <summary>
    ''' passes sets all three rules on each call: Nothing disables a rule and clears its text, and
    ''' any string enables it. FilterCheck then runs on the same mail, so no earlier call leaves a
    ''' rule behind.
    ''' </summary>
    <Fact>
    Public Sub TheFilterTakesWildcardsQuotesAndEveryEnabledRule()
        WriteMail("Inbox", "1.eml", "Invoice 2026-117", "Anna Berg <anna@example.com>", "Please pay by Friday.")
        Dim mail As Outlook.MailItem = CType(Inbox()(1), Outlook.MailItem)
        Dim manager As New CSaveManager()
        Dim passes = Function(subject As String, body As String, from As String) As Boolean
                         For Each rule In {("FilterSubjectLine", subject), ("FilterBody", body), ("FilterEmailFrom", from)}
                             Setting(rule.Item1 & "Enabled") = If(rule.Item2 Is Nothing, "0", "1")
                             Setting(rule.Item1) = If(rule.Item2, "")
                         Next
                         Return manager.FilterCheck(mail)
                     End Function

        Assert.True(passes(Nothing, Nothing, Nothing))
        ' The subject is "Invoice 2026-117". "inv*117" matches regardless of case, and "?" stands
        ' for one character, so "2026-11?" matches the 7. "2026-11?8" fails because no 8 follows
        ' "2026-117".
        Assert.True(passes("inv*117", Nothing, Nothing))
        Assert.True(passes("2026-11?", Nothing, Nothing))
        Assert.False(passes("2026-11?8", Nothing, Nothing))
        ' A quoted pattern must match the whole subject: "Invoice" alone fails, while "invoice
        ' 2026-*" covers all of it.
        Assert.False(passes("""Invoice""", Nothing, Nothing))
        Assert.True(passes("""invoice 2026-*""", Nothing, Nothing))
        ' The sender rule matches either the name (anna b*) or the address (@example.com).
        Assert.True(passes(Nothing, Nothing, "anna b*"))
        Assert.True(passes(Nothing, Nothing, "@example.com"))
        Assert.False(passes(Nothing, Nothing, "carl"))
        ' When several rules are enabled, each one must match: with "monday" in the body rule the
        ' mail fails, although the subject and sender rules still match.
        Assert.True(passes("Invoice", "friday", "anna"))
        Assert.False(passes("Invoice", "monday", "anna"))
    End Sub

    <Fact>
    Public Sub FileNamesFollowTheTemplateAndOverwriteOffTakesTheNextFreeName()
        WriteMail("Inbox", "1.eml", "Report: Q4", "Anna Berg <anna@example.com>", "First.", "2026-12-01 09:30")
        WriteMail("Inbox", "2.eml", "Report: Q4", "Anna Berg <anna@example.com>", "Second.", "2026-12-01 09:30")
        Setting("UserSelectedSaveFolder") = PdfFolder
        Setting("IncludeMailboxName") = "0"
        Setting("AutomaticRenameKeywords") = "<subject> <sender address> <received date>"
        Setting("AutomaticRenameDateTimeFormat") = "yyyy-MM-dd HH:mm"
        Setting("OverwriteWanted") = "0"
        Dim mails As Outlook.Items = Inbox()
        Dim manager As New CSaveManager()
        Dim name As String = Path.Combine(PdfFolder, "Inbox", "Report- Q4 anna@example.com 2026-12-01 09-30")

        Assert.Equal(name & ".pdf", manager.SaveEmailAsPDF(mails(1)))
        ' With overwriting off, the second mail takes the next free name, " (1)". With it on, the
        ' second mail replaces the first file, which then holds "Second.".
        Assert.Equal(name & " (1).pdf", manager.SaveEmailAsPDF(mails(2)))
        Assert.Contains("Second.", PdfText(name & " (1).pdf"))
        Setting("OverwriteWanted") = "1"
        Assert.Equal(name & ".pdf", manager.SaveEmailAsPDF(mails(2)))
        Assert.Contains("Second.", PdfText(name & ".pdf"))

        ' Without renaming, the cleaned subject alone names the file; without imitating Outlook
        ' folders, the file goes straight into the save folder and no Inbox subfolder is used.
        Setting("AutomaticRename") = "0"
        Setting("ImitateOutlookFolders") = "0"
        Assert.Equal(Path.Combine(PdfFolder, "Report- Q4.pdf"), manager.SaveEmailAsPDF(mails(1)))
    End Sub

    ''' <summary>
    ''' Option 1 with the Move command moves the PDF into DOSDestinationPath. Option 0 runs
    ''' ExecuteCommandLine, and the copy that appears at ran shows that %1 was replaced by the PDF's
    ''' path.
    ''' </summary>
    <Fact>
    Public Sub AfterASaveTheProgramMovesThePdfOrRunsTheCommandLine()
        Dim pdf As String = Path.Combine(PdfFolder, "Saved mail.pdf")
        Dim destination As String = Path.Combine(Root, "destination")
        Directory.CreateDirectory(destination)
        File.WriteAllText(pdf, "%PDF")
        Setting("DOSSelectedOption") = "1"
        Setting("DOSCommand") = "Move"
        Setting("DOSDestinationPath") = destination
        GlobalShared.ExecuteProgram(pdf)
        Assert.False(File.Exists(pdf))
        Assert.True(File.Exists(Path.Combine(destination, "Saved mail.pdf")))

        Dim ran As String = Path.Combine(Root, "ran.pdf")
        Setting("DOSSelectedOption") = "0"
        Setting("ExecuteCommandLine") = "/bin/cp %1 " & ran
        GlobalShared.ExecuteProgram(Path.Combine(destination, "Saved mail.pdf"))
        ' The test polls for up to ten seconds because the command may still be running when
        ' ExecuteProgram returns.
        Dim deadline As Date = Now.AddSeconds(10)
        Do Until File.Exists(ran) OrElse Now > deadline
            Threading.Thread.Sleep(50)
        Loop
        Assert.True(File.Exists(ran))
    End Sub

    <Fact>
    Public Sub ThePdfFollowsTheContentChoicesAndDeleteMovesTheMailAway()
        WriteMail("Inbox", "1.eml", "Minutes", "Anna Berg <anna@example.com>", String.Join(vbLf, Enumerable.Range(1, 80).Select(Function(n) "Point " & n)))
        Setting("UserSelectedSaveFolder") = PdfFolder
        Setting("AutomaticRename") = "0"
        Setting("RemoveEmailHeaderWanted") = "1"
        Setting("AccountNameWanted") = "True"
        Setting("PageNumbersWanted") = "1"
        Setting("PaperSize") = "7"
        Setting("PDFVersion") = "v1.5"
        Setting("CompressionLevel") = "Lowest"
        Setting("PostProcess") = "2"

        Dim pdf As String = New CSaveManager().SaveEmailAsPDF(Inbox()(1))

        Dim text As String = PdfText(pdf)
        Assert.StartsWith("Mailbox", text)
        Assert.DoesNotContain("Subject:", text)
        Assert.Contains("Point 80", text)
        Assert.Contains("Page 2 of 2", text)
        Dim info As String = PdfText(pdf, "pdfinfo")
        Assert.Matches("Page size: +595 x 842 pts \(A4\)", info)
        Assert.Matches("PDF version: +1.5", info)
        ' PostProcess 2 deletes the mail after saving; in the stub a delete outside Deleted Items
        ' moves the file there, so the Inbox ends up empty.
        Assert.True(File.Exists(Path.Combine(Store, "Deleted Items", "1.eml")))
        Assert.Equal(0, Inbox().Count)
    End Sub

    ''' <summary>A mail "Quarter" in the Inbox with a one-page PDF attachment and a text attachment.</summary>
    Private Function WriteMailWithAttachments() As Outlook.MailItem
        ' The PDF attachment is drawn with PdfSharpCore so that its page text can be found again.
        ' Both attachment files are written into the Inbox folder before the mail that names them,
        ' because the stub looks for attachments in the mail's own folder.
        Using figures As New PdfSharpCore.Pdf.PdfDocument()
            Using gfx = PdfSharpCore.Drawing.XGraphics.FromPdfPage(figures.AddPage())
                gfx.DrawString("Q3 figures page", New PdfSharpCore.Drawing.XFont("DejaVu Sans", 12), PdfSharpCore.Drawing.XBrushes.Black, 50, 50)
            End Using
            figures.Save(Path.Combine(Store, "Inbox", "Q3 figures.pdf"))
        End Using
        File.WriteAllText(Path.Combine(Store, "Inbox", "notes.txt"), "Remember the milk.")
        WriteMail("Inbox", "1.eml", "Quarter", "Anna Berg <anna@example.com>", "See the figures.", attachments:="Q3 figures.pdf; notes.txt")
        Return Inbox()(1)
    End Function

    ''' <summary>
    ''' With the defaults, the mail and both attachments go into one PDF: the mail's text, then the
    ''' page of Q3 figures.pdf, then the text of notes.txt, three pages in all.
    ''' </summary>
    <Fact>
    Public Sub AttachmentsGoIntoTheMailsPdfAndIntoPdfsOfTheirOwn()
        Dim mail As Outlook.MailItem = WriteMailWithAttachments()
        Dim attachmentsFolder As String = Path.Combine(Root, "attachments")
        Setting("UserSelectedSaveFolder") = PdfFolder
        Setting("AttachmentsSavePath") = attachmentsFolder & "\"
        Setting("IncludeMailboxName") = "0"
        Setting("AutomaticRename") = "0"
        Dim manager As New CSaveManager()

        Dim onePdf As String = manager.SaveEmailAsPDF(mail)
        Assert.Equal(Path.Combine(PdfFolder, "Inbox", "Quarter.pdf"), onePdf)
        Dim text As String = PdfText(onePdf)
        Assert.True(text.IndexOf("See the figures.") < text.IndexOf("Q3 figures page") AndAlso text.IndexOf("Q3 figures page") < text.IndexOf("Remember the milk."), text)
        Assert.Matches("Pages: +3", PdfText(onePdf, "pdfinfo"))

        ' With separate saving, each attachment gets its own PDF, named after the attachment plus
        ' .pdf, in an Inbox subfolder of the attachments folder. The return value is the first
        ' attachment's PDF, and "after" puts the mail's text behind the attachment's.
        Setting("SaveAllAsOneWanted") = "0"
        Setting("SaveAttachmentsWanted") = "1"
        Setting("IncludeEmailWithAttachments") = "1"
        Setting("IncludeEmailPosition") = "after"
        Dim notesPdf As String = Path.Combine(attachmentsFolder, "Inbox", "notes.txt.pdf")
        Assert.Equal(Path.Combine(attachmentsFolder, "Inbox", "Q3 figures.pdf.pdf"), manager.SaveEmailAsPDF(mail))
        text = PdfText(notesPdf)
        Assert.True(text.IndexOf("Remember the milk.") < text.IndexOf("See the figures."), text)

        ' SaveEmailWanted adds a PDF of the mail alone, without the attachment pages. The name
        ' template's <attachment name> takes the first attachment, giving "Quarter - Q3
        ' figures.pdf.pdf". "before" now puts the mail's text ahead of each attachment's.
        Setting("SaveEmailWanted") = "1"
        Setting("IncludeEmailPosition") = "before"
        Setting("AutomaticRename") = "1"
        Setting("AutomaticRenameKeywords") = "<subject> - <attachment name>"
        Dim emailPdf As String = manager.SaveEmailAsPDF(mail)
        Assert.Equal(Path.Combine(PdfFolder, "Inbox", "Quarter - Q3 figures.pdf.pdf"), emailPdf)
        Assert.DoesNotContain("Q3 figures page", PdfText(emailPdf))
        text = PdfText(Path.Combine(attachmentsFolder, "Inbox", "Quarter - notes.txt.pdf"))
        Assert.True(text.IndexOf("See the figures.") < text.IndexOf("Remember the milk."), text)
    End Sub

    <Fact>
    Public Sub RawAndUnconvertibleAttachmentsAreEmbeddedOrTheMailGoesToTheExceptionFolder()
        Dim mail As Outlook.MailItem = WriteMailWithAttachments()
        File.WriteAllText(Path.Combine(Store, "Inbox", "report.docx"), "not a PDF")
        WriteMail("Inbox", "2.eml", "Report", "Anna Berg <anna@example.com>", "The report.", attachments:="report.docx")
        Setting("UserSelectedSaveFolder") = PdfFolder
        Setting("AutomaticRename") = "0"
        Dim manager As New CSaveManager()

        ' When raw attachments are always wanted, the attachments are embedded as files that
        ' pdfdetach lists, in the order of the Attachments line, instead of being converted, so
        ' the text of notes.txt is missing from the pages.
        Setting("RawAttachmentsAlwaysWanted") = "True"
        Dim pdf As String = manager.SaveEmailAsPDF(mail)
        Assert.DoesNotContain("Remember the milk.", PdfText(pdf))
        Assert.Matches("1: Q3 figures.pdf\s+2: notes.txt", PdfText(pdf, "pdfdetach"))
        Setting("RawAttachmentsAlwaysWanted") = "False"
        ' report.docx holds plain text under a .docx name; even with raw attachments no longer
        ' forced, it ends up embedded rather than converted.
        Assert.Contains("report.docx", PdfText(manager.SaveEmailAsPDF(Inbox()(2)), "pdfdetach"))

        ' With failed attachments left out, the Report mail cannot be saved, so it moves to Failed
        ' together with report.docx, while the Quarter mail and its two files stay in the Inbox.
        Setting("IncludeFailedAttachments") = "0"
        ProcessTheInboxFromThePage()

        Assert.True(File.Exists(Path.Combine(Store, "Failed", "2.eml")))
        Assert.True(File.Exists(Path.Combine(Store, "Failed", "report.docx")))
        Assert.Equal({"1.eml", "Q3 figures.pdf", "notes.txt"}, Directory.GetFiles(Path.Combine(Store, "Inbox")).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f, StringComparer.Ordinal))
        Assert.Empty(Answers.Unexpected)
    End Sub

End Class
