''' <summary>
''' Starts the program as Sub main does, in a folder of its own for the project's files, and
''' closes every window it left open.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "calendartest-" & Guid.NewGuid().ToString("N"))

    Protected Sub New()
        Directory.CreateDirectory(dir)
    End Sub

    Protected Function Start() As Form1
        Application.EnableVisualStyles()
        Dim frm As New Form1
        frm.Show()
        Return frm
    End Function

    ''' <summary>Starts the program and makes the project "cal" for the year it offers.</summary>
    Protected Function StartWithProject(Optional ByVal monday As Boolean = False) As Form1
        Dim frm As Form1 = Start()
        frm.RadioButtonInternational1.Checked = Not monday
        frm.RadioButtonInternational2.Checked = monday
        Answering(AddressOf frm.ButtonStartNewProject.PerformClick,
                  Box("Upgrade", "OK"), Box("New Project", "Yes"), FileBox(Saved("cal")))
        Return frm
    End Function

    Protected ReadOnly Property Year As Integer
        Get
            Return If(Now.Month < 5, Now.Year, Now.Year + 1)
        End Get
    End Property

    ''' <summary>A 400 x 300 photo to put on a page.</summary>
    Protected Function Photo() As String
        Dim file As String = Path.Combine(dir, "photo.jpg")
        Using bmp As New Bitmap(400, 300), g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.ForestGreen)
            bmp.Save(file, Imaging.ImageFormat.Jpeg)
        End Using
        Return file
    End Function

    ''' <summary>Steps that pick a photo with an editor's button, then do act once its picture shows.</summary>
    Protected Function WithPhoto(Of T As Form)(ByVal button As String, ByVal picture As Func(Of T, PictureBox), ByVal act As Action(Of T)) As Func(Of Form, Boolean)()
        Return {OnForm(Of T)(Sub(f) Press(f, button)), FileBox(Photo()), OnForm(act, Function(f) picture(f).Image IsNot Nothing)}
    End Function

    ''' <summary>Picks a day in the month editor and types its text, as a user who then tabs away.</summary>
    Protected Shared Sub Enter(ByVal editor As Form2, ByVal day As Date, ByVal text As String)
        editor.MonthCalendar1.SetDate(day)
        editor.TextBox1.Text = text
        editor.ValidateChildren()
    End Sub

    ''' <summary>The month editor's list of custom entries, as "day text icon" lines.</summary>
    Protected Shared Function Entries(ByVal editor As Form2) As String()
        Return editor.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text & " " & i.SubItems(2).Text & " " & i.ImageIndex).ToArray()
    End Function

    ''' <summary>The column and row of the day cell in which a page shows blue day text.</summary>
    Protected Shared Function TextCell(ByVal page As String) As Point
        Using bmp As New Bitmap(page)
            For y As Integer = 2535 To bmp.Height - 1 Step 2
                For x As Integer = 0 To bmp.Width - 1 Step 2
                    Dim c As Color = bmp.GetPixel(x, y)
                    If c.B > 160 AndAlso c.R < 90 AndAlso c.G < 90 Then Return New Point(x * 2280 \ 2400 \ 330, (y - 2535) \ 262)
                Next
            Next
        End Using
        Return New Point(-1, -1)
    End Function

    ''' <summary>Checks that a page of 2400 x 4125 pixels and its setup lie beside the project file.</summary>
    Protected Sub AssertSaved(ByVal page As String, ByVal setup As String)
        Using bmp As New Bitmap(Saved(page))
            Assert.Equal(New Size(2400, 4125), bmp.Size)
        End Using
        Assert.True(File.Exists(Saved(setup)))
    End Sub

    ''' <summary>Writes data beside the project as the program writes its files, with the SOAP formatter.</summary>
    Protected Sub WriteSoap(ByVal name As String, ByVal data As Hashtable)
        Using fs As New FileStream(Saved(name), FileMode.Create)
            Dim formatter As New Runtime.Serialization.Formatters.Soap.SoapFormatter
            formatter.Serialize(fs, data)
        End Using
    End Sub

    Protected Function Saved(ByVal name As String) As String
        Return Path.Combine(dir, name)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        Directory.Delete(dir, True)
    End Sub
End Class
