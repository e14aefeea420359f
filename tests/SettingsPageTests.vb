Imports C1.Win.C1Command
Imports C1.Win.C1Input
Imports C1.Win.C1List

''' <summary>The settings page as the host opens it, and each job on its four tabs.</summary>
Public Class SettingsPageTests
    Inherits PageTest

    <Fact>
    Public Sub SetHostLoadsTheSavedValuesIntoThePage()
        Setting("SavePath") = PdfFolder & "/saved/"
        Setting("FilterSubjectLineEnabled") = "1"
        Setting("FilterSubjectLine") = "Invoice*"
        Setting("SaveAll") = "0"
        Setting("PostProcess") = "2"

        Dim host = OpenHost()

        Assert.Equal({"&Email Settings", "PDF &File Settings", "&Settings and Utilities", "E&xceptions"},
                     Find(Of C1DockingTab)(host, "vsIndexTab1").TabPages.Cast(Of TabPage)().Select(Function(p) p.Text))
        Assert.Equal(PdfFolder & "/saved/", Find(Of C1TextBox)(host, "txtSaveFolder").Text)
        Assert.True(Find(Of CheckBox)(host, "chkSaveBySubject").Checked)
        Assert.Equal("Invoice*", Find(Of C1TextBox)(host, "txtSaveBySubject").Text)
        Assert.True(Find(Of RadioButton)(host, "optFilteringRuleSaveOnly").Checked)
        Assert.True(Find(Of RadioButton)(host, "optPostProcessDelete").Checked)
        Assert.False(host.Page.Dirty)
        Assert.Empty(Answers.Unexpected)
    End Sub

End Class
