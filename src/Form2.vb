Imports System.IO.Ports
Imports System.IO
Imports System.IO.StringReader
Imports System.Drawing.Imaging
Imports System.Runtime.Serialization.Formatters
Imports System.Runtime.Serialization.Formatters.Soap
Imports System.Runtime.Serialization

Imports System.Drawing.Drawing2D

''' <summary>
''' Edits one calendar page (a picture cropped by dragging and zooming, a description, and a note
''' and icon per day) and renders it all into one JPEG.
''' </summary>
Public Class Form2

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Holds one PictureBox per icon loaded in Form2_Load. A box's index here equals its image's
    ''' index in ImageList1, which PictureBoxIconUtility_Click relies on.
    ''' </summary>
    Dim pict(99) As PictureBox
    ''' <summary>
    ''' Day of month, and so row of text_array, that the text box and icon box currently edit.
    ''' MonthCalendar1_DateChanged sets it from the calendar.
    ''' </summary>
    Dim selectedday As Integer
    Dim DragAction As Boolean
    ''' <summary>
    ''' Mouse position inside PictureBox1 when the button went down, used as the anchor for each
    ''' drag step.
    ''' </summary>
    Dim drag_startx, drag_starty As Integer
    Public bmp_picture As Bitmap
    ''' <summary>
    ''' Scale from pixels of the loaded bitmap to pixels of PictureBox1. Zooming, cropping and the
    ''' saved settings all go through it: r = 0.5 shows a 1000-pixel-wide photo 500 pixels wide.
    ''' </summary>
    Dim r As Single = 1
    Dim fnt_small As Font
    Dim br_small As SolidBrush
    Dim bmp As Bitmap
    Dim g As Graphics
    Dim fnt As Font
    Dim br As SolidBrush
    Dim sz As SizeF
    ''' <summary>
    ''' w and h are the size of one day cell on the calendar bitmap, and cells are laid out with a
    ''' 30-pixel gap. headerheight is the space kept above the first row for the title band and the
    ''' weekday letters.
    ''' </summary>
    Dim w As Integer = 300
    Dim h As Integer = 232
    Dim headerheight As Integer = 360
    Dim bmp_calendar As Bitmap
    Dim gmain As Graphics
    ''' <summary>
    ''' Background of each day cell and colour of the ordinary weekday letters.
    ''' </summary>
    Dim clr As Color = Color.FromKnownColor(KnownColor.ControlDark)
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Width = 160
        TextBox1.Height = 72
        Panel1.Width = 178
        Panel1.Height = 145

        ' Places Label7 and Label8 4 pixels below the calendar top, at 144 and 4 pixels in from
        ' its left edge, and brings them in front of it.
        Label7.Top = MonthCalendar1.Top + 4
        Label8.Top = MonthCalendar1.Top + 4
        Label7.BringToFront()
        Label8.Left = MonthCalendar1.Left + 4
        Label7.Left = MonthCalendar1.Left + 144
        Label8.BringToFront()

        'initialize arrays with empty values
        Dim i As Integer
        ' Each row of text_array is a day: column 0 holds its note text and column 1 its icon
        ' index as a string, and both are empty when absent.
        For i = 0 To text_array.GetUpperBound(0)
            text_array(i, 0) = ""
            text_array(i, 1) = ""
        Next i

        ' fnt and br draw the large day numbers and month name, while fnt_small and br_small draw
        ' the notes inside a cell. createcell and createcalendarpage use them, so they must exist
        ' before any page is built.
        fnt = New Font("Times New Roman", 88, FontStyle.Bold)
        br = New SolidBrush(Color.White)
        fnt_small = New Font("Comic Sans MS", 24)
        br_small = New SolidBrush(Color.Blue)

        ' For index 13 the year added to the title is the selected year plus one; every other
        ' index uses the year as selected.
        If frmMain.ListBox1.SelectedIndex = 13 Then
            GroupBoxPicture.Text = "Picture for " & matrixx(frmMain.ListBox1.SelectedIndex, 2) & " " & frmMain.ListBox2.SelectedItem + 1
        Else
            GroupBoxPicture.Text = "Picture for " & matrixx(frmMain.ListBox1.SelectedIndex, 2) & " " & frmMain.ListBox2.SelectedItem
        End If

        MonthCalendar1.SetDate(selecteddate)

        ' Every image file that loads from the icons folder beside the executable becomes an icon.
        ' Files that fail to load are skipped by the inner Catch, and a missing folder is created.
        Try
            Dim icons_path As String = Path.Combine(Application.StartupPath(), "icons")
            If Directory.Exists(icons_path) Then
                Dim icons_array() As String = Directory.GetFiles(icons_path)
                Dim stFile As String
                Dim fil As Integer
                Dim img As Image
                For fil = 0 To icons_array.Length - 1
                    stFile = icons_array(fil)
                    Try
                        img = Image.FromFile(stFile)
                        ImageList1.Images.Add(img)
                        img.Dispose()
                    Catch ex As Exception
                    End Try
                Next
            Else
                Directory.CreateDirectory(icons_path)
            End If
        Catch ex As Exception

        End Try
        ' Icon boxes sit in one row 40 pixels apart, so icon 3 starts at x = 122.
        For i = 0 To ImageList1.Images.Count - 1
            pict(i) = New PictureBox()
            pict(i).Top = 2
            pict(i).Left = 2 + i * 40
            pict(i).Width = 32
            pict(i).Height = 32
            pict(i).Show()
            pict(i).Visible = True
            AddHandler pict(i).Click, AddressOf PictureBoxIconUtility_Click
            pict(i).Image = ImageList1.Images(i)
            Panel2.Controls.Add(pict(i))
        Next i
        Application.DoEvents()
        ' Settings are read only after ImageList1 is filled, because the stored icon indices and
        ' the list view's small images point into it.
        openXML()

        ' The form opens showing day 1's note and icon; a negative stored index leaves the icon
        ' box unchanged.
        If text_array(1, 1) <> "" Then
            Dim iconindex As Integer = CInt(text_array(1, 1))
            If iconindex >= 0 Then
                PictureBoxIcon.Image = ImageList1.Images(iconindex)
            End If
        Else
            PictureBoxIcon.Image = Nothing
        End If

        If text_array(1, 0) <> "" Then
            TextBox1.Text = text_array(1, 0)
        Else
            TextBox1.Text = ""
        End If
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Closes without building the page or writing the settings file.
        TextBox1.Text = ""
        Me.Close()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The page cannot be built without a picture, because the crop below reads from
        ' bmp_picture.
        If PictureBox1.Image Is Nothing Then
            MessageBox.Show("Please select a picture for the month.", "Select a Picture", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Try

                Dim rct_src As Rectangle
                Dim rct_target As Rectangle
                Dim textimage As Integer
                Const space As Integer = 40


                ' Vertical layout of the 2400 x 4125 page: picture from y = 40 to 1990,
                ' description text at y = 1990, calendar from y = 2175, page number near the
                ' bottom right corner.
                textimage = 1950

                If bmp_month IsNot Nothing Then bmp_month.Dispose()
                bmp_month = New Bitmap(2400, 4125, Imaging.PixelFormat.Format24bppRgb)
                Dim g As Graphics = Graphics.FromImage(bmp_month)
                g.Clear(Color.White)

                'draw picture
                rct_src = New Rectangle((0 - PictureBox1.Left) / r, (0 - PictureBox1.Top) / r, Panel1.Width / r, Panel1.Height / r)

                ' The crop is the part of the picture visible inside Panel1, turned back into
                ' bitmap pixels by dividing by r. With PictureBox1 at (-50, -20) and r = 0.5 it
                ' starts at (100, 40) and is 356 x 290. Panel1 (178 x 145) and the target (2400 x
                ' 1950) have nearly the same proportions, so the crop is stretched very little.
                rct_target = New Rectangle(0, space, bmp_month.Width, textimage)
                g.DrawImage(bmp_picture, rct_target, rct_src, GraphicsUnit.Pixel)

                'draw description text
                Dim fnt As New Font("Microsoft Sans Serif", 30)
                Dim brush As SolidBrush

                brush = New SolidBrush(Color.Black)

                g.DrawString(TextBoxDescription.Text, fnt, brush, 0, textimage + space)

                bmp_picture.Dispose()
                ' updatedata runs first, then createcalendarpage draws bmp_calendar from
                ' text_array, and the block below copies that bitmap onto the page.
                updatedata()
                createcalendarpage()
                Application.DoEvents()


                'draw calendar
                Dim rct_calendar_src As New Rectangle(0, 0, bmp_calendar.Width, bmp_calendar.Height)
                ' The calendar keeps its own height but is stretched from 2280 to the page's 2400
                ' pixels of width.
                Dim rct_calendar_target As Rectangle = New Rectangle(0, 2175, bmp_month.Width, bmp_calendar.Height)
                g.DrawImage(bmp_calendar, rct_calendar_target, rct_calendar_src, GraphicsUnit.Pixel)

                'draw page number
                Dim strCount As String = matrixx(frmMain.ListBox1.SelectedIndex, 1)
                fnt = New Font("Microsoft Sans Serif", 20)
                g.DrawString(strCount, fnt, brush, bmp_month.Width - 96, bmp_month.Height - 88)

                Dim filenamebmp As String

                filenamebmp = projectname & "_" & strCount & ".jpg"

                ' 300 dpi only sets the resolution stored in the JPEG. The pixel size stays 2400 x
                ' 4125, which prints at 8 by 13.75 inches.
                bmp_month.SetResolution(300, 300)

                bmp_month.Save(filenamebmp, ImageFormat.Jpeg)

                opendocument(filenamebmp)

                g.Dispose()
                bmp_calendar.Dispose()
                bmp_month.Dispose()

                ' Settings are saved last, after the image is written. Any exception in the block
                ' is shown, and the form still closes.
                saveXML()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Me.Close()

        End If
    End Sub
    Private Sub ButtonCancelIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancelIcon.Click
        PictureBoxIcon.Image = Nothing
        ' Removing the icon also stores the current text, so both columns for the day match the
        ' form before the list is refreshed.
        text_array(selectedday, 0) = TextBox1.Text
        text_array(selectedday, 1) = ""
        updatedata()
    End Sub
    Private Sub PictureBoxIconUtility_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxIconsUtility.Click
        ' The clicked box's position in pict is its image's index in ImageList1, and that index is
        ' stored as text in column 1 of the selected day.
        Dim idx As Integer = Array.IndexOf(pict, sender)
        PictureBoxIcon.Image = ImageList1.Images(idx)
        text_array(selectedday, 1) = idx
        text_array(selectedday, 0) = TextBox1.Text
        updatedata()
    End Sub
    Private Sub ButtonZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonZoomOut.Click
        ' Each click scales by 5%. The shown image is always remade from the full bitmap at the
        ' new size, so repeated zooming does not add blur, and the old image is disposed first.
        r = r / 1.05
        PictureBox1.Width = bmp_picture.Width * r
        PictureBox1.Height = bmp_picture.Height * r
        PictureBox1.Image.Dispose()
        PictureBox1.Image = bmp_picture.GetThumbnailImage(PictureBox1.Width, PictureBox1.Height, Nothing, Nothing)
    End Sub
    Private Sub ButtonZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonZoomIn.Click
        r = r * 1.05
        PictureBox1.Width = bmp_picture.Width * r
        PictureBox1.Height = bmp_picture.Height * r
        PictureBox1.Image.Dispose()
        PictureBox1.Image = bmp_picture.GetThumbnailImage(PictureBox1.Width, PictureBox1.Height, Nothing, Nothing)
    End Sub
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        DragAction = True
        drag_startx = e.X
        drag_starty = e.Y
    End Sub
    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        If DragAction = True Then
            ' e.X is measured inside PictureBox1, which moves with the mouse, so its difference
            ' from the press point is the step since the last move and the same picture point
            ' stays under the cursor.
            PictureBox1.Left = PictureBox1.Left + (e.X - drag_startx)
            PictureBox1.Top = PictureBox1.Top + (e.Y - drag_starty)
        End If
    End Sub
    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        DragAction = False
    End Sub
    Private Sub ButtonSelectPicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectPicture.Click
        selectpicture()

    End Sub
    Sub selectpicture()
        OpenFileDialog1.Filter = "JPEG Files (*jpg)|*.jpg|All Files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 0
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                If bmp_picture IsNot Nothing Then bmp_picture.Dispose()
                bmp_picture = New Bitmap(OpenFileDialog1.FileName)
                ' The starting scale makes the picture 1.5 times as wide as Panel1, leaving room
                ' to drag it when choosing the crop. A 1000-pixel-wide photo gets r = 0.267 and is
                ' shown 267 pixels wide.
                r = Panel1.Width / bmp_picture.Width * 1.5

                PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
                PictureBox1.Width = bmp_picture.Width * r
                PictureBox1.Height = bmp_picture.Height * r
                PictureBox1.Image = bmp_picture.GetThumbnailImage(PictureBox1.Width, PictureBox1.Height, Nothing, Nothing)

                ButtonZoomIn.Enabled = True
                ButtonZoomOut.Enabled = True
            Catch ex As Exception
                MessageBox.Show("Cannot open the file.", "Open Image File", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ButtonZoomIn.Enabled = False
                ButtonZoomOut.Enabled = False
            End Try
        End If
    End Sub
    Sub saveXML()
        ' The Hashtable stores the picture path, its offset and scale in PictureBox1, the
        ' description and all day entries under fixed keys that openXML reads back.
        Dim ht As New Hashtable
        ht.Add("Pict", OpenFileDialog1.FileName)
        ht.Add("Pictx", PictureBox1.Left)
        ht.Add("Picty", PictureBox1.Top)
        ht.Add("PictRatio", r)
        ht.Add("PictDescr", TextBoxDescription.Text)
        Dim s As String
        Dim i As Integer
        ' Day rows from 1 up are packed as text,icon pairs joined by semicolons. The text is
        ' percent-escaped so commas and semicolons inside a note cannot split it: "Hi, you" with
        ' icon 2 becomes "Hi%2C%20you,2". Row 0 is not saved.
        For i = 1 To text_array.GetUpperBound(0)
            s += Uri.EscapeDataString(text_array(i, 0)) & "," & text_array(i, 1) & ";"
        Next i
        ' The trailing separator is removed so Split in openXML yields exactly one piece per day.
        If s.EndsWith(";") Then s = s.Substring(0, s.Length - 1)
        ht.Add("Dates", s)

        ' FileMode.Create replaces any earlier settings file.
        Dim fs As New FileStream(xmlfile, FileMode.Create)
        Dim ctx As New StreamingContext(StreamingContextStates.File)
        Dim formatter As New SoapFormatter(Nothing, ctx)
        formatter.Serialize(fs, ht)
        fs.Close()
    End Sub
    Sub openXML()
        Dim s As String
        Dim key As String
        Dim i As Integer
        ' text_array is cleared first, so days missing from the file end up empty rather than
        ' keeping older values.
        For i = 0 To text_array.GetUpperBound(0)
            text_array(i, 0) = ""
            text_array(i, 1) = ""
        Next i
        ListView1.Clear()
        ListView1.Columns.Add("Icon", 40, HorizontalAlignment.Left)
        ListView1.Columns.Add("Day", 40, HorizontalAlignment.Left)
        ListView1.Columns.Add("Text", 90, HorizontalAlignment.Left)
        Application.DoEvents()

        ' Defaults apply when the settings file is absent or FormCover.IsPlainSetupFile returns
        ' False for it: no picture, zero offset, scale 1 and no description.
        If Not File.Exists(xmlfile) OrElse Not FormCover.IsPlainSetupFile(xmlfile) Then
            OpenFileDialog1.FileName = ""
            PictureBox1.Left = 0
            PictureBox1.Top = 0
            r = 1
            TextBoxDescription.Text = ""
        Else
            Dim ctx2 As New StreamingContext(StreamingContextStates.File)
            Dim formatter2 As New SoapFormatter(Nothing, ctx2)

            Dim fs2 As New FileStream(xmlfile, FileMode.Open)
            Dim ht2 As Hashtable
            Try
                ' Closing in Finally releases the file even when deserialising fails; the
                ' exception itself still reaches the caller.
                ht2 = formatter2.Deserialize(fs2)
            Finally
                fs2.Close()
            End Try


            Dim de As DictionaryEntry

            ' Keys are matched by name, so their order in the table does not matter, and unknown
            ' keys are ignored.
            For Each de In ht2
                key = CType(de.Key, String)
                Select Case key
                    Case "Pict"
                        OpenFileDialog1.FileName = de.Value
                    Case "Pictx"
                        PictureBox1.Left = de.Value
                    Case "Picty"
                        PictureBox1.Top = de.Value
                    Case "PictRatio"
                        r = de.Value
                    Case "PictDescr"
                        TextBoxDescription.Text = de.Value

                    Case "Dates"
                        s = de.Value
                End Select
            Next
            If s <> "" Then
                ' Piece j of the Dates string goes to day j + 1, matching the order in which
                ' saveXML wrote the days from 1 up.
                Dim days As String() = s.Split(";")
                Dim j As Integer
                For j = 0 To days.GetUpperBound(0)
                    Dim dayx As String() = days(j).Split(",")
                    text_array(j + 1, 0) = Uri.UnescapeDataString(dayx(0))
                    text_array(j + 1, 1) = dayx(1)
                Next
            End If
            Try
                If bmp_picture IsNot Nothing Then bmp_picture.Dispose()
                PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
                ' The picture is reloaded from the saved path at the saved scale. If the file
                ' cannot be opened, the zoom buttons are disabled.
                bmp_picture = New Bitmap(OpenFileDialog1.FileName)
                PictureBox1.Width = bmp_picture.Width * r
                PictureBox1.Height = bmp_picture.Height * r
                PictureBox1.Image = bmp_picture.GetThumbnailImage(PictureBox1.Width, PictureBox1.Height, Nothing, Nothing)
                ButtonZoomIn.Enabled = True
                ButtonZoomOut.Enabled = True
            Catch ex As Exception
                MessageBox.Show("Cannot open the file.", "Open Image File", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ButtonZoomIn.Enabled = False
                ButtonZoomOut.Enabled = False
            End Try
            updatedata()
        End If
    End Sub
    Private Sub MonthCalendar1_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateChanged
        Dim iconindex As Integer
        ' Choosing a date in another month snaps the calendar back to selecteddate, so only days
        ' of this page can be edited.
        If MonthCalendar1.SelectionStart.Month <> selecteddate.Month Then
            MonthCalendar1.SetDate(selecteddate)
        Else
            ' The list is refreshed before selectedday changes, and then the new day's text and
            ' icon are loaded into the editors.
            updatedata()
            selectedday = MonthCalendar1.SelectionStart.Day
            selecteddate = MonthCalendar1.SelectionStart
            TextBox1.Text = text_array(selectedday, 0)
            If text_array(selectedday, 1) <> "" Then
                iconindex = CInt(text_array(selectedday, 1))
                If iconindex >= 0 Then
                    PictureBoxIcon.Image = ImageList1.Images(iconindex)
                End If
            Else
                PictureBoxIcon.Image = Nothing
            End If

        End If


    End Sub
    Sub updatedata()
        ' Clearing also removes the columns, so they are added again on every rebuild.
        ListView1.Clear()
        ListView1.Columns.Add("Icon", 40, HorizontalAlignment.Left)
        ListView1.Columns.Add("Day", 40, HorizontalAlignment.Left)
        ListView1.Columns.Add("Text", 90, HorizontalAlignment.Left)
        ListView1.BeginUpdate()
        Dim x As Integer
        ' Only days 1 to 31 with a note or an icon are listed. A day with an icon shows ImageList1
        ' image idx in the first column.
        For x = 1 To 31
            If text_array(x, 0) <> "" Or text_array(x, 1) <> "" Then
                Dim li As New ListViewItem()
                ListView1.View = View.Details
                ListView1.SmallImageList = ImageList1
                If text_array(x, 1) <> "" Then
                    Dim idx As Integer = CInt(text_array(x, 1))
                    li = ListView1.Items.Add("", idx)
                Else
                    li = ListView1.Items.Add("")
                End If
                li.SubItems.Add(CStr(x))

                li.SubItems.Add(text_array(x, 0))
            End If
        Next x
        ListView1.EndUpdate()
    End Sub
    Sub createcalendarpage()

        Dim brcalendar As SolidBrush
        Dim brtext As SolidBrush
        Dim brwk As SolidBrush
        Dim monthname As String = frmMain.ListBox1.SelectedItem
        Dim yearname As String = frmMain.ListBox2.SelectedItem
        Dim d As Integer = 1
        Dim cellday As Integer = 0
        Dim cell As Integer
        Dim gp As New GraphicsPath
        Dim headers As String

        Try
            ' The list index of the month is passed as the month number, and the year is the
            ' second list's selected item.
            Dim fdate As Date = DateSerial(yearname, frmMain.ListBox1.SelectedIndex, 1)
            Dim numberofdays As Integer = System.DateTime.DaysInMonth(fdate.Year, fdate.Month)

            ' daynumber is the grid cell of day 1. With the international option the week starts
            ' one day later, so the value drops by one and 0 wraps to 6.
            Dim daynumber As Integer = fdate.DayOfWeek
            If frmMain.RadioButtonInternational2.Checked Then
                daynumber -= 1
                If daynumber = -1 Then daynumber = 6
            End If
            If bmp_calendar IsNot Nothing Then bmp_calendar.Dispose()

            ' With w = 300, h = 232 and headerheight = 360 the bitmap is 2280 x 1932: seven
            ' columns, six rows and the header.
            bmp_calendar = New Bitmap(w * 7 + 180, h * 6 + 180 + headerheight, Imaging.PixelFormat.Format24bppRgb)
            gmain = Graphics.FromImage(bmp_calendar)
            gmain.Clear(Color.White)
            ' A gold band 224 pixels high holds the month name in capitals at the left and the
            ' year at x = 1880.
            gmain.FillRectangle(New SolidBrush(Color.Gold), New Rectangle(0, 0, bmp_calendar.Width, 224))
            brcalendar = New SolidBrush(Color.Black)
            brtext = New SolidBrush(clr)
            brwk = New SolidBrush(Color.Orange)

            gmain.DrawString(monthname.ToUpper, fnt, brcalendar, 0, 46)
            Dim pt As New PointF(1880, 24)

            Dim fntyear As Font = New Font("Microsoft Sans Serif", 150, FontStyle.Bold)
            ' The year is drawn as an outline with a 6-pixel black pen. The fill brush has alpha
            ' 0, so the inside stays the gold of the band.
            gp.AddString(fdate.Year, fntyear.FontFamily, fntyear.Style, fntyear.Size, pt, New StringFormat)
            gmain.SmoothingMode = SmoothingMode.AntiAlias
            gmain.DrawPath(New Pen(Color.Black, 6), gp)
            gmain.FillPath(New System.Drawing.SolidBrush(Color.FromArgb(0, Color.White)), gp)

            Dim wk As Integer
            ' Builds seven one-letter headers from seven consecutive dates, named in the current
            ' culture. The run starts one day later when the international option is checked, so
            ' the letters follow the same order as the grid columns.
            For wk = 0 To 6
                If frmMain.RadioButtonInternational2.Checked Then
                    headers += Date.FromOADate(38894 + wk).ToString("ddd").Substring(0, 1)
                Else
                    headers += Date.FromOADate(38893 + wk).ToString("ddd").Substring(0, 1)
                End If
            Next
            Dim grr As Graphics = CreateGraphics()
            Dim letr As String
            Dim szletr As SizeF
            ' Each letter is centred in its 330-pixel column, with its bottom 39 pixels below
            ' headerheight. Columns 5 and 6 (international) or 0 and 6 (otherwise) use the orange
            ' brush.
            For wk = 0 To 6
                letr = headers.Substring(wk, 1)
                szletr = grr.MeasureString(letr, fnt)
                If frmMain.RadioButtonInternational2.Checked Then
                    If wk = 5 Or wk = 6 Then
                        gmain.DrawString(letr, fnt, brwk, (wk * (w + 30)) + (w - szletr.Width) / 2, headerheight - szletr.Height + 39)
                    Else
                        gmain.DrawString(letr, fnt, brtext, (wk * (w + 30)) + (w - szletr.Width) / 2, headerheight - szletr.Height + 39)
                    End If
                Else
                    If wk = 0 Or wk = 6 Then
                        gmain.DrawString(letr, fnt, brwk, (wk * (w + 30)) + (w - szletr.Width) / 2, headerheight - szletr.Height + 39)
                    Else
                        gmain.DrawString(letr, fnt, brtext, (wk * (w + 30)) + (w - szletr.Width) / 2, headerheight - szletr.Height + 39)
                    End If
                End If
            Next

            Dim flg_last As Boolean = False
            ' The grid always has 42 cells, and cells before daynumber or after the last day get
            ' day 0 and are drawn blank. For daynumber 3 in a 30-day month, days 1 to 30 fill
            ' cells 3 to 32 and cells 33 to 41 stay empty.
            For cell = 0 To 41
                If cell >= daynumber Then
                    If d <= numberofdays Then
                        cellday = d
                        d = d + 1
                    Else
                        flg_last = True
                    End If
                End If
                If flg_last Then cellday = 0
                createcell(cell, cellday)
            Next
            grr.Dispose()
            gmain.Dispose()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Sub createcell(ByVal cell As Integer, ByVal d As Integer)
        Dim lineno As Integer
        ' This TextBox is never shown; it only splits the note into lines through its Lines
        ' property.
        Dim txt As New TextBox
        txt.Width = w / 2
        txt.Multiline = True
        txt.WordWrap = True

        'Creates image for a day cell

        Dim strD As String = d.ToString
        bmp = New Bitmap(w, h, Imaging.PixelFormat.Format24bppRgb)
        Dim g As Graphics = Graphics.FromImage(bmp)

        g.Clear(clr)

        Dim rct As Rectangle
        Dim lineindex As Integer

        If d > 0 Then
            sz = g.MeasureString(strD, fnt)
            ' The day number is drawn large near the top right of the cell, and the offsets push
            ' it partly past the cell edge.
            g.DrawString(strD, fnt, br, w - sz.Width + 28, -26)

            Dim entry As String = text_array(d, 0)
            Dim sf As New StringFormat

            If entry <> "" Then
                txt.Text = entry
                ' Lines are drawn from the last one upwards. The last is centred at y = h - 60 =
                ' 172 and each earlier one sits 0.66 of a line height higher, so the note rests at
                ' the bottom of the cell.
                For lineindex = txt.Lines.Length - 1 To 0 Step -1
                    Dim tx As String = txt.Lines(lineindex)
                    sz = g.MeasureString(tx, fnt_small)
                    sf.Alignment = StringAlignment.Center
                    g.DrawString(tx, fnt_small, br_small, w / 2, h - 60 - lineno * sz.Height * 0.66, sf)
                    lineno += 1
                Next lineindex
            End If

            If text_array(d, 1) <> "" Then
                Dim imgNumber As Integer = CInt(text_array(d, 1))
                Dim img As Image = ImageList1.Images(imgNumber)
                ' The day's icon is scaled into a 96-pixel square near the top left.
                rct = New Rectangle(6, 6, 96, 96)
                g.DrawImage(img, rct)
            End If
        End If

        ' The cell number gives the column and row. Cell 9 is column 2, row 1, and lands at (660,
        ' 622) on the calendar bitmap.
        Dim x As Integer = cell Mod 7
        Dim y As Integer = cell \ 7
        ' gmain must already be open on bmp_calendar, so createcell works only while
        ' createcalendarpage is running.
        gmain.DrawImage(bmp, x * (w + 30), y * (h + 30) + headerheight)
        g.Dispose()
        bmp.Dispose()
    End Sub
    Private Sub ListView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.Click
        ' Assumes an item is selected; its second column holds the day number.
        Dim selitem As ListViewItem = ListView1.Items(ListView1.SelectedIndices.Item(0))
        Dim day As Integer
        day = selitem.SubItems(1).Text
        ' Moving the selection raises DateChanged, which loads that day into the editors.
        MonthCalendar1.SelectionStart = DateSerial(MonthCalendar1.SelectionStart.Year, MonthCalendar1.SelectionStart.Month, day)

    End Sub
    Private Sub TextBox1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox1.Validating
        ' Leaving the text box stores its text for the selected day and refreshes the list.
        text_array(selectedday, 0) = TextBox1.Text
        updatedata()
    End Sub
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Clicking the empty picture area opens the file dialog; once a picture is shown, pressing
        ' on it starts a drag instead.
        If PictureBox1.Image Is Nothing Then
            selectpicture()

        End If
    End Sub
    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub

End Class
