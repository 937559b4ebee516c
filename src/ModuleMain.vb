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
End Module
