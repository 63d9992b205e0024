<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.CloseApp = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Comments_count = New System.Windows.Forms.Label()
        Me.Journals_count = New System.Windows.Forms.Label()
        Me.Notifications_count = New System.Windows.Forms.Label()
        Me.Submissions_count = New System.Windows.Forms.Label()
        Me.unread_notes_count = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.unread_notes = New System.Windows.Forms.PictureBox()
        Me.Submissions = New System.Windows.Forms.PictureBox()
        Me.Notifications = New System.Windows.Forms.PictureBox()
        Me.Journals = New System.Windows.Forms.PictureBox()
        Me.Comments = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label10 = New System.Windows.Forms.Label()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.unread_notes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Submissions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Notifications, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Journals, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Comments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CloseApp
        '
        Me.CloseApp.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.CloseApp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CloseApp.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseApp.Location = New System.Drawing.Point(1176, 12)
        Me.CloseApp.Name = "CloseApp"
        Me.CloseApp.Size = New System.Drawing.Size(48, 27)
        Me.CloseApp.TabIndex = 2
        Me.CloseApp.Text = "Quit!"
        Me.CloseApp.UseVisualStyleBackColor = False
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(9, 632)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(185, 121)
        Me.ListBox1.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Cambria", 9.75!)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(9, 606)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 15)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Added Artists"
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(120, 120)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'ListView2
        '
        Me.ListView2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ListView2.LargeImageList = Me.ImageList2
        Me.ListView2.Location = New System.Drawing.Point(909, 173)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(315, 433)
        Me.ListView2.SmallImageList = Me.ImageList2
        Me.ListView2.StateImageList = Me.ImageList2
        Me.ListView2.TabIndex = 11
        Me.ListView2.UseCompatibleStateImageBehavior = False
        '
        'ImageList2
        '
        Me.ImageList2.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList2.ImageSize = New System.Drawing.Size(120, 120)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Cambria", 9.75!)
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(182, 119)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 15)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Local Gallery"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Cambria", 9.75!)
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(12, 155)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(117, 15)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Not in Local Gallery"
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Button3.Location = New System.Drawing.Point(957, 14)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 18
        Me.Button3.Text = "About"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(200, 761)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 19
        Me.Button2.Text = "Add user"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(9, 761)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(185, 20)
        Me.TextBox1.TabIndex = 20
        '
        'ListView1
        '
        Me.ListView1.Alignment = System.Windows.Forms.ListViewAlignment.[Default]
        Me.ListView1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView1.HideSelection = False
        Me.ListView1.LargeImageList = Me.ImageList1
        Me.ListView1.Location = New System.Drawing.Point(9, 173)
        Me.ListView1.Margin = New System.Windows.Forms.Padding(0)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(309, 433)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.StateImageList = Me.ImageList1
        Me.ListView1.TabIndex = 13
        Me.ListView1.TileSize = New System.Drawing.Size(120, 120)
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.SystemColors.InactiveCaption
        Me.Label5.Location = New System.Drawing.Point(321, 38)
        Me.Label5.MaximumSize = New System.Drawing.Size(594, 0)
        Me.Label5.MinimumSize = New System.Drawing.Size(594, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(594, 13)
        Me.Label5.TabIndex = 22
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label4.Location = New System.Drawing.Point(1092, 155)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 13)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Delete from Gallery"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label6.Location = New System.Drawing.Point(182, 157)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(102, 13)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Download to Gallery"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label7.Location = New System.Drawing.Point(12, 138)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(226, 13)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "Select images, Hold ctrl/shift to select multiple."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label8.Location = New System.Drawing.Point(12, 121)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(158, 13)
        Me.Label8.TabIndex = 28
        Me.Label8.Text = "Double click image to see larger"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.SystemColors.InfoText
        Me.RichTextBox1.ForeColor = System.Drawing.SystemColors.InactiveCaption
        Me.RichTextBox1.Location = New System.Drawing.Point(286, 678)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(732, 109)
        Me.RichTextBox1.TabIndex = 32
        Me.RichTextBox1.Text = ""
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Mistral", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Label9.Location = New System.Drawing.Point(324, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 22)
        Me.Label9.TabIndex = 33
        Me.Label9.Text = "Hello: "
        '
        'Comments_count
        '
        Me.Comments_count.AutoSize = True
        Me.Comments_count.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Comments_count.Location = New System.Drawing.Point(1175, 93)
        Me.Comments_count.Name = "Comments_count"
        Me.Comments_count.Size = New System.Drawing.Size(13, 13)
        Me.Comments_count.TabIndex = 36
        Me.Comments_count.Text = "0"
        '
        'Journals_count
        '
        Me.Journals_count.AutoSize = True
        Me.Journals_count.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Journals_count.Location = New System.Drawing.Point(1123, 93)
        Me.Journals_count.Name = "Journals_count"
        Me.Journals_count.Size = New System.Drawing.Size(13, 13)
        Me.Journals_count.TabIndex = 38
        Me.Journals_count.Text = "0"
        '
        'Notifications_count
        '
        Me.Notifications_count.AutoSize = True
        Me.Notifications_count.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Notifications_count.Location = New System.Drawing.Point(1152, 93)
        Me.Notifications_count.Name = "Notifications_count"
        Me.Notifications_count.Size = New System.Drawing.Size(13, 13)
        Me.Notifications_count.TabIndex = 40
        Me.Notifications_count.Text = "0"
        '
        'Submissions_count
        '
        Me.Submissions_count.AutoSize = True
        Me.Submissions_count.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Submissions_count.Location = New System.Drawing.Point(1097, 93)
        Me.Submissions_count.Name = "Submissions_count"
        Me.Submissions_count.Size = New System.Drawing.Size(13, 13)
        Me.Submissions_count.TabIndex = 42
        Me.Submissions_count.Text = "0"
        '
        'unread_notes_count
        '
        Me.unread_notes_count.AutoSize = True
        Me.unread_notes_count.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.unread_notes_count.Location = New System.Drawing.Point(1201, 93)
        Me.unread_notes_count.Name = "unread_notes_count"
        Me.unread_notes_count.Size = New System.Drawing.Size(13, 13)
        Me.unread_notes_count.TabIndex = 44
        Me.unread_notes_count.Text = "0"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(200, 732)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 45
        Me.Button1.Text = "Delete user"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(200, 632)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 23)
        Me.Button6.TabIndex = 46
        Me.Button6.Text = "Load"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = My.Resources.Resources.loading_screen
        Me.PictureBox5.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(1236, 1)
        Me.PictureBox5.TabIndex = 31
        Me.PictureBox5.TabStop = False
        '
        'Button5
        '
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button5.Image = My.Resources.Resources.delete
        Me.Button5.Location = New System.Drawing.Point(1194, 140)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(30, 30)
        Me.Button5.TabIndex = 24
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button4.Image = My.Resources.Resources.Download
        Me.Button4.Location = New System.Drawing.Point(286, 140)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(30, 30)
        Me.Button4.TabIndex = 23
        Me.Button4.UseVisualStyleBackColor = True
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = My.Resources.Resources.splats
        Me.PictureBox4.Location = New System.Drawing.Point(328, 54)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(575, 618)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox4.TabIndex = 21
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.the8BitLogo
        Me.PictureBox3.Location = New System.Drawing.Point(1038, 12)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(132, 39)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox3.TabIndex = 7
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.wesley1
        Me.PictureBox2.Location = New System.Drawing.Point(1024, 632)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(200, 155)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.logo
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(200, 75)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Location = New System.Drawing.Point(218, 12)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(100, 100)
        Me.PictureBox6.TabIndex = 34
        Me.PictureBox6.TabStop = False
        '
        'unread_notes
        '
        Me.unread_notes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.unread_notes.Image = My.Resources.Resources.Unread_Notes2
        Me.unread_notes.Location = New System.Drawing.Point(1204, 67)
        Me.unread_notes.Name = "unread_notes"
        Me.unread_notes.Size = New System.Drawing.Size(20, 20)
        Me.unread_notes.TabIndex = 43
        Me.unread_notes.TabStop = False
        '
        'Submissions
        '
        Me.Submissions.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Submissions.Image = My.Resources.Resources.submissions
        Me.Submissions.Location = New System.Drawing.Point(1100, 67)
        Me.Submissions.Name = "Submissions"
        Me.Submissions.Size = New System.Drawing.Size(20, 20)
        Me.Submissions.TabIndex = 41
        Me.Submissions.TabStop = False
        '
        'Notifications
        '
        Me.Notifications.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Notifications.Image = My.Resources.Resources.Notifications
        Me.Notifications.Location = New System.Drawing.Point(1152, 67)
        Me.Notifications.Name = "Notifications"
        Me.Notifications.Size = New System.Drawing.Size(20, 20)
        Me.Notifications.TabIndex = 39
        Me.Notifications.TabStop = False
        '
        'Journals
        '
        Me.Journals.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Journals.Image = My.Resources.Resources.Journals
        Me.Journals.Location = New System.Drawing.Point(1126, 67)
        Me.Journals.Name = "Journals"
        Me.Journals.Size = New System.Drawing.Size(20, 20)
        Me.Journals.TabIndex = 37
        Me.Journals.TabStop = False
        '
        'Comments
        '
        Me.Comments.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Comments.Image = My.Resources.Resources.Comments
        Me.Comments.Location = New System.Drawing.Point(1178, 67)
        Me.Comments.Name = "Comments"
        Me.Comments.Size = New System.Drawing.Size(20, 20)
        Me.Comments.TabIndex = 35
        Me.Comments.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 60000
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label10.Location = New System.Drawing.Point(910, 120)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(69, 13)
        Me.Label10.TabIndex = 47
        Me.Label10.Text = "Artist's Tools:"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1236, 799)
        Me.ControlBox = False
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ListView2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.CloseApp)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.unread_notes_count)
        Me.Controls.Add(Me.unread_notes)
        Me.Controls.Add(Me.Submissions_count)
        Me.Controls.Add(Me.Submissions)
        Me.Controls.Add(Me.Notifications_count)
        Me.Controls.Add(Me.Notifications)
        Me.Controls.Add(Me.Journals_count)
        Me.Controls.Add(Me.Journals)
        Me.Controls.Add(Me.Comments_count)
        Me.Controls.Add(Me.Comments)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label10)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.unread_notes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Submissions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Notifications, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Journals, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Comments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents CloseApp As System.Windows.Forms.Button
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents Comments As System.Windows.Forms.PictureBox
    Friend WithEvents Comments_count As System.Windows.Forms.Label
    Friend WithEvents Journals_count As System.Windows.Forms.Label
    Friend WithEvents Journals As System.Windows.Forms.PictureBox
    Friend WithEvents Notifications_count As System.Windows.Forms.Label
    Friend WithEvents Notifications As System.Windows.Forms.PictureBox
    Friend WithEvents Submissions_count As System.Windows.Forms.Label
    Friend WithEvents Submissions As System.Windows.Forms.PictureBox
    Friend WithEvents unread_notes_count As System.Windows.Forms.Label
    Friend WithEvents unread_notes As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label10 As System.Windows.Forms.Label

End Class
