Partial Class FormCover
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ButtonSelectPicture As System.Windows.Forms.Button
    Friend WithEvents ButtonZoomIn As System.Windows.Forms.Button
    Friend WithEvents ButtonZoomOut As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBoxDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TextBoxTitle As System.Windows.Forms.TextBox
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label4 = New System.Windows.Forms.Label
        Me.ButtonSelectPicture = New System.Windows.Forms.Button
        Me.ButtonZoomIn = New System.Windows.Forms.Button
        Me.ButtonZoomOut = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.TextBoxDescription = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.TextBoxTitle = New System.Windows.Forms.TextBox
        Me.ButtonClose = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(296, 16)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Zoom for correct size and drag image into position"
        '
        'ButtonSelectPicture
        '
        Me.ButtonSelectPicture.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonSelectPicture.Location = New System.Drawing.Point(16, 112)
        Me.ButtonSelectPicture.Name = "ButtonSelectPicture"
        Me.ButtonSelectPicture.Size = New System.Drawing.Size(160, 20)
        Me.ButtonSelectPicture.TabIndex = 21
        Me.ButtonSelectPicture.Text = "Select Picture for Cover"
        '
        'ButtonZoomIn
        '
        Me.ButtonZoomIn.Enabled = False
        Me.ButtonZoomIn.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonZoomIn.Location = New System.Drawing.Point(184, 112)
        Me.ButtonZoomIn.Name = "ButtonZoomIn"
        Me.ButtonZoomIn.Size = New System.Drawing.Size(72, 20)
        Me.ButtonZoomIn.TabIndex = 20
        Me.ButtonZoomIn.Text = "Zoom In"
        '
        'ButtonZoomOut
        '
        Me.ButtonZoomOut.Enabled = False
        Me.ButtonZoomOut.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonZoomOut.Location = New System.Drawing.Point(264, 112)
        Me.ButtonZoomOut.Name = "ButtonZoomOut"
        Me.ButtonZoomOut.Size = New System.Drawing.Size(72, 20)
        Me.ButtonZoomOut.TabIndex = 19
        Me.ButtonZoomOut.Text = "Zoom Out"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Location = New System.Drawing.Point(16, 136)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(320, 260)
        Me.Panel1.TabIndex = 18
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.PictureBox1.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(232, 152)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'TextBoxDescription
        '
        Me.TextBoxDescription.Location = New System.Drawing.Point(16, 416)
        Me.TextBoxDescription.Name = "TextBoxDescription"
        Me.TextBoxDescription.Size = New System.Drawing.Size(320, 20)
        Me.TextBoxDescription.TabIndex = 25
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 400)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 16)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Description (Footer):"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(154, 448)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 20)
        Me.Button1.TabIndex = 23
        Me.Button1.Text = "OK"
        '
        'TextBoxTitle
        '
        Me.TextBoxTitle.Location = New System.Drawing.Point(24, 40)
        Me.TextBoxTitle.Name = "TextBoxTitle"
        Me.TextBoxTitle.Size = New System.Drawing.Size(312, 20)
        Me.TextBoxTitle.TabIndex = 26
        Me.TextBoxTitle.Text = "HAPPY HOLIDAYS"
        '
        'ButtonClose
        '
        Me.ButtonClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonClose.Location = New System.Drawing.Point(248, 448)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(88, 20)
        Me.ButtonClose.TabIndex = 27
        Me.ButtonClose.Text = "Cancel"
        '
        'FormCover
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(354, 480)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.TextBoxTitle)
        Me.Controls.Add(Me.TextBoxDescription)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ButtonSelectPicture)
        Me.Controls.Add(Me.ButtonZoomIn)
        Me.Controls.Add(Me.ButtonZoomOut)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FormCover"
        Me.Text = "Cover Sheet"
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
