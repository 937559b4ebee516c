Module ModuleMain
    Public frmMain As Form1
    ''' <summary>
    ''' Upper bounds are inclusive in Visual Basic, so this holds 32 rows of 2 strings.
    ''' </summary>
    Public text_array(31, 1) As String
    Public selecteddate As Date
    Public bmp_month As Bitmap
    Public matrixx(13, 4) As String
    Public projectname As String
    Public xmlfile As String
    Public appname As String
    Sub main()

        Application.EnableVisualStyles()
        Application.DoEvents()

        Application.Run(New Form1)

    End Sub
    ''' <summary>
    ''' Opens a file or web address in the desktop's default program: through xdg-open on Unix,
    ''' where Mono's shell execute fails, and through the shell elsewhere.
    ''' </summary>
    Sub opendocument(ByVal target As String)
        Dim myprocess As New Process
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            myprocess.StartInfo.FileName = "xdg-open"
            myprocess.StartInfo.Arguments = """" & target & """"
            myprocess.StartInfo.UseShellExecute = False
        Else
            myprocess.StartInfo.FileName = target
        End If
        myprocess.Start()
        myprocess.Close()
    End Sub
End Module
