''' <summary>
''' Drives the cover editor, which opens when the main form's page list selects index 0, and each
''' test answers its dialogs in the order they appear. The tests check three things: OK writes the
''' page image and its setup beside the project file, and reopening restores them; refused input
''' writes nothing; a setup file holding a non-plain value is ignored. Each test begins from
''' StartWithProject, so a fresh project "cal" exists in a folder of its own.
''' </summary>
Public Class CoverEditorTests
    Inherits ProgramTest

    <Fact>
    Public Sub OkWritesThePageAndTheSetupAndReopeningRestoresThemWithZoomOn()
        Dim frm As Form1 = StartWithProject()
        ' The WithPhoto steps press the picture button and type the photo's path into the file
        ' dialog, and they run this block only once PictureBox1 shows the image.
        Answering(Sub() frm.ListBox1.SelectedIndex = 0,
                  WithPhoto(Of FormCover)("Select Picture for Cover", Function(cover) cover.PictureBox1,
                                          Sub(cover)
                                              cover.TextBoxTitle.Text = "SEASONS"
                                              cover.TextBoxDescription.Text = "Hills"
                                              Press(cover, "OK")
                                          End Sub))

        ' The digit in both names follows the page's list index, so the cover writes cal_A0.jpg
        ' and cal_0.xml.
        AssertSaved("cal_A0.jpg", "cal_0.xml")
        ' Setting SelectedIndex to 0 while it is already 0 raises no change, so another page is
        ' opened and cancelled first to make the next selection open the cover again.
        Answering(Sub() frm.ListBox1.SelectedIndex = 1, OnForm(Of Form2)(Sub(ed) Press(ed, "Cancel")))
        Answering(Sub() frm.ListBox1.SelectedIndex = 0,
                  OnForm(Of FormCover)(Sub(cover)
                                           Assert.Equal("SEASONS", cover.TextBoxTitle.Text)
                                           Assert.Equal("Hills", cover.TextBoxDescription.Text)
                                           ' Both zoom buttons are enabled on reopening, which
                                           ' shows that the picture came back along with the
                                           ' texts.
                                           Assert.True(cover.ButtonZoomIn.Enabled AndAlso cover.ButtonZoomOut.Enabled)
                                           Press(cover, "Cancel")
                                       End Sub))
        Assert.True(frm.Enabled)
    End Sub

    <Fact>
    Public Sub OkWithoutAPictureOrWithAnEmptyOrTooLongTitleWritesNothing()
        Dim frm As Form1 = StartWithProject()
        ' Each refused OK leaves the editor open, so after every message box the next step finds
        ' FormCover on top again; Cancel at the end closes it.
        Dim steps As New List(Of Func(Of Form, Boolean)) From {
            OnForm(Of FormCover)(Sub(cover) Press(cover, "OK")),
            Box("Select a Picture", "OK")}
        steps.AddRange(WithPhoto(Of FormCover)("Select Picture for Cover", Function(cover) cover.PictureBox1,
                                               Sub(cover)
                                                   ' A title of one space is refused like an empty one,
                                                   ' with the "Title Message" box.
                                                   cover.TextBoxTitle.Text = " "
                                                   Press(cover, "OK")
                                               End Sub))
        steps.Add(Box("Title Message", "OK"))
        steps.Add(OnForm(Of FormCover)(Sub(cover)
                                           cover.TextBoxTitle.Text = New String("W"c, 30)
                                           Press(cover, "OK")
                                       End Sub))
        steps.Add(Box("Title Text", "OK"))
        steps.Add(OnForm(Of FormCover)(Sub(cover) Press(cover, "Cancel")))
        Answering(Sub() frm.ListBox1.SelectedIndex = 0, steps.ToArray())
        ' Only the project file matches "cal*", so neither the refused OKs nor Cancel wrote a page
        ' or a setup.
        Assert.Equal({Saved("cal.proj")}, Directory.GetFiles(dir, "cal*"))
    End Sub

    <Fact>
    Public Sub ASetupFileThatHoldsMoreThanPlainValuesIsNotLoaded()
        Dim frm As Form1 = StartWithProject()
        ' The Hashtable holds an ArrayList beside a plain string, and the editor shows its default
        ' title, so not even the plain Title value was taken from the file.
        WriteSoap("cal_0.xml", New Hashtable From {{"Title", "Refused"}, {"List", New ArrayList}})
        Answering(Sub() frm.ListBox1.SelectedIndex = 0,
                  OnForm(Of FormCover)(Sub(cover)
                                           Assert.Equal("HAPPY HOLIDAYS", cover.TextBoxTitle.Text)
                                           Press(cover, "Cancel")
                                       End Sub))
    End Sub
End Class
