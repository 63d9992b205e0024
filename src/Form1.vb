Public Class Form1
    Declare Sub Sleep Lib "kernel32" Alias "Sleep" (ByVal milliseconds As Long)
    Private drag As Boolean
    Private mousex As Integer
    Private mousey As Integer
    ''' <summary>
    ''' Every folder hangs off the UserGallery setting. If the setting is C:\Art, the paths are
    ''' C:\Art\Galleries\, C:\Art\temptest\ and C:\Art\Thumbnails\. Thumbnails sits beside
    ''' Galleries, not inside it, so the artist list built from the Galleries subfolders never sees
    ''' it.
    ''' </summary>
    Dim UserGalleryBase As String = My.Settings.UserGallery + "/"
    Dim UserGallery As String = UserGalleryBase + "Galleries/"
    Dim tempdirectory As String = UserGalleryBase + "temptest/"
    Dim ThumbnailDirectory As String = UserGalleryBase + "Thumbnails/"
    Dim theusername As String

    Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        drag = True
        ' This stores the cursor's offset inside the form, so the same point stays under the
        ' cursor while dragging.
        mousex = Windows.Forms.Cursor.Position.X - Me.Left
        mousey = Windows.Forms.Cursor.Position.Y - Me.Top
    End Sub

    ''' <summary>
    ''' This previews a work that is not downloaded yet. The item text is the submitid. The full
    ''' image goes briefly into the Galleries root and is deleted after display. Only subfolders of
    ''' Galleries count as artists, so the loose file never shows up in the list.
    ''' </summary>
    Private Sub listview1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Dim submitid As String = ListView1.SelectedItems.Item(0).Text
        Dim SDirect As SubmissionDirect
        Using client As New Net.WebClient
            Dim jsonstring As String
            client.Headers.Add("X-Weasyl-API-Key", My.Settings.XWeasylAPIKey)
            Try
                jsonstring = client.DownloadString(My.Settings.WeasylAPI + "submissions/" + submitid + "/view")
            Catch ex As Exception
                MessageBox.Show("An error occured: " & ex.ToString())
                Exit Sub
            End Try
            SDirect = Newtonsoft.Json.JsonConvert.DeserializeObject(Of SubmissionDirect)(jsonstring)
        End Using

        Dim myWebClient = New Net.WebClient()
        Dim thefile As String = UserGallery + submitid + IO.Path.GetExtension(SDirect.media.submission(0).url.ToString)

        Try
            myWebClient.DownloadFile(SDirect.media.submission(0).url.ToString, thefile)
        Catch ex As Exception
            MessageBox.Show("An error occured: " & ex.ToString())
            Exit Sub
        End Try
        myWebClient.Dispose()
        Dim fs As System.IO.FileStream
        ' The stream is closed before Kill, because an open FileStream would keep the file from
        ' being deleted.
        fs = New System.IO.FileStream(thefile, IO.FileMode.Open)
        Dim ImageFromFile As Image = New Bitmap(Image.FromStream(fs))
        fs.Close()
        PictureBox4.Image = ImageFromFile
        Label5.Text = SDirect.title
        RichTextBox1.Clear()
        RichTextBox1.AppendText(StripTags(SDirect.description))
        Kill(thefile)
    End Sub
    ''' <summary>
    ''' The match is non-greedy, so each tag is removed on its own. For example,
    ''' "&lt;b&gt;hi&lt;/b&gt; there" becomes "hi there".
    ''' </summary>
    Function StripTags(ByVal html As String) As String
        Return System.Text.RegularExpressions.Regex.Replace(html, "<.*?>", "")
    End Function

    ''' <summary>
    ''' This previews a downloaded work from disk. The path must match the one used when saving:
    ''' Galleries\&lt;lowercased owner&gt;\&lt;submitid&gt;&lt;extension of the submission url&gt;.
    ''' </summary>
    Private Sub listview2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick
        Dim submitid As String = ListView2.SelectedItems.Item(0).Text
        Dim SDirect As SubmissionDirect
        Using client As New Net.WebClient
            Dim jsonstring As String
            client.Headers.Add("X-Weasyl-API-Key", My.Settings.XWeasylAPIKey)
            Try
                jsonstring = client.DownloadString(My.Settings.WeasylAPI + "submissions/" + submitid + "/view")
            Catch ex As Exception
                MessageBox.Show("An error occured: " & ex.ToString())
                Exit Sub
            End Try
            SDirect = Newtonsoft.Json.JsonConvert.DeserializeObject(Of SubmissionDirect)(jsonstring)
        End Using

        Dim path As String = UserGallery + SDirect.owner.ToString.ToLower + "/" + submitid + IO.Path.GetExtension(SDirect.media.submission(0).url.ToString)
        Dim fs As System.IO.FileStream
        fs = New System.IO.FileStream(path, IO.FileMode.Open)
        Dim ImageFromFile As Image = New Bitmap(Image.FromStream(fs))
        fs.Close()
        PictureBox4.Image = ImageFromFile
        Label5.Text = SDirect.title
        RichTextBox1.Clear()
        RichTextBox1.AppendText(StripTags(SDirect.description))
    End Sub

    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If drag = True Then
            Me.Top = Windows.Forms.Cursor.Position.Y - mousey
            Me.Left = Windows.Forms.Cursor.Position.X - mousex
        End If
    End Sub

    Private Sub Form1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        drag = False
    End Sub

    Private Sub Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseApp.Click
        Dim r = MsgBox("Are You Sure You Want To Close The Program", MsgBoxStyle.YesNo, "Exit")
        If r = MsgBoxResult.Yes Then
            Application.Exit()
        Else
            Me.Show()
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' GetDirectories throws on a missing folder, so Galleries is created first.
        ' CreateDirectory also creates any missing parent folders.
        If Not IO.Directory.Exists(UserGallery) Then
            IO.Directory.CreateDirectory(UserGallery)
        End If

        ListView1.SmallImageList = ImageList1
        Dim directories As String() = IO.Directory.GetDirectories(UserGallery)
        Dim folder As String
        ' Each subfolder of Galleries is one followed artist, so the artist list is rebuilt from
        ' disk on every start.
        For Each folder In directories
            ListBox1.Items.Add(IO.Path.GetFileName(folder))
        Next folder

        Dim jsonstring As String
        Using client As New Net.WebClient
            client.Headers.Add("X-Weasyl-API-Key", My.Settings.XWeasylAPIKey)
            Try
                jsonstring = client.DownloadString(My.Settings.WeasylAPI + "whoami")
            Catch ex As Exception
                MessageBox.Show("An error occured: " & ex.ToString())
                Exit Sub
            End Try
            Dim user As username
            user = Newtonsoft.Json.JsonConvert.DeserializeObject(Of username)(jsonstring)
            Try
                jsonstring = client.DownloadString(My.Settings.WeasylAPI + "useravatar?username=" + user.login.ToString)
            Catch ex As Exception
                MessageBox.Show("An error occured: " & ex.ToString())
                Exit Sub
            End Try
            Dim avataruserurl As avatar
            avataruserurl = Newtonsoft.Json.JsonConvert.DeserializeObject(Of avatar)(jsonstring)

            ' The avatar is only kept on disk long enough to load it, and is deleted right after.
            Dim pngfile As String = UserGallery + "avatar" + IO.Path.GetExtension(avataruserurl.avatar.ToString)
            Try
                client.DownloadFile(avataruserurl.avatar.ToString, pngfile)
            Catch ex As Exception
                MessageBox.Show("An error occured: " & ex.ToString())
                Exit Sub
            End Try
            Dim fs As System.IO.FileStream
            fs = New System.IO.FileStream(pngfile, IO.FileMode.Open)
            Dim ImageFromFile As Image = New Bitmap(Image.FromStream(fs))
            PictureBox6.Image = ImageFromFile
            fs.Close()
            Kill(pngfile)
            Label9.Text = "Hello " + user.login.ToString
            theusername = user.login.ToString
            ' Calling tick once fills the counters now. The timer's first tick only fires after
            ' its 60000 ms (one minute) interval.
            tick()
            Timer1.Enabled = True
        End Using
    End Sub
    ''' <summary>
    ''' This polls the message summary and updates each counter and its icon. The counts arrive as
    ''' strings, so zero is tested as the text "0", and zero shows the "2" variant of each icon
    ''' resource.
    ''' </summary>
    Private Sub tick()
        Dim jsonstring As String = ""
        Dim counter As New Net.WebClient
        counter.Headers.Add("X-Weasyl-API-Key", My.Settings.XWeasylAPIKey)
        Try
            jsonstring = counter.DownloadString(My.Settings.WeasylAPI + "messages/summary")
        Catch ex As Exception
            MessageBox.Show("An error occured: " & ex.ToString())
            Exit Sub
        End Try
        Dim umessages As messages
        umessages = Newtonsoft.Json.JsonConvert.DeserializeObject(Of messages)(jsonstring)

        If umessages.comments.ToString.Equals("0") Then
            Comments.Image = My.Resources.Comments2
        Else
            Comments.Image = My.Resources.Comments
        End If
        Comments_count.Text = umessages.comments.ToString

        If umessages.notifications.ToString.Equals("0") Then
            Notifications.Image = My.Resources.notifications2
        Else
            Notifications.Image = My.Resources.Notifications
        End If
        Notifications_count.Text = umessages.notifications.ToString

        If umessages.journals.ToString.Equals("0") Then
            Journals.Image = My.Resources.journals2
        Else
            Journals.Image = My.Resources.Journals
        End If
        Journals_count.Text = umessages.journals.ToString

        If umessages.submissions.ToString.Equals("0") Then
            Submissions.Image = My.Resources.submissions2
        Else
            Submissions.Image = My.Resources.submissions
        End If
        Submissions_count.Text = umessages.submissions.ToString

        If umessages.unread_notes.ToString.Equals("0") Then
            unread_notes.Image = My.Resources.Unread_Notes2
        Else
            unread_notes.Image = My.Resources.Unread_Notes
        End If
        unread_notes_count.Text = umessages.unread_notes.ToString
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        tick()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        AboutBox1.Show()
    End Sub
    ''' <summary>
    ''' Next adds 1 on top of the +10 inside the loop, so counter steps by 11: 0, 11, 22, … 792. The
    ''' height shrinks from 798 down to 6. Me.Refresh repaints each step, since the loop never
    ''' yields to the message queue.
    ''' </summary>
    Sub Phideloadingscreen()
        Dim counter As Integer = 0
        For counter = 0 To 799
            PictureBox5.Height = 798 - counter
            Me.Refresh()
            counter = counter + 10
        Next
    End Sub

    ''' <summary>
    ''' This uses the same 11-step progression: heights 1, 12, 23, … 793, growing the loading
    ''' overlay down over the form.
    ''' </summary>
    Sub Pshowloadingscreen()
        Dim counter As Integer = 1
        For counter = 1 To 799
            PictureBox5.Height = counter
            Me.Refresh()
            counter = counter + 10
        Next
    End Sub

    ''' <summary>
    ''' These are JSON shapes for the API replies. Newtonsoft matches property names to JSON keys
    ''' without regard to case.
    ''' </summary>
    Public Class SubmissionDirect
        Public Property media As media
        Public Property owner As String
        Public Property submitid As String
        Public Property rating As String
        Public Property title As String
        Public Property description As String
    End Class
    Public Class username
        Public Property login As String
    End Class
    Public Class avatar
        Public Property avatar As String
    End Class
    ''' <summary>
    ''' This is one page of an artist's gallery. nextid is Nothing on the last page, and that ends
    ''' the paging loop in getvisuallist.
    ''' </summary>
    Public Class Submission1
        Public Property submissions As List(Of Submission2)
        Public Property nextid As String
        Public Property backid As String
    End Class
    Public Class Submission2
        Public Property owner As String
        Public Property media As media
        Public Property posted_at As String
        Public Property rating As String
        Public Property submitid As String
        Public Property subtype As String
        Public Property title As String
    End Class
    ''' <summary>
    ''' Only element 0 of each list is read by the code here.
    ''' </summary>
    Public Class media
        Public Property submission As List(Of mediasubmission)
        Public Property thumbnail As List(Of mediathumbnail)
    End Class
    Public Class mediasubmission
        Public Property url As String
        Public Property mediaid As String
    End Class
    Public Class mediathumbnail
        Public Property url As String
        Public Property mediaid As String
    End Class
    ''' <summary>
    ''' The counts are kept as strings and only compared against "0" or shown as text.
    ''' </summary>
    Public Class messages
        Public Property notifications As String
        Public Property unread_notes As String
        Public Property submissions As String
        Public Property comments As String
        Public Property journals As String
    End Class

    ''' <summary>
    ''' This rebuilds both lists for the selected artist. Works already saved under Galleries go to
    ''' ListView2, and the rest go to ListView1. Thumbnails for works not yet saved pass through
    ''' temptest, which is emptied and removed at the end.
    ''' </summary>
    Private Sub getvisuallist()
        Dim jsonstring As String
        Dim Submission1 As Submission1
        Dim LoopMore As Boolean = True
        If Not IO.Directory.Exists(tempdirectory) Then
            IO.Directory.CreateDirectory(tempdirectory)
        End If
        If Not IO.Directory.Exists(tempdirectory + "tmp") Then
            IO.Directory.CreateDirectory(tempdirectory + "tmp")
        End If
        PictureBox4.Image = My.Resources.splats
        RichTextBox1.Text = ""
        Label5.Text = ""

        Using client As New Net.WebClient
            client.Headers.Add("X-Weasyl-API-Key", My.Settings.XWeasylAPIKey)
            Try
                ' The gallery is fetched 50 works per request. Later pages follow nextid.
                jsonstring = client.DownloadString(My.Settings.WeasylAPI + "users/" + ListBox1.SelectedItem.ToString + "/gallery?count=50")
            Catch ex As Exception
                MessageBox.Show("An error occured: " & ex.ToString())
                Exit Sub
            End Try
            Submission1 = Newtonsoft.Json.JsonConvert.DeserializeObject(Of Submission1)(jsonstring)
        End Using
        If Submission1.submissions.Count > 0 Then

            'TEST to verify data
            Dim test As Boolean = True
            For i = 0 To Submission1.submissions.Count - 1
                Me.Refresh()
                ' Every owner must equal the selected name, ignoring case, before anything is
                ' cleared. On a mismatch both lists keep their old contents.
                If Not Submission1.submissions(i).owner.ToString.ToLower.Equals(ListBox1.SelectedItem.ToString.ToLower) Then
                    test = False
                End If
            Next
            If Not test Then
                MsgBox("Problem with API data for username")
            Else
                ListView1.Clear()
                ImageList1.Images.Clear()
                ListView2.Clear()
                ImageList2.Images.Clear()
                ' Folder names use the lowercased owner. The check above makes every submission's
                ' owner the same, so element 0 stands for all of them.
                If Not IO.Directory.Exists(UserGallery + Submission1.submissions(0).owner.ToString.ToLower) Then
                    IO.Directory.CreateDirectory(UserGallery + Submission1.submissions(0).owner.ToString.ToLower)
                End If
                If Not IO.Directory.Exists(ThumbnailDirectory + Submission1.submissions(0).owner.ToString.ToLower) Then
                    IO.Directory.CreateDirectory(ThumbnailDirectory + Submission1.submissions(0).owner.ToString.ToLower)
                End If


                'add images to gallery
                While LoopMore
                    Using client As New Net.WebClient
                        client.Headers.Add("X-Weasyl-API-Key", My.Settings.XWeasylAPIKey)
                        For i = 0 To Submission1.submissions.Count - 1
                            Me.Refresh()
                            ' Only works whose subtype is "visual" are listed. Other subtypes are
                            ' skipped.
                            If Submission1.submissions(i).subtype.ToString.Equals("visual") Then
                                Dim theusername As String = Submission1.submissions(i).owner.ToString.ToLower
                                Dim UserPath As String = UserGallery + theusername + "/"
                                Dim UserThumbPath As String = ThumbnailDirectory + theusername + "/"
                                Dim thumbnailurl As String = Submission1.submissions(i).media.thumbnail(0).url.ToString
                                Dim submissionurl As String = Submission1.submissions(i).media.submission(0).url.ToString
                                Dim submitid As String = Submission1.submissions(i).submitid.ToString
                                Dim filename As String = submitid + IO.Path.GetExtension(submissionurl)

                                ' A full image on disk means the work is in the local gallery. Its
                                ' thumbnail is cached in Thumbnails under the same file name as
                                ' the full image, and is fetched only if that file is missing.
                                If IO.File.Exists(UserPath + filename) Then
                                    If Not IO.File.Exists(UserThumbPath + filename) Then
                                        Try
                                            client.DownloadFile(thumbnailurl, UserThumbPath + filename)
                                        Catch ex As Exception
                                            MessageBox.Show("An error occured: " & ex.ToString())
                                            Continue For
                                        End Try
                                    End If
                                    Dim fs As System.IO.FileStream
                                    fs = New System.IO.FileStream(UserThumbPath + filename, IO.FileMode.Open)
                                    Dim ImageFromFile As Image = New Bitmap(Image.FromStream(fs))
                                    fs.Close()
                                    ImageList2.Images.Add(ImageFromFile)
                                    ListView2.Items.Add(submitid, ImageList2.Images.Count - 1)
                                Else
                                    ' The work is not saved locally, so any leftover cached
                                    ' thumbnail under that name is removed. The new thumbnail goes
                                    ' to temptest instead.
                                    If IO.File.Exists(UserThumbPath + filename) Then
                                        Kill(UserThumbPath + filename)
                                    End If
                                    Try
                                        client.DownloadFile(thumbnailurl, tempdirectory + filename)
                                    Catch ex As Exception
                                        MessageBox.Show("An error occured: " & ex.ToString())
                                        Continue For
                                    End Try
                                    Dim fs As System.IO.FileStream

                                    fs = New System.IO.FileStream(tempdirectory + filename, IO.FileMode.Open)

                                    Dim ImageFromFile As Image = New Bitmap(Image.FromStream(fs))
                                    fs.Close()
                                    ImageList1.Images.Add(ImageFromFile)
                                    ListView1.Items.Add(submitid, ImageList1.Images.Count - 1)
                                End If
                            End If
                        Next

                        ' Paging stops when a page carries no nextid, or when it fails to arrive. Otherwise
                        ' the next page replaces Submission1 and the For loop runs again on it.
                        If Submission1.nextid Is Nothing Then
                            LoopMore = False
                        Else
                            Try
                                jsonstring = client.DownloadString(My.Settings.WeasylAPI + "users/" + ListBox1.SelectedItem.ToString + "/gallery?count=50&nextid=" + Submission1.nextid.ToString)
                            Catch ex As Exception
                                MessageBox.Show("An error occured: " & ex.ToString())
                                Exit While
                            End Try
                            Submission1 = Newtonsoft.Json.JsonConvert.DeserializeObject(Of Submission1)(jsonstring)
                        End If
                        client.Dispose()
                    End Using


                End While
            End If
        Else
            MsgBox("No Content for User.")
        End If
        ' Kill with a wildcard raises an error when nothing matches, hence the count check.
        ' Directory.Delete without the recursive flag needs an empty folder, so files go first,
        ' then tmp, then temptest itself.
        Dim theFiles = IO.Directory.GetFiles(tempdirectory)
        If theFiles.Count > 0 Then
            Kill(tempdirectory + "*.*")
        End If
        IO.Directory.Delete(tempdirectory + "tmp")
        IO.Directory.Delete(tempdirectory)
    End Sub

    ''' <summary>
    ''' For each work selected in ListView1, this saves the thumbnail and full image into the
    ''' owner's Thumbnails and Galleries folders, named by submitid. getvisuallist then reruns so
    ''' the saved works move to ListView2.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Pshowloadingscreen()
        For i = 0 To ListView1.SelectedItems.Count - 1
            Me.Refresh()
            ' The item text is the submitid. Lowercasing leaves it as the same file name that
            ' getvisuallist looks for.
            Dim submitid As String = ListView1.SelectedItems(i).Text.ToString.ToLower
            Dim jsonstring As String = ""
            Dim SDirect As SubmissionDirect
            Dim thumbnail As String
            Dim imageurl As String
            Dim Imageextension As String
            Dim theusername As String
            Dim UserPath As String
            Dim UserThumbPath As String

            Using client As New Net.WebClient
                client.Headers.Add("X-Weasyl-API-Key", My.Settings.XWeasylAPIKey)
                Try
                    jsonstring = client.DownloadString(My.Settings.WeasylAPI + "submissions/" + submitid + "/view")
                Catch ex As Exception
                    MessageBox.Show("An error occured: " & ex.ToString())
                    Continue For
                End Try
                SDirect = Newtonsoft.Json.JsonConvert.DeserializeObject(Of SubmissionDirect)(jsonstring)
                imageurl = SDirect.media.submission(0).url.ToString
                thumbnail = SDirect.media.thumbnail(0).url.ToString
                Imageextension = IO.Path.GetExtension(imageurl)
                theusername = SDirect.owner.ToString.ToLower
                UserPath = UserGallery + theusername + "/"
                UserThumbPath = ThumbnailDirectory + theusername + "/"
            End Using

            Dim myWebClient = New Net.WebClient()

            Try
                myWebClient.DownloadFile(thumbnail, UserThumbPath + submitid + Imageextension)
            Catch ex As Exception
                MessageBox.Show("An error occured: " & ex.ToString())
            End Try

            Try
                myWebClient.DownloadFile(imageurl, UserPath + submitid + Imageextension)
            Catch ex As Exception
                MessageBox.Show("An error occured: " & ex.ToString())
            End Try
            myWebClient.Dispose()

        Next
        getvisuallist()
        Phideloadingscreen()
    End Sub

    ''' <summary>
    ''' This deletes the full image and thumbnail of each work selected in ListView2, then reloads,
    ''' so the works reappear in ListView1.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim file As String
        Pshowloadingscreen()
        For i = 0 To ListView2.SelectedItems.Count - 1
            Me.Refresh()
            Dim submitid As String = ListView2.SelectedItems(i).Text
            Dim SDirect As SubmissionDirect
            Using client As New Net.WebClient
                Dim jsonstring As String
                client.Headers.Add("X-Weasyl-API-Key", My.Settings.XWeasylAPIKey)
                Try
                    jsonstring = client.DownloadString(My.Settings.WeasylAPI + "submissions/" + submitid + "/view")
                Catch ex As Exception
                    MessageBox.Show("An error occured: " & ex.ToString())
                    Continue For
                End Try
                SDirect = Newtonsoft.Json.JsonConvert.DeserializeObject(Of SubmissionDirect)(jsonstring)
            End Using
            file = UserGallery + SDirect.owner.ToString.ToLower + "/" + submitid + IO.Path.GetExtension(SDirect.media.submission(0).url.ToString)
            Kill(file)
            file = ThumbnailDirectory + SDirect.owner.ToString.ToLower + "/" + submitid + IO.Path.GetExtension(SDirect.media.submission(0).url.ToString)
            Kill(file)
        Next
        getvisuallist()
        Phideloadingscreen()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim intest As Boolean = False
        ' The duplicate check ignores case. New names are stored lowercased, matching the folder
        ' names.
        For i = 0 To ListBox1.Items.Count - 1
            If ListBox1.Items.Item(i).ToString.ToLower.Equals(TextBox1.Text.ToString.ToLower) Then
                intest = True
            End If
        Next
        If Not intest AndAlso TextBox1.Text.Trim <> "" Then
            ListBox1.Items.Add(TextBox1.Text.ToString.ToLower)
            ' Both the gallery and thumbnail folders are created, so later downloads into them
            ' have a target.
            If Not IO.Directory.Exists(UserGallery + TextBox1.Text.ToString.ToLower) Then
                IO.Directory.CreateDirectory(UserGallery + TextBox1.Text.ToString.ToLower)
            End If
            If Not IO.Directory.Exists(ThumbnailDirectory + TextBox1.Text.ToString.ToLower + "/") Then
                IO.Directory.CreateDirectory(ThumbnailDirectory + TextBox1.Text.ToString.ToLower + "/")
            End If
        End If
        TextBox1.Text = Nothing
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If ListBox1.SelectedItem Is Nothing Then
            Exit Sub
        End If
        ' The button stays disabled until getvisuallist returns.
        Button6.Enabled = False
        Pshowloadingscreen()
        getvisuallist()
        Button6.Enabled = True
        Phideloadingscreen()
    End Sub

    ''' <summary>
    ''' This removes the artist from the list and deletes both of their folders. Files go first
    ''' because Directory.Delete without the recursive flag needs an empty folder, and the wildcard
    ''' Kill is skipped on an empty folder because it raises when nothing matches.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ListBox1.SelectedItem Is Nothing Then
            Exit Sub
        End If
        Dim theuser As String = ListBox1.SelectedItem.ToString.ToLower
        ListBox1.Items.Remove(ListBox1.SelectedItem)

        If IO.Directory.Exists(ThumbnailDirectory + theuser + "/") Then
            Dim files = IO.Directory.GetFiles(ThumbnailDirectory + theuser + "/")
            If files.Count > 0 Then
                Kill(ThumbnailDirectory + theuser + "/*.*")
            End If

            IO.Directory.Delete(ThumbnailDirectory + theuser)
        End If


        If IO.Directory.Exists(UserGallery + theuser) Then
            Dim files = IO.Directory.GetFiles(UserGallery + theuser)
            If files.Count > 0 Then
                Kill(UserGallery + theuser + "/*.*")
            End If

            IO.Directory.Delete(UserGallery + theuser)
        End If

    End Sub

    Private Sub RichTextBox1_linkclicked(sender As Object, e As LinkClickedEventArgs) Handles RichTextBox1.LinkClicked
        ' Only http and https links are passed to Process.Start. Any other link text is ignored.
        If e.LinkText.StartsWith("http://", StringComparison.OrdinalIgnoreCase) OrElse e.LinkText.StartsWith("https://", StringComparison.OrdinalIgnoreCase) Then
            Process.Start(e.LinkText)
        End If
    End Sub

    Private Sub unread_notes_Click(sender As Object, e As EventArgs) Handles unread_notes.Click
        Process.Start("https://www.weasyl.com/notes")
    End Sub

    Private Sub Comments_Click(sender As Object, e As EventArgs) Handles Comments.Click
        Process.Start("https://www.weasyl.com/messages/notifications#comments")
    End Sub

    Private Sub Notifications_Click(sender As Object, e As EventArgs) Handles Notifications.Click
        Process.Start("https://www.weasyl.com/messages/notifications#notifications")
    End Sub

    Private Sub Journals_Click(sender As Object, e As EventArgs) Handles Journals.Click
        Process.Start("https://www.weasyl.com/messages/notifications#journals")
    End Sub

    Private Sub Submissions_Click(sender As Object, e As EventArgs) Handles Submissions.Click
        Process.Start("https://www.weasyl.com/messages/submissions")
    End Sub

    Private Sub ListBox1_MouseDoubleClick(sender As Object, e As EventArgs) Handles ListBox1.MouseDoubleClick
        If ListBox1.SelectedItem Is Nothing Then
            Exit Sub
        End If
        Pshowloadingscreen()
        getvisuallist()
        Phideloadingscreen()
    End Sub
End Class
