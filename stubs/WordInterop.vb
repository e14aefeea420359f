' Stand-in for Microsoft.Office.Interop.Word, which no registry here serves: only the paper sizes
' that the settings page stores.
Namespace Microsoft.Office.Interop.Word

    Public Enum WdPaperSize
        wdPaperLetter = 2
        wdPaperA4 = 7
    End Enum

End Namespace
