Imports System.Globalization
Imports System.Threading

Public Class StartTests
    Inherits ProgramTest

    <Fact>
    Public Sub StartListsSixYearsAndFourteenPagesAndTakesTheWeekStartFromTheCulture()
        ' The thread's culture is restored in Finally, because later tests run on the same thread
        ' and the week start is read from it.
        Dim culture As CultureInfo = Thread.CurrentThread.CurrentCulture
        Try
            ' en-US starts weeks on Sunday and fr-FR on Monday, which the radio button checks
            ' below tell apart.
            For Each name As String In {"en-US", "fr-FR"}
                Thread.CurrentThread.CurrentCulture = New CultureInfo(name)
                Dim frm As Form1 = Start()
                Assert.Equal(appname & " 2.0", frm.Text)
                Assert.Equal(Enumerable.Range(Now.Year, 6), frm.ListBox2.Items.Cast(Of Integer)())
                Assert.Equal(14, frm.ListBox1.Items.Count)
                Assert.Equal("Cover", frm.ListBox1.Items(0))
                ' Only the culture's month name matters here, so any year would do.
                Assert.Equal(New Date(2006, 1, 1).ToString("MMMM"), frm.ListBox1.Items(1))
                Assert.Equal(New Date(2006, 12, 1).ToString("MMMM"), frm.ListBox1.Items(12))
                ' Index 13 repeats the January name, because it is the next year's January.
                Assert.Equal(frm.ListBox1.Items(1), frm.ListBox1.Items(13))
                Assert.Equal(name = "fr-FR", frm.RadioButtonInternational2.Checked)
                Assert.Equal(name = "en-US", frm.RadioButtonInternational1.Checked)
                frm.Dispose()
            Next
        Finally
            Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub
End Class
