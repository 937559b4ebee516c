' Lets the user build a calendar cover page. A picture is chosen, zoomed and dragged inside a
' fixed 320 by 260 panel, and Button1 crops the visible part into a 2400 by 4125 page with gold
' outlined title lines and a description, saved as a 300 dpi JPEG. The ratio r links the on-screen
' preview to the source bitmap, so the zoom buttons, the drag handlers and the render all share it
' along with PictureBox1's Left and Top. The title, picture path, position, ratio and description
' are kept as a SOAP-serialized Hashtable in xmlfile. That table is written after each render and
' read back on load, but only once IsPlainSetupFile accepts the file.
Imports System.IO
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Soap
Imports System.Drawing.Drawing2D
Imports System.Xml

Public Class FormCover

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' DragAction is True only between MouseDown and MouseUp, and drag_startx and drag_starty hold
    ''' the grab point in PictureBox1's own coordinates.
    ''' </summary>
    Dim DragAction As Boolean
    Dim drag_startx, drag_starty As Integer
    Public bmp_picture As Bitmap
    ''' <summary>
    ''' Preview pixels per source pixel; at 0.5 a 1000 pixel wide image shows 500 wide.
    ''' </summary>
    Dim r As Single = 1 'resize ratio
    Dim bmp As Bitmap
    Dim g As Graphics
    Dim fnt As Font
    Dim br As SolidBrush
    Dim sz As SizeF

    Dim w As Integer = 300
    Dim h As Integer = 232
    Dim headerheight As Integer = 360
    Dim gmain As Graphics

    Private Sub FormCover_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The panel is the crop window, and 320:260 matches the 1800:1462 page area used in
        ' Button1_Click, so the crop is not stretched.
        Panel1.Width = 320
        Panel1.Height = 260
        fnt = New Font("Times New Roman", 88, FontStyle.Bold)
        br = New SolidBrush(Color.White)


        'load setup
        If Not File.Exists(xmlfile) Then
            Exit Sub
        End If
        If Not IsPlainSetupFile(xmlfile) Then
            Exit Sub
        End If
        ' Deserialization runs only after IsPlainSetupFile has checked the file's elements and
        ' type attributes.
        Dim context As New StreamingContext(StreamingContextStates.File)
        Dim formatter As New SoapFormatter(Nothing, context)
        Dim fse As New FileStream(xmlfile, FileMode.Open)

        Dim setup As Hashtable
        Try
            setup = formatter.Deserialize(fse)
        Finally
            fse.Close()
        End Try
        Dim de As DictionaryEntry
        ' Unknown keys are ignored, and a missing key leaves that control or r as it was.
        Dim en As IDictionaryEnumerator = setup.GetEnumerator
        While en.MoveNext()
            de = en.Current
            Dim s As String = CStr(de.Key)
            Select Case s
                Case "Pict" : OpenFileDialog1.FileName = CStr(de.Value)
                Case "Pictx" : Me.PictureBox1.Left = CInt(de.Value)
                Case "Picty" : Me.PictureBox1.Top = CInt(de.Value)
                Case "PictRatio" : r = CSng(de.Value)
                Case "PictDescr" : TextBoxDescription.Text = CStr(de.Value)
                Case "Title" : TextBoxTitle.Text = CStr(de.Value)
            End Select
        End While

        Try
            'resize image to fit the window
            If Not bmp_picture Is Nothing Then bmp_picture.Dispose()
            PictureBox1.SizeMode = PictureBoxSizeMode.Normal
            ' The picture is reopened from the saved path and scaled by the saved ratio, and Pictx
            ' and Picty were applied above, so the preview returns to the same crop.
            bmp_picture = New Bitmap(OpenFileDialog1.FileName)
            PictureBox1.Width = CInt(bmp_picture.Width * r)
            PictureBox1.Height = CInt(bmp_picture.Height * r)
            ' The preview is a separate scaled copy, while bmp_picture keeps full resolution for
            ' the crop.
            PictureBox1.Image = bmp_picture.GetThumbnailImage(PictureBox1.Width, PictureBox1.Height, Nothing, Nothing)
            ButtonZoomIn.Enabled = True
            ButtonZoomOut.Enabled = True
        Catch ex As Exception
            MessageBox.Show("Cannot open the file.", "Open Image File", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If PictureBox1.Image Is Nothing Then
            MessageBox.Show("Please select a picture for the month.", "Select a Picture", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If TextBoxTitle.Text.Trim() = "" Then
            MessageBox.Show("Please enter the title (greeting) for the cover page, for example 'HAPPY HOLIDAYS, MERRY CHRISTMAS, HAPPY NEW YEAR, etc.", "Title Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Try 'for the whole button
            ' These local sizes shadow the fields and give the picture's area on the page, 6
            ' inches wide at 300 dpi.
            Dim w As Integer = 1800
            Dim h As Integer = 1462
            If Not bmp_month Is Nothing Then bmp_month.Dispose()
            bmp_month = New Bitmap(2400, 4125, Imaging.PixelFormat.Format24bppRgb)
            gmain = Graphics.FromImage(bmp_month)
            gmain.Clear(Color.White)

            Dim srcrect As Rectangle
            ' Maps the panel's visible window back to source pixels. With r = 0.5 and the box at
            ' Left -40, Top -20, the rectangle is (80, 40, 640, 520), which is then drawn into
            ' 1800 by 1462.
            srcrect = New Rectangle(CInt((-PictureBox1.Left) / r), CInt((-PictureBox1.Top) / r), CInt(Panel1.Width / r), CInt(Panel1.Height / r))
            Dim destrect As New Rectangle(300, 320, w, h)
            gmain.DrawImage(bmp_picture, destrect, srcrect, GraphicsUnit.Pixel)

            'do the description 
            Dim fnt As Font = New Font("Microsoft Sans Serif", 30)
            Dim br As SolidBrush = New SolidBrush(Color.Black)
            ' The description starts directly under the picture, at y = 1462 + 320 = 1782.
            gmain.DrawString(TextBoxDescription.Text, fnt, br, 300, h + 320)

            'do the upper title line
            Dim gp As GraphicsPath = New GraphicsPath
            Dim fnts As Font = New Font("Microsoft Sans Serif", 180, FontStyle.Bold)
            Dim pt As PointF = New PointF(0, 0)
            ' The string is first added at the origin only to measure its width; the path is then
            ' reset and rebuilt at the centred x. A 2000 wide line starts at (2400 - 2000) / 2 =
            ' 200.
            gp.AddString(frmMain.ListBox2.SelectedItem, fnts.FontFamily, fnts.Style, fnts.Size, pt, New StringFormat)
            Dim textbounds As RectangleF
            textbounds = gp.GetBounds
            Dim textwidth As Single
            textwidth = textbounds.Width
            gp.Reset()
            pt = New PointF((2400 - textwidth) / 2, h + 360)
            gp.AddString(frmMain.ListBox2.SelectedItem, fnts.FontFamily, fnts.Style, fnts.Size, pt, New StringFormat)
            gmain.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            ' The outline is drawn before the fill, so the gold covers the inner half of the 6
            ' pixel pen.
            gmain.DrawPath(New Pen(Color.Black, 6), gp)
            gmain.FillPath(New SolidBrush(Color.Gold), gp)

            'do the title
            gp.Reset()
            fnts = New Font("Microsoft Sans Serif", 120, FontStyle.Bold)
            pt = New PointF(0, 0)
            gp.AddString(TextBoxTitle.Text, fnts.FontFamily, fnts.Style, fnts.Size, pt, New StringFormat)
            textbounds = gp.GetBounds
            textwidth = textbounds.Width
            ' A limit of 2320 leaves at least 40 pixels at each side of the 2400 page. On failure
            ' nothing is saved and the form stays open.
            If textwidth > 2320 Then
                MessageBox.Show("The Title text is too long; please shorten it.", "Title Text", MessageBoxButtons.OK, MessageBoxIcon.Error)
                gmain.Dispose()
                Exit Sub
            End If
            gp.Reset()
            ' The title sits near the top, above the picture, which starts at y = 320.
            pt = New PointF((2400 - textwidth) / 2, 128)
            gp.AddString(TextBoxTitle.Text, fnts.FontFamily, fnts.Style, fnts.Size, pt, New StringFormat)
            gmain.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            gmain.DrawPath(New Pen(Color.Black, 6), gp)
            gmain.FillPath(New SolidBrush(Color.Gold), gp)

            bmp_picture.Dispose()

            Dim fileprint As String = projectname & "_A0.jpg"
            ' At 300 dpi the 2400 by 4125 page prints as 8 by 13.75 inches.
            bmp_month.SetResolution(300, 300)
            bmp_month.Save(fileprint, Imaging.ImageFormat.Jpeg)
            ' This opens the page in the program associated with JPEG files.
            opendocument(fileprint)

            gmain.Dispose()
            bmp_month.Dispose()

            'now save the setup
            Dim hash As New Hashtable
            ' These keys must match the Select Case in FormCover_Load for the setup to be
            ' restored.
            hash.Add("Title", TextBoxTitle.Text)
            hash.Add("Pict", OpenFileDialog1.FileName)
            hash.Add("Pictx", PictureBox1.Left)
            hash.Add("Picty", PictureBox1.Top)
            hash.Add("PictRatio", r)
            hash.Add("PictDescr", TextBoxDescription.Text)
            ' FileMode.Create replaces any earlier setup file.
            Dim fs As New FileStream(xmlfile, FileMode.Create)
            Dim context2 As New StreamingContext(StreamingContextStates.File)
            Dim formatter As New SoapFormatter(Nothing, context2)
            formatter.Serialize(fs, hash)
            fs.Close()

            ' bmp_picture was disposed before saving, so it is reopened here to make the preview
            ' and zoom usable again.
            Try
                'resize image to fit the window
                If Not bmp_picture Is Nothing Then bmp_picture.Dispose()
                PictureBox1.SizeMode = PictureBoxSizeMode.Normal
                bmp_picture = New Bitmap(OpenFileDialog1.FileName)
                PictureBox1.Width = CInt(bmp_picture.Width * r)
                PictureBox1.Height = CInt(bmp_picture.Height * r)
                PictureBox1.Image = bmp_picture.GetThumbnailImage(PictureBox1.Width, PictureBox1.Height, Nothing, Nothing)
                ButtonZoomIn.Enabled = True
                ButtonZoomOut.Enabled = True
            Catch ex As Exception
                MessageBox.Show("Cannot open the file.", "Open Image File", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ButtonZoomIn.Enabled = False
                ButtonZoomOut.Enabled = False
            End Try

        Catch ex As Exception
            ' Any failure in the render or save is shown, and the form still closes below.
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ButtonZoomIn.Enabled = False
            ButtonZoomOut.Enabled = False
        End Try

        Me.Close()
    End Sub

    Private Sub ButtonZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonZoomOut.Click
        ' Zooming steps by 5 percent: a 1000 pixel wide image shows 952 wide after one zoom out
        ' from r = 1, or 1050 after one zoom in. Both handlers need bmp_picture and
        ' PictureBox1.Image set, which the load paths do before enabling these buttons.
        r /= 1.05
        PictureBox1.Width = CInt(bmp_picture.Width * r)
        PictureBox1.Height = CInt(bmp_picture.Height * r)
        ' The old thumbnail is released before its replacement is assigned.
        PictureBox1.Image.Dispose()
        PictureBox1.Image = bmp_picture.GetThumbnailImage(PictureBox1.Width, PictureBox1.Height, Nothing, Nothing)
    End Sub

    Private Sub ButtonZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonZoomIn.Click
        r *= 1.05
        PictureBox1.Width = CInt(bmp_picture.Width * r)
        PictureBox1.Height = CInt(bmp_picture.Height * r)
        PictureBox1.Image.Dispose()
        PictureBox1.Image = bmp_picture.GetThumbnailImage(PictureBox1.Width, PictureBox1.Height, Nothing, Nothing)
    End Sub

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        DragAction = True
        drag_startx = e.X
        drag_starty = e.Y
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        If Not DragAction Then Exit Sub
        ' e.X is relative to the moving box, so adding the offset from the fixed grab point keeps
        ' the same image point under the cursor. A negative Left exposes the right part of the
        ' image, which the crop in Button1_Click reads.
        PictureBox1.Left = PictureBox1.Left + (e.X - drag_startx)
        PictureBox1.Top = PictureBox1.Top + (e.Y - drag_starty)
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        DragAction = False
    End Sub

    Private Sub ButtonSelectPicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectPicture.Click
        OpenFileDialog1.Filter = "JPEG Files (*jpg)|*.jpg|All Files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 0
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Try
            If Not bmp_picture Is Nothing Then bmp_picture.Dispose()
            bmp_picture = New Bitmap(OpenFileDialog1.FileName)
            ' The new picture starts at 1.5 times the panel width. For a 2000 pixel wide image, r
            ' = 320 / 2000 * 1.5 = 0.24, giving a 480 wide preview.
            r = CSng(Panel1.Width / bmp_picture.Width * 1.5)
            PictureBox1.SizeMode = PictureBoxSizeMode.Normal
            PictureBox1.Width = CInt(bmp_picture.Width * r)
            PictureBox1.Height = CInt(bmp_picture.Height * r)
            PictureBox1.Image = bmp_picture.GetThumbnailImage(PictureBox1.Width, PictureBox1.Height, Nothing, Nothing)
            ButtonZoomIn.Enabled = True
            ButtonZoomOut.Enabled = True
        Catch ex As Exception
            MessageBox.Show("Cannot open the file.", "Open Image File", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ButtonZoomIn.Enabled = False
            ButtonZoomOut.Enabled = False
        End Try
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    'A setup or project file holds only a Hashtable of strings and numbers; accept nothing else.
    Friend Shared Function IsPlainSetupFile(ByVal path As String) As Boolean
        ' Elements and type references may only use these namespaces, and the collections
        ' namespace is allowed only for Hashtable.
        Const envNs As String = "http://schemas.xmlsoap.org/soap/envelope/"
        Const encNs As String = "http://schemas.xmlsoap.org/soap/encoding/"
        Const xsdNs As String = "http://www.w3.org/2001/XMLSchema"
        Const xsiNs As String = "http://www.w3.org/2001/XMLSchema-instance"
        Const collectionsNs As String = "http://schemas.microsoft.com/clr/ns/System.Collections"
        Dim doc As New XmlDocument()
        ' With no resolver, loading fetches no external DTDs or entities.
        doc.XmlResolver = Nothing
        Try
            doc.Load(path)
        Catch ex As XmlException
            ' Malformed XML is rejected, while other errors such as an unreadable file propagate
            ' to the caller.
            Return False
        End Try
        ' Each element must be unqualified, in the SOAP envelope or encoding namespace, or be a
        ' Hashtable in the collections namespace.
        For Each node As XmlNode In doc.SelectNodes("//*")
            Dim ns As String = node.NamespaceURI
            If ns = collectionsNs Then
                If node.LocalName <> "Hashtable" Then Return False
            ElseIf ns <> "" AndAlso ns <> envNs AndAlso ns <> encNs Then
                Return False
            End If
            For Each attr As XmlAttribute In node.Attributes
                Dim typeName As String = Nothing
                ' An xsi:type or SOAP-ENC:arrayType value names a type by prefix. For example,
                ' "xsd:string" passes when xsd is bound to XML Schema, but any prefix bound to
                ' another namespace fails.
                If attr.LocalName = "type" AndAlso attr.NamespaceURI = xsiNs Then typeName = attr.Value
                If attr.LocalName = "arrayType" AndAlso attr.NamespaceURI = encNs Then typeName = attr.Value
                If typeName IsNot Nothing Then
                    Dim colon As Integer = typeName.IndexOf(":"c)
                    Dim prefix As String = If(colon < 0, "", typeName.Substring(0, colon))
                    ' A value without a colon uses the empty prefix, which resolves to the
                    ' element's default namespace.
                    Dim typeNs As String = node.GetNamespaceOfPrefix(prefix)
                    If typeNs <> xsdNs AndAlso typeNs <> encNs Then Return False
                End If
            Next
        Next
        Return True
    End Function

End Class
