' The add-in's shared helpers that the page and its dialogs call: the log, the program run after a
' save, and the type name of an Outlook item.
Imports System.IO
Imports ElnetoShared.CYSUtil

Namespace Global.SaveAsPDF.SaveAsPDFShared

    Public Module GlobalShared

        ''' <summary>Process Now holds it at 0 while it runs and sets it from PromptToSave after.</summary>
        Public m_promptToSave As Integer

        ''' <summary>Appends a dated line to SaveAsPDF.log in the add-in's data folder.</summary>
        Public Sub WriteToLog(ByVal source As String, ByVal message As String)
            Dim folder As String = YSUtil_GetAppDataFolder(False)
            Directory.CreateDirectory(folder)
            File.AppendAllText(Path.Combine(folder, "SaveAsPDF.log"), Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & source & ": " & message & Environment.NewLine)
        End Sub

        ''' <summary>
        ''' Runs after a PDF is saved: with DOSSelectedOption 1 the PDF is copied or moved (DOSCommand)
        ''' into DOSDestinationPath, otherwise ExecuteCommandLine runs with %1 replaced by its path.
        ''' </summary>
        Public Sub ExecuteProgram(ByVal pdfFile As String)
            If GetSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "DOSSelectedOption", "0") = "1" Then
                Dim command As String = GetSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "DOSCommand", "Copy")
                Dim target As String = Path.Combine(GetSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "DOSDestinationPath", ""), Path.GetFileName(pdfFile))
                WriteToLog("ExecuteProgram", command & " " & pdfFile & " to " & target)
                If command = "Move" Then
                    If File.Exists(target) Then File.Delete(target)
                    File.Move(pdfFile, target)
                Else
                    File.Copy(pdfFile, target, True)
                End If
            Else
                Dim commandLine As String = GetSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "ExecuteCommandLine", "").Replace("%1", """" & pdfFile & """")
                WriteToLog("ExecuteProgram", "Running " & commandLine)
                Shell(commandLine, AppWinStyle.NormalFocus)
            End If
        End Sub

        ''' <summary>The item's type name: "MailItem" for a mail.</summary>
        Public Function OutlookTypeName(ByVal item As Object) As String
            Return TypeName(item)
        End Function

    End Module

End Namespace
