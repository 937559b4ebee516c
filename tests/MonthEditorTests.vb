''' <summary>
''' Exercises the month editor Form2, which opens for page list indexes 1 to 13 on the main form.
''' The tests save a page with day entries and reopen it, require a picture before saving, and find
''' where day text lands on the saved page by its blue pixels through TextCell. They also show that
''' index 13 belongs to January of the next year, that setups holding non-plain values are ignored,
''' and that files in the icons folder join the icon strip. The pixel checks rely on the saved
''' page's fixed 2400 x 4125 layout.
''' </summary>
Public Class MonthEditorTests
    Inherits ProgramTest

    <Fact>
    Public Sub OkSaveWritesThePageAndTheSetupAndReopeningRestoresThem()
        Dim frm As Form1 = StartWithProject()
        Answering(Sub() frm.ListBox1.SelectedIndex = 1,
                  WithPhoto(Of Form2)("Select Picture", Function(ed) ed.PictureBox1,
                                      Sub(ed)
                                          ' Panel2 holds 11 controls while the icons folder has no
                                          ' added file; the icon test expects 12 after adding one.
                                          Assert.Equal(11, ed.Panel2.Controls.Count)
                                          ed.TextBoxDescription.Text = "Lake"
                                          ' A text with a comma and a semicolon must come back
                                          ' whole after saving and reopening, as the check on
                                          ' Entries below shows.
                                          Enter(ed, New Date(Year, 1, 5), "Fair, dry; warm")
                                          ' The click gives the current entry, day 5, icon index
                                          ' 3; day 31 gets no click and keeps -1.
                                          ClickOn(ed.Panel2.Controls(3))
                                          Enter(ed, New Date(Year, 1, 31), "Party")
                                          Press(ed, "OK Save")
                                      End Sub))

        AssertSaved("cal_A1.jpg", "cal_1.xml")
        ' Index 1 is still selected, so another page is opened and cancelled to let the next
        ' selection of index 1 raise a change.
        Answering(Sub() frm.ListBox1.SelectedIndex = 2, OnForm(Of Form2)(Sub(ed) Press(ed, "Cancel")))
        Answering(Sub() frm.ListBox1.SelectedIndex = 1,
                  OnForm(Of Form2)(Sub(ed)
                                       Assert.Equal("Lake", ed.TextBoxDescription.Text)
                                       Assert.NotNull(ed.PictureBox1.Image)
                                       Assert.True(ed.ButtonZoomIn.Enabled)
                                       ' Each line is "day text icon index", so "31 Party -1" is
                                       ' an entry without an icon.
                                       Assert.Equal({"5 Fair, dry; warm 3", "31 Party -1"}, Entries(ed))
                                       Press(ed, "Cancel")
                                   End Sub))
        Assert.True(frm.Enabled)
    End Sub

    <Fact>
    Public Sub OkSaveWithoutAPictureAsksForOneAndWritesNothing()
        Dim frm As Form1 = StartWithProject()
        Answering(Sub() frm.ListBox1.SelectedIndex = 1,
                  OnForm(Of Form2)(Sub(ed) Press(ed, "OK Save")),
                  Box("Select a Picture", "OK"),
                  OnForm(Of Form2)(Sub(ed) Press(ed, "Cancel")))
        ' Only cal.proj matches, so the refused OK Save and the Cancel wrote nothing.
        Assert.Equal({Saved("cal.proj")}, Directory.GetFiles(dir, "cal*"))
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub ThePagePutsTheFirstInTheColumnOfItsWeekday(ByVal monday As Boolean)
        ' The flag chooses whether the project's weeks start on Monday or on Sunday.
        Dim frm As Form1 = StartWithProject(monday)
        Dim first As New Date(Year, 3, 1)
        Answering(Sub() frm.ListBox1.SelectedIndex = 3,
                  WithPhoto(Of Form2)("Select Picture", Function(ed) ed.PictureBox1,
                                      Sub(ed)
                                          Enter(ed, first, "One")
                                          Press(ed, "OK Save")
                                      End Sub))
        ' DayOfWeek counts Sunday as 0, so a Monday-first page shifts every day by 6 mod 7: a
        ' Wednesday (3) goes to column 2, and a Sunday (0) to column 6.
        Dim column As Integer = If(monday, (first.DayOfWeek + 6) Mod 7, first.DayOfWeek)
        ' The first of March always lies in the page's top row, so only the column varies.
        Assert.Equal(New Point(column, 0), TextCell(Saved("cal_A3.jpg")))
    End Sub

    <Fact>
    Public Sub OnTheFourteenthEntryADayCanBePickedAndItsTextIsListedAndDrawnUnderTheNextYear()
        Dim frm As Form1 = StartWithProject()
        ' Index 13 is January of the year after the project's year, so the picked day lies in that
        ' year.
        Dim day As New Date(Year + 1, 1, 15)
        Answering(Sub() frm.ListBox1.SelectedIndex = 13,
                  WithPhoto(Of Form2)("Select Picture", Function(ed) ed.PictureBox1,
                                      Sub(ed)
                                          Enter(ed, day, "Trip")
                                          ' The list shows only the day of the month, 15, though
                                          ' the date is in the next year.
                                          Assert.Equal({"15 Trip -1"}, Entries(ed))
                                          Press(ed, "OK Save")
                                      End Sub))
        ' With a Sunday-first week, the cell number is Jan 1's weekday plus 14 days; if Jan 1 is a
        ' Thursday (4), cell 18 gives column 4, row 2.
        Dim cell As Integer = New Date(Year + 1, 1, 1).DayOfWeek + 14
        Assert.Equal(New Point(cell Mod 7, cell \ 7), TextCell(Saved("cal_B7-0.jpg")))
        ' January of the project's year is saved without entries, so its header can be compared
        ' with the next year's page.
        Answering(Sub() frm.ListBox1.SelectedIndex = 1,
                  WithPhoto(Of Form2)("Select Picture", Function(ed) ed.PictureBox1, Sub(ed) Press(ed, "OK Save")))
        ' The header corners differ, so the two pages draw different years.
        Assert.NotEqual(YearInTheHeader("cal_A1.jpg"), YearInTheHeader("cal_B7-0.jpg"))
    End Sub

    ''' <summary>The pixels of the header's corner that shows the page's year.</summary>
    Private Function YearInTheHeader(ByVal page As String) As Integer()
        ' Reads a 390 x 180 block starting at (2000, 2200) row by row: i Mod 390 is the x offset
        ' and i \ 390 the y offset.
        Using bmp As New Bitmap(Saved(page))
            Return Enumerable.Range(0, 180 * 390).Select(Function(i) bmp.GetPixel(2000 + i Mod 390, 2200 + i \ 390).ToArgb()).ToArray()
        End Using
    End Function

    <Fact>
    Public Sub ASetupFileThatHoldsMoreThanPlainValuesIsNotLoaded()
        Dim frm As Form1 = StartWithProject()
        WriteSoap("cal_1.xml", New Hashtable From {{"PictDescr", "Refused"}, {"List", New ArrayList}})
        Answering(Sub() frm.ListBox1.SelectedIndex = 1,
                  OnForm(Of Form2)(Sub(ed)
                                       ' An empty description means nothing was taken from the
                                       ' refused setup file.
                                       Assert.Equal("", ed.TextBoxDescription.Text)
                                       Press(ed, "Cancel")
                                   End Sub))
    End Sub

    <Fact>
    Public Sub DayTextIconCancelIconAndListClicksShowInTheListOfEntries()
        Dim frm As Form1 = StartWithProject()
        Answering(Sub() frm.ListBox1.SelectedIndex = 2,
                  OnForm(Of Form2)(Sub(ed)
                                       Enter(ed, New Date(Year, 2, 10), "Gym")
                                       Assert.Equal({"10 Gym -1"}, Entries(ed))
                                       ' Clicking icon 2 while day 10 is current sets that entry's
                                       ' icon, and ButtonCancelIcon sets it back to -1.
                                       ClickOn(ed.Panel2.Controls(2))
                                       Assert.Equal({"10 Gym 2"}, Entries(ed))
                                       ed.ButtonCancelIcon.PerformClick()
                                       Assert.Equal({"10 Gym -1"}, Entries(ed))
                                       ' Moving to day 20 takes the calendar away from day 10, so
                                       ' the list click below must bring day 10 and its text back.
                                       Enter(ed, New Date(Year, 2, 20), "")
                                       ed.ListView1.Items(0).Selected = True
                                       ClickOn(ed.ListView1)
                                       Assert.Equal(10, ed.MonthCalendar1.SelectionStart.Day)
                                       Assert.Equal("Gym", ed.TextBox1.Text)
                                       Press(ed, "Cancel")
                                   End Sub))
    End Sub

    <Fact>
    Public Sub AnIconInTheIconsFolderJoinsTheIconStrip()
        Dim frm As Form1 = StartWithProject()
        ' The icon goes into the icons folder under Application.StartupPath, and the Finally block
        ' deletes it so other tests still count 11 controls.
        Dim icon As String = Path.Combine(Application.StartupPath, "icons", "calendartest.png")
        Directory.CreateDirectory(Path.GetDirectoryName(icon))
        Using bmp As New Bitmap(32, 32)
            bmp.Save(icon, Imaging.ImageFormat.Png)
        End Using
        Try
            Answering(Sub() frm.ListBox1.SelectedIndex = 1,
                      OnForm(Of Form2)(Sub(ed)
                                          Assert.Equal(12, ed.Panel2.Controls.Count)
                                          Press(ed, "Cancel")
                                       End Sub))
        Finally
            File.Delete(icon)
        End Try
    End Sub
End Class
