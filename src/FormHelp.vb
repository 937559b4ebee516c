''' <summary>
''' Shows the program's help page. On load it builds one RTF string that includes the module-level
''' appname, the product version and the startup folder, then assigns it to the rich text box in a
''' single step. On screens 800 pixels wide or narrower, the form is moved to the top-left corner.
''' Links in the text open through opendocument, and the button closes the form.
''' </summary>
Public Class FormHelp

    Private Sub FormHelp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' From here on, any runtime error in this handler is skipped and execution carries on with
        ' the next statement.
        On Error Resume Next
        Dim rtf As String
        Dim appPath As String = Application.StartupPath()
        ' In RTF a backslash starts a control word, so each one is doubled before the path is
        ' inserted at the icons step. For example, C:\App becomes C:\\App and displays as
        ' C:\App\icons.
        appPath = appPath.Replace("\", "\\")
        Dim width As Integer
        Dim rect As Rectangle = Screen.PrimaryScreen.Bounds 'get the bounds rectangle
        width = rect.Width 'width of screen
        ' Only screens at most 800 pixels wide move the form. An 800x600 screen puts it at 0,0,
        ' while a 1024-wide screen leaves it where it opened.
        If width < 801 Then
            Me.Top = 0
            Me.Left = 0
        End If

        ' Header: font 0 is Arial. Color table entry 0 is left empty (automatic), so \cf1 and \cf2
        ' below pick the second and third entries. \fs20 is 10 points, because RTF sizes are in
        ' half-points.
        rtf = "{\rtf1\ansi\ansicpg1252\deff0\deflang1033" & _
            "{\fonttbl{\f0\fswiss\fcharset0 Arial;}}" & _
            "{\colortbl ;\red0\green128\blue128;\red0\green0\blue0;}" & _
            "\viewkind4\uc1\pard\f0\fs20\pard "


        ' The title is set at \fs30 (15 points) in color 1, then switches back to color 2 at 10
        ' points for the body.
        rtf &= "\fs30 \cf1 \par " & appname & " Help \cf2 \fs20 \par \par"
        rtf &= "\i Version and build: " & Application.ProductVersion & " \i0 \par\par "
        rtf &= "Please download the latest version of this software from www.northwind-labs.example. \par "
        rtf &= "This software is supplied AS IS  without any guarantees or liabilities whatsoever, direct or indirect. \par "
        rtf &= "This software is FREE for non-commercial use.  For commercial use, a license is required.  Please contact Northwind Labs Inc. \par "
        rtf &= "Copyright 2006-2008 A Sample and Northwind Labs Inc.  All Rights Reserved. \par "

        rtf &= appname & "™ is a trademark of Northwind Labs Inc. \par \par "

        rtf &= "\fs30 Summary \fs20 \par \par "

        rtf &= "\li1 The purpose of the program is to create a customized picture calendar in virtually any language. \par \par"

        rtf &= "\li1 Step 1:      Click on 'Start New Project' button.  Confirm the calendar year.  When prompted, give the project a meaningful file name (no need for an extension name).  To open an existing project, click on 'Open Existing Project' button instead and enter the project file name (*.proj). \par \par"

        rtf &= "\li1 Step 2:      Click on a month (e.g. 'January' for example) in the 'Month' pull-down list.  The Edit page for the selected month appears. \par  \par"

        rtf &= "\li1 Step 3:      Click on 'Select Picture' button and select the picture for the month.  Note that the picture does not strictly correspond with the calendar box, but it will match when the printed sheets are assembled.  Click on Zoom button to resize the image and slide it into position.  Optionally, enter a short description for the picture (footer). \par \par"

        rtf &= "\li1 Step 4:      If you wish to customize a date cell, click on the date in the mini-calendar.  Enter a short text.  Up to three lines can be entered; use the Enter key to start a new line.  Optionally, choose a picture icon for the date.  You can add additional icons in the " & appPath & "\\icons folder (32x32 pixels, ICO or GIF files). \par  \par"

        rtf &= "\li1 Step 5:      When done, click on the OK button.  The calendar page for the month is displayed in the default image viewer (JPEG file).  Review the displayed page. \par  \par"

        rtf &= "\li1 Step 6:      Repeat the process for each month.  Do the same for the Cover.   \par  \par"

        rtf &= "\li1 Step 7:      For printing instructions please follow the procedure exactly, step-by-step.  See 'Printing Instructions' in the Help menu.   \par  \par"

        ' Closes the group opened by the header. Without it the string is not complete RTF.
        rtf &= "}"

        ' Setting Rtf replaces the whole content of the box.
        RichTextBox1.Rtf = rtf

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub RichTextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox1.TextChanged

    End Sub

    Private Sub RichTextBox1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles RichTextBox1.LinkClicked
        ' The RichTextBox detects web addresses as links, and the link text is handed to the
        ' desktop to open.
        opendocument(e.LinkText)
    End Sub
End Class
