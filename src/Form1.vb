''' <summary>
''' Runs the main window of a calendar builder. The user creates or opens a .proj project, which
''' holds a year and a week-start option, and then picks a page from a list made of the cover and
''' the months. Picking a page opens the cover editor or the month editor as a modal dialog. Project
''' files are written and read as a SOAP-serialized Hashtable with the keys Year and International.
''' The handlers enable the page list only after projectname is set, and they set the shared values
''' xmlfile and selecteddate just before a page dialog is shown.
''' </summary>
Public Class Form1
    Inherits System.Windows.Forms.Form
    Dim frmDay As Form2
    Dim frmCover As FormCover
    Dim ready As Boolean = False

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ready = False
        frmMain = Me
        appname = "Obvodor Calendar Builder"
        Me.Text = appname & " 2.0"
        ready = False
        ListBox1.SelectedIndex = -1
        Dim dd As Date = Now
        Dim ddx As Date
        Dim month As String
        ' Offers the current year through five years ahead, six entries in all, so the next-year
        ' default chosen in ButtonStartNewProject_Click is always in the list.
        For f = dd.Year To dd.Year + 5
            ListBox2.Items.Add(f)
        Next
        ListBox2.SelectedIndex = -1
        ListBox1.Items.Add("Cover")
        For f = 1 To 12
            ' Each step adds 30 days to a fixed OLE Automation day count and keeps only the month
            ' name, formatted in the current culture, so the names follow the user's language.
            ddx = Date.FromOADate(38700 + (f * 30))
            month = ddx.ToString("MMMM")
            ListBox1.Items.Add(month)
        Next
        ' Repeats the first month name so the list has 14 entries, the cover plus 13 months,
        ' matching rows 0 to 13 of matrixx.
        ListBox1.Items.Add(ListBox1.Items(1))
        ' Each matrixx row index equals a ListBox1 index: column 1 holds a label and column 2 a
        ' month name. Row 1 and row 13 are both January, and rows 2 to 12 run from December back
        ' to February.
        matrixx(0, 1) = "A0"
        matrixx(1, 1) = "A1"
        matrixx(2, 1) = "A2"
        matrixx(3, 1) = "A3"
        matrixx(4, 1) = "A4"
        matrixx(5, 1) = "A5"
        matrixx(6, 1) = "A6"
        matrixx(7, 1) = "B1-6"
        matrixx(8, 1) = "B2-5"
        matrixx(9, 1) = "B3-4"
        matrixx(10, 1) = "B4-3"
        matrixx(11, 1) = "B5-2"
        matrixx(12, 1) = "B6-1"
        matrixx(13, 1) = "B7-0"


        matrixx(0, 2) = "Cover"
        matrixx(1, 2) = "January"
        matrixx(2, 2) = "December"
        matrixx(3, 2) = "November"
        matrixx(4, 2) = "October"
        matrixx(5, 2) = "September"
        matrixx(6, 2) = "August"
        matrixx(7, 2) = "July"
        matrixx(8, 2) = "June"
        matrixx(9, 2) = "May"
        matrixx(10, 2) = "April"
        matrixx(11, 2) = "March"
        matrixx(12, 2) = "February"
        matrixx(13, 2) = "January"

        ready = True
        frmDay = New Form2
        ' Cultures that start the week on Monday get option 2 and all others get option 1. The
        ' project file saves option 1's state as International.
        Dim firstdayofweek As Integer = System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.FirstDayOfWeek
        If firstdayofweek = DayOfWeek.Monday Then
            RadioButtonInternational2.Checked = True
        Else
            RadioButtonInternational1.Checked = True
        End If
        ready = True
    End Sub

    Private Sub ButtonStartNewProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStartNewProject.Click
        Dim mesg As String
        ' A disabled year list means a project is already loaded, so re-enabling and clearing it
        ' makes the new project ask for its year again.
        If ListBox2.Enabled = False Then
            ListBox2.Enabled = True
            ListBox2.SelectedIndex = -1
        End If
        If ListBox2.SelectedIndex = -1 Then
            Dim ttod As Date = Now
            ' Before May the default is the current year, and from May onward it is next year.
            ' Setting SelectedItem raises ListBox2_SelectedIndexChanged, which rebuilds the page
            ' list with that year.
            If ttod.Month < 5 Then
                ListBox2.SelectedItem = ttod.Year
                mesg = "Okay to create a calendar for the year " & ttod.Year & "?  If not, click on Cancel button and select the year from the pull-down list."
            Else
                ListBox2.SelectedItem = ttod.Year + 1
                mesg = "Okay to create a calendar for the year " & ttod.Year + 1 & "?  If not, click on Cancel button and select the year from the pull-down list."
            End If
            ' Only Yes proceeds. No and Cancel both leave the handler, and any default year it set
            ' stays selected.
            If MessageBox.Show(mesg, "New Project", MessageBoxButtons.YesNoCancel) <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        Else
            mesg = "Okay to create a calendar for the year " & ListBox2.SelectedItem & "?  If not, click on Cancel button and select the year from the pull-down list."
            If MessageBox.Show(mesg, "New Project", MessageBoxButtons.YesNoCancel) <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        End If
        SaveFileDialog1.Title = "Please specify a File Name for the New Calendar Project"
        SaveFileDialog1.Filter = "Project (*.proj)|*.proj"
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.FilterIndex = 0
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim openfile As String = SaveFileDialog1.FileName
            ' Forces the extension, so "cal.txt" becomes "cal.proj" and a name with no extension
            ' gets one.
            If IO.Path.GetExtension(openfile) <> ".proj" Then
                openfile = IO.Path.Combine(IO.Path.GetDirectoryName(openfile), IO.Path.GetFileNameWithoutExtension(openfile) & ".proj")
            End If
            ' Year is stored as the list item (an Integer) and International as a Boolean.
            ' FileMode.Create overwrites an existing file of the same name.
            Dim caldata As New Hashtable
            caldata.Add("Year", ListBox2.SelectedItem)
            caldata.Add("International", RadioButtonInternational1.Checked)
            Dim fs As New System.IO.FileStream(openfile, System.IO.FileMode.Create)
            Dim con As New System.Runtime.Serialization.StreamingContext(System.Runtime.Serialization.StreamingContextStates.File)
            Dim formatter As New System.Runtime.Serialization.Formatters.Soap.SoapFormatter(Nothing, con)
            formatter.Serialize(fs, caldata)
            fs.Close()
            ' projectname is the full path without the extension, and
            ' ListBox1_SelectedIndexChanged appends "_" plus the page index and ".xml". For
            ' example, C:\cal\home.proj with page 3 gives C:\cal\home_3.xml.
            projectname = IO.Path.Combine(IO.Path.GetDirectoryName(openfile), IO.Path.GetFileNameWithoutExtension(openfile))
            LabelProject.Text = projectname
            ListBox2.Enabled = False
            ListBox1.Enabled = True
        End If
    End Sub

    Private Sub ButtonOpenExistingProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOpenExistingProject.Click
        OpenFileDialog1.Filter = "Project (*.proj)|*.proj"
        OpenFileDialog1.AddExtension = True
        OpenFileDialog1.FilterIndex = 0
        ' AndAlso means FormCover.IsPlainSetupFile runs only after OK is pressed. A file that
        ' fails it is ignored without any message.
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK AndAlso FormCover.IsPlainSetupFile(OpenFileDialog1.FileName) Then
            Dim con As New System.Runtime.Serialization.StreamingContext(System.Runtime.Serialization.StreamingContextStates.File)
            Dim formatter As New System.Runtime.Serialization.Formatters.Soap.SoapFormatter(Nothing, con)
            Dim fs As New System.IO.FileStream(OpenFileDialog1.FileName, System.IO.FileMode.Open)
            Dim caldata As Hashtable
            ' The Finally block closes the stream even when deserialization throws, and the
            ' exception still propagates.
            Try
                caldata = formatter.Deserialize(fs)
            Finally
                fs.Close()
            End Try
            Dim di As DictionaryEntry
            Dim key As String
            ' Keys other than Year and International are ignored, and a missing key leaves its
            ' control unchanged.
            For Each di In caldata
                key = di.Key
                Select Case key
                    Case "Year"
                        ListBox2.SelectedItem = di.Value
                    Case "International"
                        ' Only a value equal to "false" selects option 2; any other value selects
                        ' option 1.
                        If di.Value = "false" Then
                            RadioButtonInternational1.Checked = False
                            RadioButtonInternational2.Checked = True
                        Else
                            RadioButtonInternational1.Checked = True
                            RadioButtonInternational2.Checked = False
                        End If
                End Select
            Next
            ListBox1.Enabled = True
            ListBox2.Enabled = False
            projectname = IO.Path.Combine(IO.Path.GetDirectoryName(OpenFileDialog1.FileName), IO.Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName))
            LabelProject.Text = projectname
        End If
    End Sub

    ''' <summary>
    ''' End stops the process at once without raising the form closing events, unlike the Close menu
    ''' item.
    ''' </summary>
    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        End
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' This is set before the checks below, so xmlfile follows the new index even when the
        ' handler exits early.
        xmlfile = projectname & "_" & frmMain.ListBox1.SelectedIndex & ".xml"
        If ListBox1.SelectedIndex = 0 Then
            frmCover = New FormCover
            frmCover.ShowDialog()
        Else
            Dim m As Integer = ListBox1.SelectedIndex
            Dim y As Integer = ListBox2.SelectedItem
            ' y is 0 when no year is selected, and m is negative when the selection has been
            ' cleared.
            If y = 0 Or m < 0 Then
                Exit Sub
            End If
            ' DateSerial rolls an overflowing month forward, so index 13 gives January 1 of y+1,
            ' matching the last list entry.
            selecteddate = DateSerial(y, m, 1)
            frmDay = New Form2
            frmDay.ShowDialog()
        End If
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.SelectedIndexChanged
        Dim yr As Integer = ListBox2.SelectedItem
        ' For years at or above this cutoff the handler shows a notice and exits without
        ' rebuilding, so the page list keeps its previous entries.
        If yr >= 2011 Then
            Dim mesg As String = "For year " & yr & " and later years, please download upgraded version of the program from www.samplesoftware.example/calendar.html"
            MessageBox.Show(mesg, "Upgrade", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Rebuilds the same 14 entries as Form1_Load, this time with the selected year appended to
        ' each month.
        ListBox1.Items.Clear()
        ListBox1.Items.Add("Cover")
        Dim month As String
        Dim ddx As Date
        For f = 1 To 12
            ddx = Date.FromOADate(38700 + (f * 30))
            month = ddx.ToString("MMMM") & " " & ListBox2.SelectedItem
            ListBox1.Items.Add(month)
        Next
        ddx = Date.FromOADate(38730)
        ' Addition binds tighter than &, so a selected year Y labels this final entry with Y+1.
        month = ddx.ToString("MMMM") & " " & ListBox2.SelectedItem + 1
        ListBox1.Items.Add(month)
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        ' Closes the form through the normal path, so its closing events run.
        Me.Close()
    End Sub

    Private Sub HelpToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem1.Click
        Dim frmhelp As New FormHelp
        frmhelp.ShowDialog()
    End Sub

    Private Sub PrintingInstructionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintingInstructionsToolStripMenuItem.Click
        ' Passes the path of Printing.pdf in the application's startup folder to opendocument.
        opendocument(IO.Path.Combine(Application.StartupPath, "Printing.pdf"))
    End Sub

    Private Sub OtherSoftwareToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OtherSoftwareToolStripMenuItem.Click
        opendocument("http://www.samplesoftware.example")
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Dim msgmain As String = appname
        msgmain &= vbCrLf & "Version Release " & Application.ProductVersion
        msgmain &= vbCrLf & "Provided AS IS wwithout any liabilities."
        msgmain &= vbCrLf & "Software: Copyright 2006 Sample Software Inc/J. Doe.  All Rights Reserved."
        msgmain &= vbCrLf & vbCrLf & "www.samplesoftware.example "
        MessageBox.Show(msgmain, "About", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub ToolStripStatusLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel1.Click
        opendocument("http://www.samplesoftware.example")
    End Sub

End Class
