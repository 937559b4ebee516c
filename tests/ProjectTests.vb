Imports System.Runtime.Serialization.Formatters.Soap

''' <summary>
''' Covers creating, opening and refusing project files, the year notice, and the help, about,
''' printing and web menu items of the main form.
''' </summary>
Public Class ProjectTests
    Inherits ProgramTest

    <Fact>
    Public Sub NewProjectOffersTheComingYearWritesNothingOnCancelAndWritesTheProjectOnYes()
        Dim frm As Form1 = Start()
        Dim question As String = Nothing
        ' The Upgrade box comes before the first New Project question only; on Cancel, no file is
        ' written and the page list stays disabled.
        Answering(AddressOf frm.ButtonStartNewProject.PerformClick,
                  Box("Upgrade", "OK"), Box("New Project", "Cancel", Sub(t) question = t))
        ' Year is this year before May and next year from May on, and the question names that
        ' year.
        Assert.Contains("for the year " & Year & "?", question)
        Assert.Empty(Directory.GetFiles(dir))
        Assert.False(frm.ListBox1.Enabled)

        ' This second click shows no Upgrade box: Yes leads straight to the file dialog, and the
        ' path "cal" yields cal.proj.
        Answering(AddressOf frm.ButtonStartNewProject.PerformClick,
                  Box("New Project", "Yes"), FileBox(Saved("cal")))
        Dim caldata As Hashtable
        Using fs As New FileStream(Saved("cal.proj"), FileMode.Open)
            ' The project file is a SOAP-serialized Hashtable with at least the keys Year and
            ' International.
            caldata = CType(New SoapFormatter().Deserialize(fs), Hashtable)
        End Using
        Assert.Equal(Year, caldata("Year"))
        ' International holds the state of RadioButtonInternational1, the Sunday-first choice.
        Assert.Equal(frm.RadioButtonInternational1.Checked, caldata("International"))
        Assert.Equal(Saved("cal"), frm.LabelProject.Text)
        Assert.False(frm.ListBox2.Enabled)
        Assert.True(frm.ListBox1.Enabled)
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub OpenProjectRestoresTheYearAndTheWeekStart(ByVal monday As Boolean)
        ' A first form writes the project and is disposed; the new form sets the week start to the
        ' opposite, so the checks can only pass if opening restores it.
        StartWithProject(monday).Dispose()
        Dim frm As Form1 = Start()
        frm.RadioButtonInternational1.Checked = monday
        frm.RadioButtonInternational2.Checked = Not monday
        ' When opening, the file dialog comes first and the Upgrade box follows it.
        Answering(AddressOf frm.ButtonOpenExistingProject.PerformClick, FileBox(Saved("cal.proj")), Box("Upgrade", "OK"))
        Assert.Equal(Year, frm.ListBox2.SelectedItem)
        Assert.Equal(monday, frm.RadioButtonInternational2.Checked)
        Assert.Equal(Not monday, frm.RadioButtonInternational1.Checked)
        Assert.True(frm.ListBox1.Enabled)
        Assert.Equal(Saved("cal"), frm.LabelProject.Text)
    End Sub

    <Fact>
    Public Sub AProjectFileThatHoldsMoreThanPlainValuesIsNotOpened()
        Dim frm As Form1 = Start()
        ' Year and International are valid, so it is the ArrayList alone that makes the open fail.
        WriteSoap("cal.proj", New Hashtable From {{"Year", Year}, {"International", True}, {"List", New ArrayList}})
        Answering(AddressOf frm.ButtonOpenExistingProject.PerformClick, FileBox(Saved("cal.proj")))
        Assert.False(frm.ListBox1.Enabled)
        Assert.NotEqual(Saved("cal"), frm.LabelProject.Text)
    End Sub

    <Fact>
    Public Sub AYearFrom2011OnShowsTheUpgradeNoticeAndLeavesTheMonthList()
        Dim frm As Form1 = Start()
        Dim months As Object() = frm.ListBox1.Items.Cast(Of Object)().ToArray()
        Dim notice As String = Nothing
        ' Choosing the current year shows the Upgrade notice, and its text is captured to check
        ' how it begins.
        Answering(Sub() frm.ListBox2.SelectedItem = Now.Year, Box("Upgrade", "OK", Sub(t) notice = t))
        Assert.StartsWith("For year " & Now.Year & " and later years", notice)
        ' The notice leaves the page list exactly as it was.
        Assert.Equal(months, frm.ListBox1.Items.Cast(Of Object)())
    End Sub

    <Fact>
    Public Sub HelpAndAboutShowTheNameAndVersion()
        Dim frm As Form1 = Start()
        Dim help As String = Nothing
        Dim about As String = Nothing
        Answering(AddressOf frm.HelpToolStripMenuItem1.PerformClick,
                  OnForm(Of FormHelp)(Sub(f)
                                          help = f.RichTextBox1.Text
                                          Press(f, "Close")
                                      End Sub))
        Answering(AddressOf frm.AboutToolStripMenuItem.PerformClick, Box("About", "OK", Sub(t) about = t))
        Assert.Contains(appname & " Help", help)
        Assert.Contains("Version and build: " & Application.ProductVersion, help)
        Assert.StartsWith(appname & vbCrLf & "Version Release " & Application.ProductVersion, about)
    End Sub

    <Fact>
    Public Sub PrintingInstructionsAndTheWebLinksOpenWithoutAnError()
        ' Printing.pdf must be copied into the test's output folder for the printing instructions
        ' item to open.
        Assert.True(File.Exists(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Printing.pdf")))
        Dim frm As Form1 = Start()
        frm.PrintingInstructionsToolStripMenuItem.PerformClick()
        frm.OtherSoftwareToolStripMenuItem.PerformClick()
        frm.ToolStripStatusLabel1.PerformClick()
        Answering(AddressOf frm.HelpToolStripMenuItem1.PerformClick,
                  OnForm(Of FormHelp)(Sub(f)
                                          ' RichTextBox.OnLinkClicked is protected, so reflection
                                          ' calls it to raise the help window's link event with a
                                          ' sample link.
                                          GetType(RichTextBox).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.RichTextBox1, {New LinkClickedEventArgs("www.northwind-labs.example")})
                                          Press(f, "Close")
                                      End Sub))
    End Sub
End Class
